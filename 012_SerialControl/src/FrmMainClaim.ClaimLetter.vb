' Builds and records serial claim letters sent to a vendor, and drives the claim-list grid around
' them. The user ticks rows in DtgClaimlist; BntPrintDoc_Click stores one lib_srlclaimlst row per
' ticked check-in under a single new claim id. It then calls CreateBody, which reads the logo
' location, the vendor's contact language and the location's sender text from Oracle, and joins
' them with the ticked rows into one HTML letter in EmailBody. That letter goes to
' FrmPrintdocClaim. The other handlers cancel claims, number grid rows, toggle the split panel and
' page the grid through loadTab2, using the shared fields pageNo, pageMax, ckVdid, vdLang and No.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports System.Net.Mail
Imports BelsaVik
Partial Public NotInheritable Class FrmMainClaim
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Fills EmailBody with at most one HTML letter, built as header + column titles + one table
    ''' row per ticked grid row + footer. It only adds the letter when the shared counter No is
    ''' above zero after the loop. Callers must reset No to 0 afterwards, as BntPrintDoc_Click does,
    ''' or the next letter's numbering carries on from the last.
    ''' </summary>
    Private Sub CreateBody()
        EmailBody = New ArrayList
        Subject = New ArrayList
        Dim CliamTitle As String = ""
        Dim HeadTitle As String = ""
        Dim FootTitle As String = ""
        Dim BodyRecord As String = ""
        Dim BodyFooter As String = ""
        Dim TotalRcd As Integer = 1
        Dim MsgData, MsgDate As String
        Dim todoner, msg, sendername, position As String
        Dim ExpectMonth As String
        Dim Sender As String = ""
        Dim CmbBody As String = ""
        Dim PicfilePath As String = ""
        Dim xDb As New Database.DbExecute
        Dim dtColumn As New DataTable
        'Load Master data
        strSQL = "select * from lib_picparameter where parameterid=4"
        ' Only this first connection is guarded; on failure the user sees the error and no letter
        ' is built, so EmailBody stays empty.
        Try
            xDb.OpenConn()
        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Exit Sub
        End Try

        DS = New DataSet
        DA = New OracleDataAdapter(strSQL, xDb.Conn)
        DA.Fill(DS, "HeadData")
        xDb.CloseConn()
        ' PicfilePath stays empty when no parameter row exists, so the header's img tag then has
        ' no source.
        PICPATH = "Logo.jpg"
        If DS.Tables("HeadData").Rows.Count > 0 Then

            dtColumn = New DataTable
            dtColumn.Columns.Add(New System.Data.DataColumn("LOGO", GetType(Byte())))
            dtColumn.Columns.Add(New System.Data.DataColumn("REPORTHEADER", GetType(String)))
            Dim dr As DataRow = dtColumn.NewRow()
            Try
                If System.IO.File.Exists("Logo.jpg") = True Then
                    System.IO.File.Delete("Logo.jpg")
                End If
                PicfilePath = "http://" & DS.Tables("HeadData").Rows(0)("SERVERADDR").ToString & "/" & DS.Tables("HeadData").Rows(0)("FOLDERPATH").ToString & "/" & PICPATH
            Catch ex As Exception

            End Try

        End If

        'Check Data for Record
        strSQL = "select nvl(a.vdnameth,a.vdnameeng) AS vdnameth,a.vdcontectperson ||'  '|| a.vdnameth AS contactname,a.vdcontactlang"
        strSQL &= " from lib_acqvendor a"
        strSQL &= " where a.vdid=:vdid"
        xDb.OpenConn()
        Comm = New OracleCommand(strSQL, xDb.Conn)
        Comm.Parameters.Add(New OracleParameter("vdid", ckVdid))
        ' Only the first vendor row is read. vdcontactlang decides both the header language below
        ' and which sender message row is fetched.
        dr = Comm.ExecuteReader
        dr.Read()
        Sender = dr("contactname").ToString
        vdLang = dr("vdcontactlang").ToString
        dr.Close()
        xDb.CloseConn()
        ' A vendor with no contact language falls back to Thai, the same value the Thai column
        ' titles test for.
        If vdLang = "" Then
            vdLang = "tha"
        End If
        'Check Language
        'create Header Of mail
        'Sender
        strSQL = "select * from lib_srlclaimmessage "
        strSQL &= "where locationid=:locationid and language = :lang "
        xDb.OpenConn()
        Comm = New OracleCommand(strSQL, xDb.Conn)
        ' BindByName makes Oracle match :locationid and :lang by name rather than by the order the
        ' parameters were added.
        Comm.BindByName = True
        Comm.Parameters.Add(New OracleParameter("locationid", Library.LibConfig.LocationID))
        Comm.Parameters.Add(New OracleParameter("lang", vdLang))
        dr = Comm.ExecuteReader
        dr.Read()
        ' With no message row for this location and language, sendername and position stay Nothing
        ' and the footer prints empty lines.
        If dr.HasRows Then
            sendername = dr("sender").ToString
            position = dr("jobposition").ToString
        End If
        dr.Close()
        xDb.CloseConn()
        msg = TxtTitle.Text
        todoner = TxtToDoner.Text
        MsgData = TxtMessage.Text
        MsgDate = Date.Today.ToLongDateString()
        Dim bodyss As String
        ' Each underscore typed in TxtMessage starts a new indented paragraph, e.g. "A_B" becomes
        ' "A<p> " followed by ten &nbsp; and then "B".
        bodyss = MsgData.Replace("_", "<p> &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;")
        HeadTitle = "<center><img src=" & PicfilePath & " height=110 width=85></center>"
        HeadTitle &= "<p><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>" & msg & "<br>"
        HeadTitle &= todoner & "<br>"
        HeadTitle &= "<p>" & bodyss & "</p><br>"
        'create footer
        FootTitle = "</table><br>"
        ' ToLongDateString follows the machine's current culture, so the date's language need not
        ' match vdLang.
        FootTitle &= "<div align=right><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & MsgDate & "</div>"
        FootTitle &= "<div align=right><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>" & sendername & "</div>"
        FootTitle &= "<div align=right><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>" & position & "</div><br><br>"
        'create Title column 
        If vdLang = "tha" Then 'Thai
            CliamTitle &= "<table align=center style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:16px' cellpadding=3 cellspacing=1 border=1>"
            CliamTitle &= "<tr valign=top bgcolor='#c0c0c0'>"
            CliamTitle &= "<td width=50 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ลำดับ</b></td>"
            CliamTitle &= "<td width=400 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ชื่อวารสาร</b></td>"
            CliamTitle &= "<td width=100 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ISSN</b></td>"
            CliamTitle &= "<td width=250 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ข้อมูลตัวเล่ม</b></td></tr>"

        Else 'English
            CliamTitle &= "<table align=center style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:16px' cellpadding=3 cellspacing=1 border=1>"
            CliamTitle &= "<tr valign=top bgcolor='#c0c0c0'>"
            CliamTitle &= "<td width=50 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>No.</b></td>"
            CliamTitle &= "<td width=400 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>TITLE</b></td>"
            CliamTitle &= "<td width=100 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ISSN</b></td>"
            CliamTitle &= "<td width=250 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ISSUE</b></td></tr>"

        End If

        For Each dr As DataGridViewRow In DtgClaimlist.Rows
            ' CBool of an empty cell is False, so unticked or unset rows are left out of the
            ' letter.
            If CBool(dr.Cells("ColClaimChk").Value) = True Then
                BodyRecord &= "<tr valign=top bgcolor='#eeeeee'>"
                ' Row numbers come from No + 1, e.g. three ticked rows are numbered 1, 2, 3 when
                ' No starts at 0. Cell text is inserted into the HTML unchanged.
                BodyRecord &= "<td align=right><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & No + 1 & "</td>"
                BodyRecord &= "<td align=left><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & CStr(dr.Cells("ColClaimTitle").Value) & "</td>"
                BodyRecord &= "<td align=center><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & CStr(dr.Cells("ColClaimIssn").Value) & "</td>"
                BodyRecord &= "<td align=left><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & CStr(dr.Cells("ColClaimIssue").Value) & "</td></tr>"
                No += 1
            End If
        Next
        'create body For record
        'Check Row
        If No > 0 Then
            EmailBody.Add(HeadTitle & CliamTitle & BodyRecord & FootTitle)
        End If

    End Sub
    ''' <summary>
    ''' Writes the row's running number across pages. For example, pageNo 3 with page size 20 gives
    ''' i = 40, so the first visible row shows "41". The "#,##0" format gives "1,001" for row 1001.
    ''' </summary>
    Private Sub DtgClaimlist_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DtgClaimlist.RowPrePaint
        Dim i As Integer = 0
        i = (pageNo - 1) * CInt(tscPage.Text)
        ' The value is only written when it differs, so a repaint doesn't keep rewriting the cell.
        If Not Equals(DtgClaimlist.Rows(e.RowIndex).Cells("ColClaimlist").Value, (i + e.RowIndex + 1).ToString("#,##0")) Then DtgClaimlist.Rows(e.RowIndex).Cells("ColClaimlist").Value = (i + e.RowIndex + 1).ToString("#,##0")
    End Sub

    Private Sub DtgvSetClaim_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DtgvSetClaim.RowPrePaint
        ' Unlike the claim list, this grid numbers rows from 1 with no page offset, stored as an
        ' integer.
        If Not Equals(DtgvSetClaim.Rows(e.RowIndex).Cells("ColSntNo").Value, e.RowIndex + 1) Then DtgvSetClaim.Rows(e.RowIndex).Cells("ColSntNo").Value = e.RowIndex + 1
    End Sub
    Private Sub BntCancle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BntCancle.Click
        'Update Checkstatus = 49  แล้ว Save History 
        Dim ChkID As String = ""
        Dim CancleID As String()
        ' Ticks are read from column 0 after EndEdit, so a checkbox still being edited counts too.
        If DtgClaimlist.RowCount > 0 Then
            DtgClaimlist.EndEdit()
            For Each row As DataGridViewRow In DtgClaimlist.Rows
                If CBool(row.Cells(0).Value) = True Then
                    ChkID &= CStr(row.Cells("ColChkID").Value) & ","
                End If
            Next
            ' The comma-joined ids pass through Fc.subSymbol before splitting; an empty first
            ' element is treated as nothing selected.
            CancleID = Fc.subSymbol(ChkID).Split(",")
            If CancleID(0) <> "" Then
                If MessageBox.Show("ท่านต้องการยกเลิกรายการทวงนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Each id gets its own connection and update, followed by Fc.saveHistory with
                    ' code 22. An id updated before a later failure stays updated.
                    For i As Integer = 0 To CancleID.Length - 1
                        strSQL = "update lib_srlcheckin set"
                        strSQL &= " checkstatus=49"
                        strSQL &= " where checkinid = :checkinid"
                        Dim DB As Database.DbExecute
                        DB = New Database.DbExecute
                        DB.OpenConn()
                        Comm = New OracleCommand(strSQL, DB.Conn)
                        Comm.Parameters.Add(New OracleParameter("checkinid", CancleID(i)))
                        Comm.ExecuteNonQuery()
                        DB.CloseConn()
                        Fc.saveHistory(CancleID(i), 22)
                    Next
                    MessageBox.Show(getMessage("บันทึกการยกเลิกการทวงเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
                    ' The grid reloads at page 1 for the same vendor and language, so cancelled
                    ' rows reflect their new status.
                    loadTab2(Txtvdname.Text, ckVdid, vdLang, 1)
                End If
            Else
                MessageBox.Show(getMessage("กรุณาเลือกรายการวารสารที่ต้องการยกเลิกการทวง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Records a new claim for every ticked row and then opens the printable letter. Inserts run
    ''' before CreateBody, so claim rows are stored even when no letter is produced.
    ''' </summary>
    Private Sub BntPrintDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BntPrintDoc.Click
        Dim row As DataGridViewRow = DtgClaimlist.CurrentRow
        Dim checkinID As String = ""
        Dim CountType As String
        Dim holdid As String = ""
        Dim ChID As String = ""
        Dim DB As Database.DbExecute
        Dim claimlid As String
        Dim ctarray() As String
        Dim Countclaim As String = ""
        ' Check-in ids and hold ids are collected in the same row order, as comma-joined strings
        ' that FrmPrintdocClaim later receives.
        For Each gridRow As DataGridViewRow In DtgClaimlist.Rows
            If CBool(gridRow.Cells("ColClaimChk").Value) = True Then
                checkinID &= CStr(gridRow.Cells("ColChkID").Value) & ","
                holdid &= CStr(gridRow.Cells("ColHoldID").Value) & ","
            End If
        Next
        checkinID = Fc.subSymbol(checkinID)
        CountType = ""
        DB = New Database.DbExecute()
        ' One claim id is generated per click and shared by every inserted row, tying all ticked
        ' check-ins to this one letter.
        claimlid = genclaimID()
        ctarray = Fc.subSymbol(checkinID).Split(",")
        If checkinID.Length <> 0 Then
            For i As Integer = 0 To ctarray.Length - 1
                CountType = ""
                strSQL = "select claimcnt from lib_srlclaimlst where checkinid = :checkinid"
                DB.OpenConn()
                Comm = New OracleCommand(strSQL, DB.Conn)
                Comm.Parameters.Add(New OracleParameter("checkinid", ctarray(i)))
                dr = Comm.ExecuteReader()
                ' Only the first existing lib_srlclaimlst row for the check-in is read. No earlier
                ' row gives claimcnt "1".
                dr.Read()
                If dr.HasRows = False Then
                    CountType = "1"
                End If
                ' An earlier claimcnt of 1 or 2 gives 2. Any other value leaves CountType empty.
                If dr.HasRows Then
                    If dr("claimcnt").ToString = "1" Then
                        CountType = "2"
                    End If
                    If dr("claimcnt").ToString = "2" Then
                        CountType = "2"
                    End If
                End If
                dr.Close()
                DB.CloseConn()
                ' Every new claim row starts with emailflag and printflag both '0'; the claim id
                ' and counter are bound by name.
                strSQL = "insert into lib_srlclaimlst(claimlstid, checkinid, emailflag,printflag,claimcnt)"
                strSQL &= "values(:claimlstid"
                strSQL &= ",:checkinid"
                strSQL &= ",'" & "0" & "'"
                strSQL &= ",'" & "0" & "'"
                strSQL &= ",:claimcnt"
                strSQL &= ")"
                DB.OpenConn()
                Comm = New OracleCommand(strSQL, DB.Conn)
                Comm.BindByName = True
                Comm.Parameters.Add(New OracleParameter("claimlstid", claimlid))
                Comm.Parameters.Add(New OracleParameter("checkinid", ctarray(i)))
                Comm.Parameters.Add(New OracleParameter("claimcnt", CountType))
                Comm.ExecuteNonQuery()
                DB.CloseConn()
            Next
            ' No is set to 0 straight after CreateBody, so the next letter numbers its rows from 1
            ' again.
            CreateBody()
            No = "0"
            ' An empty EmailBody means no ticked row reached the letter, and a warning is shown
            ' instead of the print form.
            If EmailBody.Count > 0 Then
                ' The dialog is modal; the grid, text boxes and print button are only reset after
                ' it closes.
                Dim Resord As New FrmPrintdocClaim(ckVdid, EmailBody, claimlid, holdid, checkinID)
                Resord.ShowDialog()
                DtgvSetClaim.Rows.Clear()
                TxtMessage.Text = ""
                TxtToDoner.Text = ""
                TxtTitle.Text = ""
                DtgClaimlist.EndEdit()
                ' Reloading at page 1 after EndEdit redraws the list with the new claim state and
                ' clears the ticks.
                loadTab2(Txtvdname.Text, ckVdid, vdLang, 1)
                BntPrintDoc.Enabled = False
            Else
                MessageBox.Show(getMessage("ไม่พบ policy ในการออกเอกสารสามารถเข้าไปกำหนดที่เมนู Policy Management > งานสิ่งพิมพ์ต่อเนื่อง > เอกสารการทวง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            End If
        Else
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องพิมพ์จดหมายทวง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
        End If
        row = Nothing
    End Sub

    ''' <summary>
    ''' The claim's e-mail goes out from its letter: the claim is recorded and its letter opened, whose
    ''' closing offers the e-mail draft (the button had no handler).
    ''' </summary>
    Private Sub BtnSendMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSendMail.Click
        BntPrintDoc_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Ticks or unticks only the rows currently loaded in the grid, which is the current page.
    ''' </summary>
    Private Sub chkClaim_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkClaim.CheckedChanged
        For Each row As DataGridViewRow In DtgClaimlist.Rows
            row.Cells("ColClaimChk").Value = chkClaim.Checked
        Next
    End Sub

    Private Sub BntSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BntSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' ImageIndex follows the panel state: 1 while Panel2 is collapsed, 0 while it is
            ' shown.
            If Not Me.SplitContainer1.Panel2Collapsed Then
                Me.SplitContainer1.Panel2Collapsed = True
                BntSplit.ImageIndex = 1
            Else
                Me.SplitContainer1.Panel2Collapsed = False
                BntSplit.ImageIndex = 0
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Printing is only enabled when CreateClaimDoc leaves rows in DtgvSetClaim, while the send
    ''' button is enabled either way; both lead to BntPrintDoc_Click.
    ''' </summary>
    Private Sub BntPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BntPrint.Click
        CreateClaimDoc()
        If DtgvSetClaim.Rows.Count <> 0 Then
            BntPrintDoc.Enabled = True
        End If
        BtnSendMail.Enabled = True
    End Sub

    Private Sub tscPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscPage.SelectedIndexChanged

        If DtgClaimlist.Rows.Count > 0 Then
            ' The page count is rounded up from total2. For example, 45 rows at 20 per page give
            ' Ceiling(2.25) = 3, and zero rows are raised to one page.
            pageMax = CInt(Math.Ceiling(total2 / CInt(tscPage.Text)))
            If pageMax = 0 Then
                pageMax = 1
            End If
            ' If the current page is past the new last page, it moves back to the last page, e.g.
            ' page 5 becomes page 3.
            If pageMax < pageNo Then
                pageNo = pageMax
            End If
            loadTab2(Txtvdname.Text, ckVdid, vdLang, pageNo)
        End If
    End Sub

    Private Sub Navigate2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
        Me.Cursor = Cursors.WaitCursor
        ' Select Case True picks whichever button raised the event. First and Last jump to 1 and
        ' pageMax, while Prev and Next move one page.
        Select Case True
            Case sender Is tsbFirst : pageNo = 1
            Case sender Is tsbPrev : pageNo -= 1
            Case sender Is tsbNext : pageNo += 1
            Case sender Is tsbLast : pageNo = pageMax
        End Select
        ' loadTab2 gets the updated pageNo directly, and RowPrePaint uses that same pageNo to
        ' number the rows.
        loadTab2(Txtvdname.Text, ckVdid, vdLang, pageNo)
        Me.Cursor = Cursors.Default
    End Sub

End Class
