' Builds the HTML claim letter for one vendor from the checked rows of the claim search grid, and
' drives that grid's search, paging, row numbering and selection. CreateBody2 makes three queries
' in turn: the logo server settings, the vendor's contact name and language, and the letter
' template for the location and language. It then joins the header, a table of checked rows and a
' footer into EmailBody. The grid handlers share pageNo2, pageMax, total3 and the page size in
' tscPage2, and each reload goes through loadSearch. Checked rows must belong to one vendor
' (ColAVID), so that the letter has a single addressee.
Imports BelsaVik
Imports BelsaVik.Library
Imports System.Data.OleDb
Imports System.IO
Imports System.text
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.VisualBasic
Partial Public NotInheritable Class FrmMainClaim
    Inherits BelsaVik._inheritForm

#Region " CreateBody Claim Issue1 "
    ''' <summary>
    ''' EmailBody and Subject are replaced with empty lists first, so any early exit leaves no body;
    ''' at most one body string is added, only at the end. Subject gets nothing here.
    ''' </summary>
    Private Sub CreateBody2()
        EmailBody = New ArrayList
        Subject = New ArrayList
        Dim strMessage3 As String = ""
        Dim Head3 As String = ""
        Dim Head2 As String = ""
        Dim strMessage4 As String = ""
        Dim strFooter As String = ""
        Dim rc As Integer = 1

        Dim xSubject, Message1, strMessage2, Receiver, Sender, JobPosition, strBuyer As String
        Dim DateDue As String = ""
        Dim DateValue As String = ""
        Dim PICURL As String = ""
        Dim CNA As New BelsaVik.Database.DbExecute
        Dim DT As New DataTable
        ' The selected row supplies SERVERADDR and FOLDERPATH for the logo URL.
        strSQL = "select * from lib_picparameter where parameterid=4"
        Try
            CNA.OpenConn()
        Catch ex As Exception
            ' On connection failure the method shows a warning and leaves EmailBody empty.
            MessageBox.Show(getMessage("ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Exit Sub
        End Try
        DS = New DataSet
        DA = New OracleDataAdapter(strSQL, CNA.Conn)
        DA.Fill(DS, "HeadData")
        CNA.CloseConn()
        ''### sub logo head
        Dim dr2 As DataRow
        PICPATH = "Logo.jpg"
        If DS.Tables("HeadData").Rows.Count > 0 Then
            DT = New DataTable
            DT.Columns.Add(New DataColumn("LOGO", GetType(Byte())))
            DT.Columns.Add(New DataColumn("REPORTHEADER", GetType(String)))
            dr2 = DT.NewRow
            Try
                ' Any local Logo.jpg is deleted because the letter links to the image by URL
                ' rather than embedding a local copy.
                If File.Exists("Logo.jpg") Then
                    File.Delete("Logo.jpg")
                End If
                PICURL = "http://" & DS.Tables("HeadData").Rows(0)("SERVERADDR").ToString & "/" & DS.Tables("HeadData").Rows(0)("FOLDERPATH").ToString & "/" & PICPATH
            Catch ex As Exception
            End Try
        End If
        '############## Start Sub Vendor data #############
        strSQL = "select nvl(a.vdnameth,a.vdnameeng) AS vdnameth,a.vdcontectperson ||'  '|| a.vdnameth AS contactname,a.vdcontactlang"
        strSQL &= " from lib_acqvendor a"
        strSQL &= " where a.vdid=:vdid"
        CNA.OpenConn()
        Comm = New OracleCommand(strSQL, CNA.Conn)
        Comm.Parameters.Add(New OracleParameter("vdid", ckVdid))
        dr = Comm.ExecuteReader
        ' Only the first vendor row is read.
        dr.Read()
        strBuyer = dr("contactname").ToString
        vdLang = dr("vdcontactlang").ToString
        ' An empty contact language becomes "tha", which later selects the Thai template and the
        ' Thai column headers.
        If vdLang = "" Then vdLang = "tha"
        dr.Close()
        CNA.CloseConn()

        '############## Start Sub Message data #############
        strSQL = "select * from lib_srlclaimmessage "
        ' The template is chosen by both location and language, and only its first row is used. If
        ' no row matches, Message1 is never set and the method exits below without a body.
        strSQL &= "where locationid=:loc and language = :lang "
        CNA.OpenConn()
        Comm = New OracleCommand(strSQL, CNA.Conn)
        Comm.Parameters.Add(New OracleParameter("loc", LibConfig.LocationID))
        Comm.Parameters.Add(New OracleParameter("lang", vdLang))
        dr = Comm.ExecuteReader
        dr.Read()
        'UPDATE for read message by language
        If dr.HasRows = True Then

            xSubject = dr("subject").ToString
            ' The salutation from the template is followed by one space and the vendor contact
            ' name.
            Receiver = dr("receiver").ToString & " " & strBuyer 'ชื่อ 
            Message1 = dr("message1").ToString

            Sender = dr("sender").ToString 'ชื่อผู้ส่ง
            JobPosition = dr("jobposition").ToString 'ตำแหน่ง

        End If
        dr.Close()
        CNA.CloseConn()
        ' A missing template ends the method with EmailBody still empty.
        If Message1 Is Nothing Then Exit Sub
        ' Each underscore in message1 starts a new paragraph indented by ten non-breaking spaces.
        ' For example, "A_B" gives "A<p>" followed by ten &nbsp; and then "B".
        strMessage2 = Date.Today.ToLongDateString()
        Dim strMessage13 As String = Message1.Replace("_", "<p> &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;")
        Head3 = "<center><img src=" & PICURL & " height=110 width=85></center>" 'logo 
        Head3 &= "<p><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>" & xSubject & "<br>" 'ชื่อเรื่อง
        Head3 &= Receiver & "<br>" 'ชื่อ
        Head3 &= "<p>" & strMessage13 & "</p><br>" 'ข้อความ
        ' The footer begins by closing the table opened in strMessage3, so the parts must be
        ' joined in the order header, table head, rows, footer.
        strFooter = "</table><br>"

        strFooter &= "<div align=right><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & strMessage2 & "</div>"
        strFooter &= "<div align=right><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>" & Sender & "</div>" 'ชื่อผู้ส่ง
        strFooter &= "<div align=right><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>" & JobPosition & "</div><br><br>" 'ตำแหน่ง


        ' Only the exact value "tha" gives Thai headers; every other language gets the English
        ' ones.
        If vdLang = "tha" Then
            strMessage3 &= "<table align=center style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:16px' cellpadding=3 cellspacing=1 border=1>"
            strMessage3 &= "<tr valign=top bgcolor='#c0c0c0'>"
            strMessage3 &= "<td width=50 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ลำดับ</b></td>"
            strMessage3 &= "<td width=400 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ชื่อวารสาร</b></td>"
            strMessage3 &= "<td width=100 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ISSN</b></td>"
            strMessage3 &= "<td width=250 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ข้อมูลตัวเล่ม</b></td></tr>"
        Else
            strMessage3 &= "<table align=center style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:16px' cellpadding=3 cellspacing=1 border=1>"
            strMessage3 &= "<tr valign=top bgcolor='#c0c0c0'>"
            strMessage3 &= "<td width=50 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>No.</b></td>"
            strMessage3 &= "<td width=400 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>TITLE</b></td>"
            strMessage3 &= "<td width=100 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ISSN</b></td>"
            strMessage3 &= "<td width=250 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ISSUE</b></td></tr>"
        End If
        ' Only rows whose ColHchk cell converts to True become table rows. Each row is numbered No
        ' + 1 and No is then incremented. If No starts at 0 and two rows are checked, they are
        ' numbered 1 and 2 and No ends at 2.
        For Each row As DataGridViewRow In dtgSearch.Rows
            If CBool(row.Cells("ColHchk").Value) Then
                strMessage4 &= "<tr valign=top bgcolor='#eeeeee'>"
                ' Addition binds tighter than &, so No + 1 is computed before it is joined to the
                ' string.
                strMessage4 &= "<td align=right><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & No + 1 & "</td>"
                strMessage4 &= "<td align=left><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & CStr(row.Cells("ColHtitle").Value) & "</td>"
                strMessage4 &= "<td align=center><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & CStr(row.Cells("ColISSN").Value) & "</td>"
                strMessage4 &= "<td align=left><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & CStr(row.Cells("ColIssue").Value) & "</td></tr>"
                No += 1
            End If
        Next


        ''ลำดับ รายการ	ISSN	ข้อมูลฉบับ
        If No > 0 Then EmailBody.Add(Head3 & strMessage3 & strMessage4 & strFooter)
    End Sub
#End Region
#Region " Email Header1 Claim "
    ''' <summary>
    ''' A new search always restarts at page 1 and clears the grid before loadSearch fills it.
    ''' </summary>
    Private Sub BntSclaim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntSclaim.Click
        pageNo2 = 1
        If dtgSearch.RowCount <> 0 Then
            dtgSearch.Rows.Clear()
        End If
        loadSearch(pageNo2)
    End Sub

    Private Sub BntRepntclaim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntRepntclaim.Click
        Createclaim()
    End Sub
#End Region
#Region " Display No "
    ''' <summary>
    ''' The number shown is the page offset plus the row index plus one. For example, on page 3 with
    ''' 20 per page, ln is 40 and row index 0 shows "41". The cell is written only when its text
    ''' differs, so repainting does not keep changing the value.
    ''' </summary>
    Private Sub dtgSearch_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dtgSearch.RowPrePaint
        Dim ln As Integer = 0
        ln = (pageNo2 - 1) * CInt(tscPage2.Text)
        If Not Equals(dtgSearch.Rows(e.RowIndex).Cells("ColHno").Value, (ln + e.RowIndex + 1).ToString("#,##0")) Then dtgSearch.Rows(e.RowIndex).Cells("ColHno").Value = (ln + e.RowIndex + 1).ToString("#,##0")
    End Sub
#End Region

#Region " Claim Search "
    ''' <summary>
    ''' Entering the search box reloads the current page without resetting pageNo2.
    ''' </summary>
    Private Sub txtSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.Enter
        If dtgSearch.RowCount <> 0 Then
            dtgSearch.Rows.Clear()
        End If
        loadSearch(pageNo2)
    End Sub
    ''' <summary>
    ''' The header checkbox sets every row's ColHchk to its own state.
    ''' </summary>
    Private Sub ChkSeList_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkSeList.CheckedChanged
        For Each dgvdata As DataGridViewRow In dtgSearch.Rows
            dgvdata.Cells("ColHchk").Value = ChkSeList.Checked
        Next
    End Sub
    Private Sub dtgSearch_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgSearch.CellContentClick
        Chkvdid = ""
        ' EndEdit commits the pending checkbox edit so that ColHchk reflects the click just made.
        dtgSearch.EndEdit()
        For Each dgv As DataGridViewRow In dtgSearch.Rows
            If CBool(dgv.Cells("ColHchk").Value) Then
                Chkvdid &= CStr(dgv.Cells("ColAVID").Value) & ","
            End If
            ' The list holds the vendor IDs of the checked rows seen so far in this loop, passed
            ' through Fc.subSymbol and split on commas.
            ChkListVid = Fc.subSymbol(Chkvdid).Split(","c)
            If ChkListVid(0) <> "" Then
                Dim arrn As Integer = ChkListVid.Length
                If arrn > 1 Then
                    For l As Integer = 0 To (ChkListVid.Length) - 1
                        ' When the list has more than one entry and the current row is checked,
                        ' any entry differing from its vendor ID triggers the warning. The row is
                        ' then unchecked and the scan stops. For example, rows with IDs 5 then 7
                        ' both checked leave the second row unchecked.
                        If CBool(dgv.Cells("ColHchk").Value) And CStr(dgv.Cells("ColAVID").Value) <> ChkListVid(l) Then
                            MessageBox.Show(getMessage("กรุณาเลือกวารสารที่มีตัวแทนจำหน่ายเจ้าเดียวกัน", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
                            dgv.Cells("ColHchk").Value = False
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub dtgSearch_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgSearch.CellClick
        Select Case e.ColumnIndex
            ' A click in column 9 checks the row and opens the check-in form for that row's bib
            ' and holding IDs as a maximized MDI child. A click in any other column only checks
            ' the row.
            Case 9
                dtgSearch.CurrentRow.Cells("ColHchk").Value = True
                Dim frmChildmainChk As New FrmMainCheckin
                frmChildmainChk.getForm _
                (dtgSearch.CurrentRow.Cells("ColClaimBibID").Value.ToString, _
               dtgSearch.CurrentRow.Cells("ColHid").Value.ToString, _
                SerialMode.EntryBibHoldClaim)
                frmChildmainChk.MdiParent = PublicVar.MainForm
                frmChildmainChk.WindowState = FormWindowState.Maximized
                frmChildmainChk.Show()
            Case Else
                dtgSearch.CurrentRow.Cells("ColHchk").Value = True
                Exit Sub
        End Select
    End Sub

    Private Sub TabClaim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabClaim.SelectedIndexChanged
        ' Tab 0 reloads the first list at pageNo1. Tab 2 resets the page size to its first entry,
        ' which raises tscPage2_SelectedIndexChanged when the index changes, and then loads the
        ' search page.
        If TabClaim.SelectedIndex = 0 Then loadData(pageNo1)
        If TabClaim.SelectedIndex = 2 Then
            tscPage2.SelectedIndex = 0
            loadSearch(pageNo2)
        End If
    End Sub
    Private Sub Navigate3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles tsbLast2.Click, tsbNext2.Click, tsbPrev2.Click, tsbFirst2.Click
        Me.Cursor = Cursors.WaitCursor
        Select Case True
            Case sender Is tsbFirst2
                pageNo2 = 1
            Case sender Is tsbPrev2
                pageNo2 -= 1
            Case sender Is tsbNext2
                pageNo2 += 1
            Case sender Is tsbLast2
                ' Last jumps to pageMax, which is recomputed only when the page size changes.
                pageNo2 = pageMax
        End Select
        loadSearch(pageNo2)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tscPage2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscPage2.SelectedIndexChanged
        ' The page count is recomputed and the search reloaded only when dgvdata has rows.
        If dgvdata.Rows.Count > 0 Then
            ' The last page is the ceiling of total3 over the per-page count in tscPage2.
            ' For example, 45 records at 20 per page give 3.
            pageMax = CInt(Math.Ceiling(total3 / CInt(tscPage2.Text)))
            'หน้าสุดท้าย
            If pageMax = 0 Then pageMax = 1
            'กรณีที่เรคคอร์ดบนหน้าสุดท้ายถูกลบตัวสุดท้ายออก ให้ย่นหน้าเข้ามา
            If pageMax < pageNo2 Then
                ' pageNo2 is pulled back so loadSearch is never asked for a page past the new last
                ' page.
                pageNo2 = pageMax
            End If
            loadSearch(pageNo2)
        End If
    End Sub
#End Region

End Class
