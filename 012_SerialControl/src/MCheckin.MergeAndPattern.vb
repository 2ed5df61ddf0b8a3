' Handles the check-in control's actions on the selected serial issues: combining them, switching
' them to donation or weeding, undoing a combination, cancelling claims, renewing the
' subscription, editing the pattern and captions, and opening the cataloging editor. Most actions
' call SelectCheck, split the result of Fc.subSymbol(StrList) on commas, and look up each id in
' the in-memory AllCheck table to check its status. They then either open a dialog keyed by Hold
' or run Oracle commands. After a change they clear or remove the cached tables and reload through
' NewLoad or loadCheck. When the parent form is FrmMainCheckin, they also rebuild one of its tab
' pages. Messages are English when SysCulture is "en" and Thai otherwise.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports System.IO

Imports System.Data.OleDb
Imports System.Reflection.Assembly
Imports System.Reflection


Partial Public Class MCheckin
    Inherits System.Windows.Forms.UserControl

#Region "- Variable -"
#End Region

#Region " - Merge List -"
    ''' <summary>
    ''' Combining needs at least two selected ids. A single id that contains "/", or whose AllCheck
    ''' row has checkstatus 29, 46 or 48, stops the whole action before any dialog opens. The full
    ''' list goes to FrmMergeCheck, together with the tagline and order number of the first selected
    ''' id.
    ''' </summary>
    Private Sub MergeList()
        Dim StrItem() As String
        Dim StrTagLine As String
        Dim StrOrderNo As String
        SelectCheck()
        StrItem = Fc.subSymbol(StrList).Split(",")
        ' Example: "101,102" splits into two items and goes on to the checks. A lone "101", or an
        ' empty selection (which splits into one empty element), reaches the "select 2 or more"
        ' message instead.
        If StrItem.Length > 1 Then
            For irow = 0 To StrItem.Length - 1 ' ตรวจสอบว่ามีการยกเลิกใบสั่งไปแล้วหรือไม่ ถ้าเลือกในใบสั่งที่มีการยกเลิกไปแล้วจะไม่สามารถวารสารฉบับนั้นได้
                ' Ids containing "/" are refused without looking up their row.
                If StrItem(irow).IndexOf("/") = -1 Then
                    Dim A As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & StrItem(irow) & "'")
                    Dim Status As String = A(0).Item("checkstatus").ToString
                    If Status = "29" Or Status = "46" Or Status = "48" Then
                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                            MessageBox.Show("Can not combine this issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            MessageBox.Show("ไม่สามารถรวมรายการ วารสารที่มีการลงทะเบียนไปแล้วได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                        Exit Sub
                    End If
                   
                Else
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                        MessageBox.Show("Can not combine this issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("วารสารฉบับนี้ ไม่สามารถรวมรายการได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Exit Sub
                End If
            Next
            ' end
            Dim B As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & StrItem(0) & "'")
            StrTagLine = B(0).Item("tagline").ToString
            StrOrderNo = B(0).Item("orderno").ToString
            Dim Frm As New FrmMergeCheck(Me.Hold, CInt(StrTagLine), Fc.subSymbol(Me.StrList), CInt(StrOrderNo))
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Rows are cleared only when the dialog returns OK, so a cancelled dialog leaves
                ' the grid as it was.
                Me.SrlDS.Tables("AllCheck").Rows.Clear()
                Me.NewLoad()
            End If
        Else
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                MessageBox.Show("Please select 2 or more issue to combine issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("กรุณาเลือกวารสารที่ต้องการรวมรายการตั้งแต่ 2 รายการขึ้นไป", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub
#End Region

#Region " - Donate List -"
    ''' <summary>
    ''' Unlike merging, one selected issue is enough here. Every selected row is checked, and a
    ''' checkstatus of 28, 30, 31, 47 or 49 on any of them stops the action. Ids containing "/" are
    ''' not filtered separately.
    ''' </summary>
    Private Sub DonateList()
        Dim StrTagLine As String
        Dim StrOrderNo As String
        SelectCheck()
        Dim StrItem() As String
        StrItem = Fc.subSymbol(StrList).Split(",")
        ' Splitting an empty string yields a single "" element, so this test is how an empty
        ' selection is detected.
        If StrItem(0) <> "" Then
            For irow = 0 To StrItem.Length - 1
                Dim C As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & StrItem(irow) & "'")
                Dim Status As String = C(0).Item("checkstatus").ToString
                If Status = "28" Or Status = "30" Or Status = "31" Or Status = "47" Or Status = "49" Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                        MessageBox.Show("Can not select this issue! Please check issue status.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("รายการที่เลือกอยู่ในสถานะที่ไม่สามารถบริจาคหรือคัดออกได้ กรุณาเช็คสถานะของตัวเล่มใหม่อีกครั้ง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Exit Sub
                End If
            Next

            Dim A As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & StrItem(0) & "'")
            StrTagLine = A(0).Item("tagline").ToString
            StrOrderNo = A(0).Item("orderno").ToString
            Dim Frm As New FrmChangeToDonate(Me.Hold, CInt(StrTagLine), Fc.subSymbol(Me.StrList), CInt(StrOrderNo))
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.SrlDS.Tables("AllCheck").Rows.Clear()
                Me.NewLoad()
                ' The item list tab is refreshed only when the host form is FrmMainCheckin. T4 is
                ' emptied first, so only the new ItemList for Bibid remains there.
                If Me.ParentForm.Name = "FrmMainCheckin" Then
                    CType(Me.ParentForm, FrmMainCheckin).T4.Controls.Clear()
                    Dim ICtrl As New ItemList(Me.Bibid)
                    ICtrl.Dock = DockStyle.Fill
                    CType(Me.ParentForm, FrmMainCheckin).T4.Controls.Add(ICtrl)
                End If
            End If
        Else
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                MessageBox.Show("Please select issue to donate or weeding.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("กรุณาเลือกวารสารที่ต้องการเปลี่ยนสถานะเป็นบริจาคหรือคัดออกจากห้องสมุด", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub
#End Region
#Region " - Cancel Merge -"
    ''' <summary>
    ''' Undoing a combination works on exactly one selected issue, which must have issuetype 52. The
    ''' steps run in order: read that row's itemid list, reset each listed check-in of this holding
    ''' that is in checkstatus 57 to issuetype 26 and checkstatus 28, delete the lib_srlcheckinitem
    ''' rows, delete the combined lib_srlcheckin row, then update the tagline and reload.
    ''' </summary>
    Private Sub CancelMerge()
        Dim check As Boolean = False
        Dim StrNo As String = ""
        Dim F As New BelsaVik.Database.DbExecute
        SelectCheck()
        Dim StrItem() As String
        StrItem = Fc.subSymbol(StrList).Split(",")
        ' Example: "105" passes. Both "105,106" and an empty selection fall through to the
        ' one-at-a-time message.
        If StrItem.Length = 1 AndAlso StrItem(0) <> "" Then
            ' This Compute filter compares checkinid without quotes, while the Select filters
            ' elsewhere quote the id. The count therefore confirms that the row is in AllCheck and
            ' is of issuetype 52.
            Dim icount As Integer = SrlDS.Tables("AllCheck").Compute("count(checkinid)", "checkinid = " & StrItem(0) & " and issuetype= 52")
            If icount = 0 Then
                If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                    MessageBox.Show("Can not cancel this issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("วารสารฉบับปกติไม่สามารถยกเลิกการรวมรายการได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            Else
                ' The confirmation question is shown in Thai whatever SysCulture is, and every
                ' database change below happens only on Yes.
                If MessageBox.Show("ท่านต้องการยกเลิกการรวมรายการฉบับนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            
                    ' The combined row's itemid holds the comma-separated ids of the issues it
                    ' absorbed. Those ids drive the reset loop below.
                    strSQL = "select itemid from lib_srlcheckin where issuetype= 52 and checkinid = :checkinid"
                    F.OpenConn()
                    Comm = New OracleCommand(strSQL, F.Conn)
                    Comm.Parameters.Add(New OracleParameter("checkinid", StrItem(0)))
                    DR = Comm.ExecuteReader
                    DR.Read()
                    StrNo = DR("itemid").ToString
                    DR.Close()
                    F.CloseConn()
            
                    Dim StrItem2() As String
                    ' Example: an itemid of "201,202" runs two updates, one for id 201 and one for
                    ' 202.
                    StrItem2 = Fc.subSymbol(StrNo).Split(",")
                    For irow = 0 To StrItem2.Length - 1
                        strSQL = "update lib_srlcheckin set issuetype=26, checkstatus=28"
                        strSQL = strSQL & " where holdingid=:holdingid and checkstatus=57 and checkinid=:checkinid"
                        ' Each statement opens and closes its own connection, outside any
                        ' transaction.
                        F.OpenConn()
                        Comm = New OracleCommand(strSQL, F.Conn)
                        Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                        Comm.Parameters.Add(New OracleParameter("checkinid", StrItem2(irow)))
                        Comm.ExecuteNonQuery()
                        F.CloseConn()
                    Next

                    ' Rows in lib_srlcheckinitem for the combined id are deleted before the
                    ' lib_srlcheckin row itself.
                    strSQL = "delete lib_srlcheckinitem where checkinid = :checkinid"
                    F.OpenConn()
                    Comm = New OracleCommand(strSQL, F.Conn)
                    Comm.Parameters.Add(New OracleParameter("checkinid", StrItem(0)))
                    Comm.ExecuteNonQuery()
                    F.CloseConn()
                    ' Delete [Jan-16-2007]
                    strSQL = "delete lib_srlcheckin where checkinid = :checkinid"
                    F.OpenConn()
                    Comm = New OracleCommand(strSQL, F.Conn)
                    Comm.Parameters.Add(New OracleParameter("checkinid", StrItem(0)))
                    Comm.ExecuteNonQuery()
                    F.CloseConn()
                    ' end
                    check = True

                    ' The row is read from the cached AllCheck before NewLoad runs. Its tagline is
                    ' therefore still available even though the database row is already deleted.
                    Dim D As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & StrItem(0) & "'")
                    Fc.UpTag(Hold, CInt(D(0).Item("tagline").ToString))

                    Call NewLoad()
                End If
        
                ' check is set only on the Yes path. Answering No skips both the success message
                ' and the note clearing.
                If check = True Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                        MessageBox.Show("Complete to cancel.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("ยกเลิกการรวมรายการเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
        
                If check = True Then
                    txtNote.Clear()
                    Call loadCheck()
                End If
                ' This block sits outside the Yes branch. Whenever the issue type check passes, T1
                ' is rebuilt with a new UscMARCHoldEditor in Checkin mode, even if the user
                ' answered No.
                If Me.ParentForm.Name = "FrmMainCheckin" Then
                    CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Clear()
                    Dim EM As New UscMARCHoldEditor()
                    EM.getForm(Bibid, Hold, BelsaVik.SerialMode.Checkin)
                    EM.Dock = DockStyle.Fill
                    CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Add(EM)
                End If
            End If
        Else
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                MessageBox.Show("Please select only 1 issue for edit.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("สามารถเลือกรายการที่ต้องการยกเลิกได้ครั้งละ 1 รายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If
    End Sub
#End Region

#Region " - Claim Cancel -"
    ''' <summary>
    ''' Asks once, then walks the selection. Only rows with checkstatus 31 open FrmCancelClaim, and
    ''' an OK from it records history code 22 for that id. Other rows, including ids containing "/",
    ''' get a message, but the loop continues with the next id.
    ''' </summary>
    Private Sub CancelClaim()
        Dim cflag As Boolean = False
        ' This local StrList shadows the member of the same name, so the member is read explicitly
        ' through Me.StrList below.
        Dim StrList() As String
        Dim StrOrder() As String
        SelectCheck()
        StrList = Fc.subSymbol(Me.StrList).Split(",")
        ' StrOrder is read by the same index as StrList. StrOrder(i) is the label shown for issue
        ' i in the dialog and the messages.
        StrOrder = Fc.subSymbol(Me.StrIssue).Split(",")
        If StrList(0) <> "" Then
            If MessageBox.Show("ท่านต้องการยกเลิกรายการทวงนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                For i = 0 To StrList.Length - 1
                    If StrList(i).IndexOf("/") = -1 Then
                        Dim A As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & StrList(i) & "'")
                        Dim S As String = A(0).Item("checkstatus").ToString
                        If S = "31" Then
                            Dim frm As New FrmCancelClaim(StrList(i), "Title : " & Me.Title & vbNewLine & StrOrder(i))
                            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Fc.saveHistory(StrList(i), 22)
                                cflag = True
                            End If
                        Else
                            If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                                MessageBox.Show("Can not cancel claim " & StrOrder(i) & vbNewLine & "", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                MessageBox.Show("วารสาร" & StrOrder(i) & vbNewLine & " ไม่สามารถยกเลิกรายการทวงได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        End If
                    Else
                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                            MessageBox.Show("Can not cancel claim " & StrOrder(i) & vbNewLine & "", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            MessageBox.Show("วารสาร " & StrOrder(i) & vbNewLine & " ไม่สามารถยกเลิกรายการทวงได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                Next
                ' The table is reloaded only if at least one claim was cancelled during the loop.
                If cflag = True Then

                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                        MessageBox.Show("Save complete.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("บันทึกการยกเลิกการทวงเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    SrlDS.Tables("AllCheck").Rows.Clear()
                    NewLoad()
                End If
            End If
        End If
    End Sub
#End Region

#Region "- Add All -"

    ''' <summary>
    ''' Renewal runs on one connection with a transaction attached to the command. It reads the
    ''' holding's startpur and uses its second comma-separated value as the lowest checkinid to
    ''' examine. Renewal is refused while any issue of issuetype 26 at or above that id has a
    ''' checkstatus other than 28. After confirmation it calls Current853, Fc.Renew and
    ''' CIC.createCIC, then writes history code 21.
    ''' </summary>
    Private Sub AddAll()
        Dim icop As Integer = 0
        Dim F As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute
        If F.OpenConn Then
            Dim Comm As OracleCommand = F.Conn.CreateCommand
            Dim Tran As OracleTransaction = F.Conn.BeginTransaction()
            Comm.Transaction = Tran
            Dim CheckData, Check As Integer
            Dim rs As OracleDataReader = Nothing
            Try

                strSQL = "select startpur from LIB_SRLMARCHOLDING where holdingid=:holdingid"
                Comm.CommandText = strSQL
                Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                rs = Comm.ExecuteReader

                rs.Read()
                ' Example: a startpur of "x,1500" gives StartPur(1) = "1500", so both counts cover
                ' checkinid >= 1500. A value without a comma makes StartPur(1) throw, and the
                ' Catch below reports it.
                Dim StartPur() As String = rs("startpur").ToString.Split(",")

                ' ตรวจสอบสถานะของฉบับเก่าทั้งหมดที่ยังใหม่อยู่ถ้ายังเหลืออยู่ไม่สามารถเปลี่ยนรอบสั่งได้
                strSQL = "select count(checkinid) from LIB_SRLCHECKIN "
                strSQL &= "where holdingid=:holdingid and issuetype=26 and checkinid>=:checkinid"
                Comm.CommandText = strSQL
                ' The command object is reused across queries. Without clearing, the earlier
                ' holdingid parameter would remain and a second set would be added after it.
                Comm.Parameters.Clear()
                Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                Comm.Parameters.Add(New OracleParameter("checkinid", StartPur(1)))
                CheckData = Comm.ExecuteScalar
                '-- end --
                If CheckData <> 0 Then
                    strSQL = "select count(checkinid) from LIB_SRLCHECKIN "
                    strSQL &= "where holdingid=:holdingid and issuetype=26 and checkstatus<>28 "
                    strSQL &= "and checkinid>=:checkinid"
                    Comm.CommandText = strSQL
                    Comm.Parameters.Clear()
                    Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                    Comm.Parameters.Add(New OracleParameter("checkinid", StartPur(1)))
                    Check = Comm.ExecuteScalar
                    If Check = 0 Then ' ถ้าไม่มีฉบับใหม่เหลืออยู่สามารถต่ออายุได้
                    Else
                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                            MessageBox.Show("Can not renew more than 1 subscription.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("ไม่สามารถต่ออายุวารสารได้เกิน 1 รอบการสั่งซื้อ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                        ' Leaving here from inside the Try still runs the Finally block, so the
                        ' reader, transaction and connection are released.
                        Exit Sub
                    End If
                End If
                ' The question is Thai only. Answering No closes everything through Finally
                ' without changing any data.
                If MessageBox.Show("ท่านต้องการต่ออายุวารสารนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' ปรับ tagline เก่าเป็นตัวเลข 8 และ 5
                    Call Current853()
                    Fc.Renew(Hold)
                    ' สร้างตัวเล่มตาม tagline ใหม่
                    If CIC.createCIC(Hold, line, BelsaVik.SerialMode.CheckoutColllist, icop) = True Then
                        Fc.saveHistory(Hold, 21)
                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                            MessageBox.Show("Renew complete.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("ทำการต่ออายุเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                    ' end
                    SrlDS.Tables("AllCheck").Rows.Clear()
                    Call loadCheck()
                End If
            
            Catch ex As Exception
                errors = ex.Message
                ' The message starts with an error code in the form 05.<formID>.15.1, followed by
                ' the exception text.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 15, "1") & vbNewLine & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            Finally
                If rs IsNot Nothing Then rs.Close()
                Tran.Dispose()
                F.CloseConn()
            End Try
        End If
    End Sub
#End Region
#Region " - Edit Pattern -"
    ''' <summary>
    ''' Current853 runs before FrmPattern opens for Hold and line. When the dialog returns OK and
    ''' the host is FrmMainCheckin, the second tab is selected and T2 is refilled with a CheckinCard
    ''' in Edit mode, using the line that the dialog reports through getLine.
    ''' </summary>
    Private Sub EditPat()
        Call Current853()
        Dim F As New FrmPattern(Hold, line)
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then ' ถ้ามีการแก้ไขรอบการเข้ารูปเล่ม รวม360 และ 853 ให้ทำ การค้นหา tagline สำหรับฉบับนั้นๆหลังการบันทึก
            If Me.ParentForm.Name = "FrmMainCheckin" Then
                CType(Me.ParentForm, FrmMainCheckin).TabControl1.SelectTab(1)
                CType(Me.ParentForm, FrmMainCheckin).T2.Controls.Clear()
                Dim IT As New CheckinCard(Bibid, Hold, F.getLine, BelsaVik.SerialMode.Edit)
                IT.Dock = DockStyle.Fill
                CType(Me.ParentForm, FrmMainCheckin).T2.Controls.Add(IT)
            End If
        End If
    End Sub
#End Region
#Region " - Edit Caption -"
    ''' <summary>
    ''' Needs a selected issue and a subfield code "a" in Me.fields, found by searching for the
    ''' delimiter Chr(31) followed by "a". Without that code, editing is refused before the question
    ''' is asked. FrmEditCaption receives only the first selected id.
    ''' </summary>
    Private Sub EditCaption()
        SelectCheck()
        Dim StrItem() As String
        StrItem = Fc.subSymbol(Me.StrList).Split(",")
        If StrItem(0) <> "" Then
            ' Example: fields containing Chr(31) & "a" followed by an enumeration value gives an
            ' index of 0 or more, and the edit proceeds. If that sequence is absent, the index is
            ' -1 and the action is refused.
            Dim fs As Integer = Me.fields.IndexOf("" & Chr(31) & "a")
            If fs = -1 Then ' ถ้าไม่เป็น Format
                If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                    MessageBox.Show("Can not edit caption.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("ไม่สามารถแก้ไขป้ายระเบียนได้ เนื่องจากไม่มี Enumeration", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            End If
            If MessageBox.Show("ท่านต้องการแก้ไขป้ายระเบียนตั้งแต่ฉบับนี้เป็นต้นไปใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' ถ้าเป็น Format
                Dim Frm As New FrmEditCaption(StrItem(0))
                If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim StrCapline() As Integer = Frm.GetLineNumber ' Return StrLine ออกมาเป็น  <0>สถานะ <1>Line <2>Count <3>StrPat 
                    ' Update Column Tagline ในตัวแปร tagline
                    For j As Integer = 0 To StrCapline.Length - 1
                        ' Entries equal to 0 are skipped. UpdateLeader then runs once, after all
                        ' the tag updates.
                        If StrCapline(j) <> 0 Then Fc.UpTag(Hold, StrCapline(j))
                    Next
                    Fc.UpdateLeader(Hold)
                    If Me.ParentForm.Name = "FrmMainCheckin" Then
                        CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Clear()
                        Dim EM As New UscMARCHoldEditor()
                        EM.getForm(Hold, BelsaVik.SerialMode.Checkin)
                        EM.Dock = DockStyle.Fill
                        CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Add(EM)
                        ' รีเฟรชหน้าจอ checkin card
                        CType(Me.ParentForm, FrmMainCheckin).T2.Controls.Clear()
                        ' The first element returned by the dialog is passed as the line for the
                        ' refreshed CheckinCard.
                        Dim IT As New CheckinCard(Bibid, Hold, StrCapline(0), BelsaVik.SerialMode.Checkin)
                        IT.Dock = DockStyle.Fill
                        CType(Me.ParentForm, FrmMainCheckin).T2.Controls.Add(IT)
                    End If
                    ' end

                    SrlDS.Tables.Remove("AllCheck")
                    ' AllCheck (just above) and TagPt are removed from SrlDS, not just emptied.
                    ' Current853, SetVisible, loadHold and loadCheck then run in that order.
                    SrlDS.Tables.Remove("TagPt")
                    Call Current853()
                    SetVisible()
                    Call loadHold()
                    Call loadCheck()
                End If
            End If
        Else
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower = "en"
                MessageBox.Show("Please select issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("กรุณาเลือกรายการเริ่มต้นที่ต้องการแก้ไข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

#End Region

#Region " - Cataloging -"
    ''' <summary>
    ''' Works only if Cataloging\Cataloging.exe exists under the application directory. The assembly
    ''' is loaded by reflection, and its FrmMarcEditor type is used only if it implements
    ''' ItfMarcEditor. A new instance then opens the record Bibid in Edit mode as a maximized MDI
    ''' child of the main form.
    ''' </summary>
    Private Sub MarcBib()
       
        If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe") Then
            MessageBox.Show("ระบบไม่รองรับงานจัดทำรายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim Assembly As Assembly = Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
            ' The type name is built from the assembly's own name, for example "Cataloging" gives
            ' "Cataloging.FrmMarcEditor". If no such type exists, GetType returns Nothing,
            ' IsAssignableFrom then returns False, and nothing opens.
            Dim Type As Type = Assembly.GetType(Assembly.GetName.Name & ".FrmMarcEditor")
            Dim IsMarcByInterface As Boolean = GetType(BelsaVik.ItfMarcEditor).IsAssignableFrom(Type)
            If IsMarcByInterface Then
                ' Disposing a control removes it from Parent.Controls. Leaving the loop right
                ' after the first disposal avoids iterating a collection that has just changed.
                For Each Ctrl As Control In Me.Parent.Controls
                    If Ctrl.[GetType] Is Type Then
                        Ctrl.Dispose()
                        Exit For
                    End If
                Next
                Dim CatalogForm As BelsaVik.ItfMarcEditor = CType(Activator.CreateInstance(Type), BelsaVik.ItfMarcEditor)
                Dim EditForm As Form = CatalogForm.getForm(Bibid, BelsaVik.OpenBibMode.Edit)
                EditForm.MdiParent = BelsaVik.PublicVar.MainForm
                EditForm.WindowState = FormWindowState.Maximized
                EditForm.Show()
            End If
        End If
    End Sub
#End Region
End Class
