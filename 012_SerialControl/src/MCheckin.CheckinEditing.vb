' Implements the editing actions of the serial check-in control: replace, copy, supplement, index,
' delete, edit and cancel of check-in records. Every action except Index first calls SelectCheck,
' then splits the comma-separated StrList of selected check-in ids. Most of them also find the
' matching row in the AllCheck table of SrlDS to read its checkstatus and orderno. Adding and
' editing are handed to the modal FrmInsertCheckin or FrmEditCheck dialogs. Delete, cancel and the
' replacement status change run parameterised Oracle commands through a DbExecute connection that
' is opened and closed around each statement. After a successful change the AllCheck rows are
' cleared and the view is reloaded.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database

Partial Public Class MCheckin
    Inherits System.Windows.Forms.UserControl

#Region "Declare"

#End Region


#Region "Replace Issue"
    ''' <summary>
    ''' Turns exactly one selected check-in into the anchor for a replacement issue. The new issue
    ''' is created by FrmInsertCheckin with AddType.Replacement. Only when that dialog returns OK is
    ''' the original row's checkstatus set to 41. Slash-containing ids, statuses 29, 46 and 48,
    ''' multiple selections and an empty selection are each rejected with a warning.
    ''' </summary>
    Private Sub Replace()
        SelectCheck()
        ' Splitting an empty string still gives a one-element array holding "", so the Issue(0)
        ' test below is what detects an empty selection.
        Dim Issue() As String = Fc.subSymbol(StrList).Split(","c)
        If Issue(0) <> "" Then
            ' Length 1 means a single id; any larger count falls to Case Else, because only one
            ' insertion position can be used.
            Select Case Issue.Length
                Case 1
                    ' Ids containing "/" are never looked up in AllCheck. They go straight to the
                    ' refusal branch.
                    If Issue(0).IndexOf("/"c) = -1 Then

                        ' The filter is built from the id as text, e.g. Issue(0) = "123" gives
                        ' checkinid='123'. The first matching row supplies status and order
                        ' number.
                        Dim DtIssue As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & Issue(0) & "'")
                        Dim status As String = DtIssue(0).Item("checkstatus").ToString
                        ' Any of these three status codes blocks the replacement before the dialog
                        ' opens. Nothing is written to the database in that case.
                        If status = "29" Or status = "46" Or status = "48" Then
                            ' SysCulture is lowercased before the comparison, so "EN" or "En" also
                            ' gets the English text. Every other culture gets the alternate
                            ' message.
                            If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                                MessageBox.Show("Can not change this issue to replace issue. ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Else
                                MessageBox.Show("ไม่สามารถเปลี่ยนเป็นฉบับทดแทนได้ เนื่องจากวารสารได้ลงทะเบียนแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            Exit Sub
                        End If
                        ' The order number of the selected row tells the insert dialog where the
                        ' new issue sits relative to the existing one.
                        Dim srlISSUE As Integer = CInt(DtIssue(0).Item("orderno").ToString)
                        Dim frm As New FrmInsertCheckin(Hold, line, CInt(Issue(0)), srlISSUE, SRLFunction.AddType.Replacement)
                        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' The status update runs only after the dialog reports OK. Cancelling
                            ' the dialog leaves the original check-in unchanged.
                            strSQL = "update lib_srlcheckin set checkstatus=41 where checkinid=:checkinid"
                            Dim DbExe As DbExecute = New DbExecute
                            DbExe.OpenConn()
                            Comm = New OracleCommand(strSQL, DbExe.Conn)
                            ' The id is bound as a parameter rather than concatenated into the SQL
                            ' text.
                            Comm.Parameters.Add(New OracleParameter("checkinid", Issue(0)))
                            Comm.ExecuteNonQuery()
                            DbExe.CloseConn()
                            ' AllCheck is emptied before loadCheck so rows from the earlier load
                            ' are not left behind with the newly loaded ones.
                            SrlDS.Tables("AllCheck").Rows.Clear()
                            Call loadCheck()

                        End If
                    Else
                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                            MessageBox.Show("Can not change this issue to replace issue. ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show("ไม่สามารถเปลี่ยนเป็นฉบับทดแทนได้ เนื่องจากวารสารได้ลงทะเบียนแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Exit Sub
                    End If

                ' Reached for two or more selected ids.
                Case Else
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                        MessageBox.Show("Please select one position for inset issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("สามารถเลือกตำแหน่งที่ต้องการแทรกได้เพียงตำแหน่งเดียว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Exit Sub

            End Select

        Else
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                MessageBox.Show("Please select issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("กรุณาเลือกวารสารที่ต้องการเปลี่ยนเป็นฉบับทดแทน", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Adds a copy issue next to one selected check-in through FrmInsertCheckin with AddType.Copy.
    ''' Unlike Replace, it checks no status and writes nothing itself. The only database work is
    ''' whatever the dialog does, followed by a reload when it returns OK.
    ''' </summary>
    Private Sub Copy()
        SelectCheck()
        Dim Issue() As String = Fc.subSymbol(StrList).Split(","c)
        If Issue(0) <> "" Then
            Select Case Issue.Length
                Case 1
                    ' A slash in the id is the only condition that blocks a copy. A single plain
                    ' id always reaches the dialog.
                    If Issue(0).IndexOf("/"c) = -1 Then
                        Dim DtIssue As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & Issue(0) & "'")
                        ' CInt on the orderno text means a non-numeric value would raise a
                        ' conversion error here, before the dialog opens.
                        Dim srlISSUE As Integer = CInt(DtIssue(0).Item("orderno").ToString)
                        Dim frm As New FrmInsertCheckin(Hold, line, CInt(Issue(0)), srlISSUE, SRLFunction.AddType.Copy)
                        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            SrlDS.Tables("AllCheck").Rows.Clear()
                            Call loadCheck()
                        End If
                    Else
                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                            MessageBox.Show("Can not add copy issue.Because this issue has status prepare to binding. ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show("ไม่สามารถเพิ่มฉบับซ้ำได้ เนื่องจากวารสารอยู่ในสถานะ เตรียมเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Exit Sub

                    End If
                ' Two or more selected ids are refused. The copy needs a single reference issue.
                Case Else
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                        MessageBox.Show("Please select only 1 issue for add copy issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("สามารถเลือกวารสารที่ต้องการเพิ่มฉบับซ้ำได้เพียงครั้งละ 1 รายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Exit Sub
            End Select

        Else
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                MessageBox.Show("Please select issue for add copy.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("กรุณาเลือกวารสารที่ต้องการเพิ่มฉบับซ้ำ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Follows the same path as Copy, but passes AddType.Supplement so the dialog adds a supplement
    ''' issue after the selected check-in. Any status is accepted for a single id without a slash.
    ''' </summary>
    Private Sub Supplement()
        SelectCheck()
        Dim Issue() As String = Fc.subSymbol(StrList).Split(","c)
        If Issue(0) <> "" Then
            Select Case Issue.Length
                Case 1
                    If Issue(0).IndexOf("/"c) = -1 Then
                        Dim DtIssue As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & Issue(0) & "'")
                        Dim srlISSUE As Integer = CInt(DtIssue(0).Item("orderno").ToString)
                        Dim frm As New FrmInsertCheckin(Hold, line, CInt(Issue(0)), srlISSUE, SRLFunction.AddType.Supplement)
                        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            SrlDS.Tables("AllCheck").Rows.Clear()
                            Call loadCheck()
                        End If
                    Else
                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                            MessageBox.Show("Can not add supplement issue.Because this issue has status prepare to binding. ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show("ไม่สามารถเพิ่มฉบับเสริมได้ เนื่องจากวารสารอยู่ในสถานะ เตรียมเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Exit Sub

                    End If
                Case Else
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                        MessageBox.Show("Please select only 1 issue for add supplement issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("สามารถเลือกวารสารที่ต้องการเพิ่มฉบับเสริมได้เพียงครั้งละ 1 รายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Exit Sub
            End Select

        Else
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                MessageBox.Show("Please select issue for add supplement.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("กรุณาเลือกวารสารที่ต้องการเพิ่มฉบับเสริม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If
    End Sub

#End Region

#Region "Index"
    ''' <summary>
    ''' Opens FrmInsertCheckin in AddType.Index mode for the last check-in on the current tab. It
    ''' ignores the user's selection, so it works even when nothing is selected.
    ''' </summary>
    Private Sub Index()
        Dim num As Integer
        Dim ord As Integer
        ' The page object stored in ObjCheckPage differs by display mode, so the id and order
        ' number are read in different ways.
        Select Case Disp
            Case SRLFunction.DisplayMode.Grid
                ' In grid mode the last check-in is a grid row. The id comes from cell ColChk and
                ' the order from ColOrder, using the page at the selected tab index.
                num = CInt((CType(ObjCheckPage(tbpCheckin.SelectedIndex), CheckinPage)).GetLastCheckin.Cells("ColChk").Value)
                ord = CInt((CType(ObjCheckPage(tbpCheckin.SelectedIndex), CheckinPage)).GetLastCheckin.Cells("ColOrder").Value)
            Case Else
                ' In any other mode the last check-in is a data row. The same two values are read
                ' from its checkinid and orderno columns.
                num = CInt((CType(ObjCheckPage(tbpCheckin.SelectedIndex), CheckinPage2)).GetLastCheckin.Item("checkinid").ToString)
                ord = CInt((CType(ObjCheckPage(tbpCheckin.SelectedIndex), CheckinPage2)).GetLastCheckin.Item("orderno").ToString)
        End Select

        Dim frm As New FrmInsertCheckin(Hold, line, num, ord, SRLFunction.AddType.Index)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            SrlDS.Tables("AllCheck").Rows.Clear()
            Call loadCheck()
        End If

    End Sub
#End Region

#Region "Delete Checkin"

    ''' <summary>
    ''' Deletes every selected check-in whose status is 28 or 30, together with its item rows. It
    ''' records history for each deletion and passes the holding, the id and the old order number to
    ''' SP_NewOrderNo. Other ids are skipped with a warning naming the issue from StrIssue. GoNext
    ''' records whether anything was deleted.
    ''' </summary>
    Private Sub DelList()
        Dim GoNext As Boolean = False

        Dim DbExe As DbExecute = New DbExecute
        SelectCheck()
        Dim Issue() As String = Fc.subSymbol(StrList).Split(","c)
        ' ISSUEcomp is read as a list parallel to Issue. Index i in both is expected to describe
        ' the same check-in, because the warnings print ISSUEcomp(i) for Issue(i).
        Dim ISSUEcomp() As String = Fc.subSymbol(StrIssue).Split(","c)
        If Issue(0) <> "" Then
            ' One confirmation covers the whole selection. Answering No skips both the loop and
            ' the holding reset below.
            If MessageBox.Show("ท่านต้องการลบรายการนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' Each id is judged on its own. Continue For moves to the next id, so one refused
                ' issue does not stop the deletion of the others.
                For i As Integer = 0 To Issue.Length - 1
                    If Issue(i).IndexOf("/"c) <> -1 Then

                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                            MessageBox.Show("Can not delete " & ISSUEcomp(i) & vbNewLine & "", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show("วารสาร " & ISSUEcomp(i) & vbNewLine & " ไม่สามารถลบได้ เนื่องจากวารสารได้ลงทะเบียนแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Continue For
                    Else
                        Dim DtIssue As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & Issue(i) & "'")
                        Dim status As String = DtIssue(0).Item("checkstatus").ToString
                        ' Statuses 29, 46 and 48 get a dedicated refusal message. Any other status
                        ' besides 28 and 30 is refused further down.
                        If status = "29" Or status = "46" Or status = "48" Then
                            If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                                MessageBox.Show("Can not delete " & ISSUEcomp(i) & vbNewLine & "", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Else
                                MessageBox.Show("วารสาร" & ISSUEcomp(i) & vbNewLine & " ไม่สามารถลบได้ เนื่องจากวารสารได้ลงทะเบียนไปแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            Continue For
                        Else
                            Dim stts As String = DtIssue(0).Item("checkstatus").ToString
                            ' Only statuses 28 and 30 can be deleted. For example, a row with
                            ' status 30 is removed, while a row with status 41 gets the generic
                            ' warning.
                            If stts = "28" Or stts = "30" Then

                                ' Item rows are deleted before the check-in row itself, so no item
                                ' rows are left pointing at a check-in id that no longer exists.
                                strSQL = "delete lib_srlcheckinitem where checkinid=:checkinid"
                                DbExe.OpenConn()
                                Comm = New OracleCommand(strSQL, DbExe.Conn)
                                Comm.Parameters.Add(New OracleParameter("checkinid", Issue(i)))
                                Comm.ExecuteNonQuery()
                                DbExe.CloseConn()

                                strSQL = "delete lib_srlcheckin where checkinid=:checkinid"
                                DbExe.OpenConn()
                                Comm = New OracleCommand(strSQL, DbExe.Conn)
                                Comm.Parameters.Add(New OracleParameter("checkinid", Issue(i)))
                                Comm.ExecuteNonQuery()
                                DbExe.CloseConn()

                                ' History code 19 is saved for the deleted id. SP_NewOrderNo then
                                ' receives the holding, the id and the order number the row had
                                ' before deletion.
                                Fc.saveHistory(Issue(i), 19)
                                Fc.SP_NewOrderNo(Hold, CInt(Issue(i)), CInt(DtIssue(0).Item("orderno").ToString))

                                GoNext = True
                            Else
                                If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                                    MessageBox.Show("Can not delete " & ISSUEcomp(i) & vbNewLine & "", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Else
                                    MessageBox.Show("วารสาร" & ISSUEcomp(i) & " ไม่สามารถลบได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                            End If
                        End If
                    End If
                Next

                ' This count runs after the loop whether or not anything was deleted. It checks
                ' whether the holding still has any check-ins.
                strSQL = "select count(checkinid) from lib_srlcheckin where holdingid=:holdingid"
                DbExe.OpenConn()
                Comm = New OracleCommand(strSQL, DbExe.Conn)
                Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                Dim CountHold As Integer = CInt(Comm.ExecuteScalar)
                ' When the last check-in of the holding is gone, enumlev1 and chrolev1 on the
                ' holding are reset to '0'.
                If CountHold = 0 Then
                    strSQL = "update lib_srlmarcholding set enumlev1='0', chrolev1='0' where holdingid=:holdingid"
                    ' The update reuses the connection opened for the count, so a single CloseConn
                    ' closes it for both statements.
                    Comm = New OracleCommand(strSQL, DbExe.Conn)
                    Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                    Comm.ExecuteNonQuery()
                End If
                DbExe.CloseConn()

                ' The success message and reload happen only if at least one id was deleted. If
                ' every id was refused, the grid is left as it was.
                If GoNext Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                        MessageBox.Show("Delete complete.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("ทำการลบรายการเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                    SrlDS.Tables("AllCheck").Rows.Clear()
                    Call loadCheck()
                End If
            End If
        Else
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                MessageBox.Show("Please select issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("กรุณาเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If


    End Sub

#End Region

#Region "Edit Checkin"

    ''' <summary>
    ''' Opens FrmEditCheck for a single selected check-in and reloads on OK. The one refusal case is
    ''' a status of 46 together with a slash-containing id. More than one id, or none, gets a
    ''' warning.
    ''' </summary>
    Private Sub ModList()
        SelectCheck()
        Dim Issue() As String = Fc.subSymbol(StrList).Split(","c)
        If Issue(0) <> "" Then
            Select Case Issue.Length
                Case 1
                    ' The status is the first entry of StrStatus, not a lookup in AllCheck. It is
                    ' taken to match Issue(0) by position.
                    Dim status As String = Fc.subSymbol(StrStatus).Split(","c)(0)
                    ' Status 46 alone does not block editing. The id must also contain "/" for the
                    ' refusal to apply.
                    If status = "46" Then
                        If Issue(0).IndexOf("/"c) <> -1 Then

                            If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                                MessageBox.Show("Can not edit this issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Else
                                MessageBox.Show("วารสารฉบับนี้ ไม่สามารถแก้ไขได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            Exit Sub
                        End If
                    End If
                    ' The id is converted with CInt before the dialog opens, so it must be numeric
                    ' text at this point.
                    Dim frm As New FrmEditCheck(CInt(Issue(0)), Hold)
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        SrlDS.Tables("AllCheck").Rows.Clear()
                        Call loadCheck()
                    End If

                Case Else
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                        MessageBox.Show("Please select only 1 issue for edit.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("สามารถเลือกรายการที่ต้องการแก้ไขได้ครั้งละ 1 รายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Exit Sub

            End Select
        Else
            If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                MessageBox.Show("Please select issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("กรุณาเลือกรายการที่ต้องการแก้ไข", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If


    End Sub

#End Region

#Region "Cancel Checkin"
    ''' <summary>
    ''' Sets checkstatus 41 on each selected check-in that can be cancelled and saves history code
    ''' 19 for each one. The refused cases are ids with a slash, statuses 29, 46 and 48, and rows
    ''' already at 41. Unlike DelList, it shows no warning for an empty selection; it simply does
    ''' nothing.
    ''' </summary>
    Private Sub CancelList()
        Dim GoNext As Boolean = False

        Dim DbExe As DbExecute = New DbExecute
        SelectCheck()
        Dim Issue() As String = Fc.subSymbol(StrList).Split(","c)
        Dim ISSUEcomp() As String = Fc.subSymbol(StrIssue).Split(","c)

        If Issue(0) <> "" Then
            ' The confirmation is asked once for the whole selection before any row is checked.
            If MessageBox.Show("ท่านต้องการยกเลิกรายการนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                For i As Integer = 0 To Issue.Length - 1
                    If Issue(i).IndexOf("/"c) <> -1 Then
                        If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                            MessageBox.Show("Can not cancel " & ISSUEcomp(i) & vbNewLine & "", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show("วารสาร " & ISSUEcomp(i) & vbNewLine & " ไม่สามารถยกเลิกได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Continue For
                    Else
                        Dim DtIssue As DataRow() = SrlDS.Tables("AllCheck").Select("checkinid='" & Issue(i) & "'")
                        Dim status As String = DtIssue(0).Item("checkstatus").ToString
                        If status = "29" Or status = "46" Or status = "48" Then
                            If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                                MessageBox.Show("Can not cancel " & ISSUEcomp(i) & vbNewLine & "", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Else
                                MessageBox.Show("วารสาร" & ISSUEcomp(i) & vbNewLine & " ไม่สามารถยกเลิกได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            Continue For
                        Else
                            Dim stts As String = DtIssue(0).Item("checkstatus").ToString
                            ' A row already at status 41 is refused, so the cancel cannot be
                            ' applied twice to the same check-in.
                            If stts = "41" Then

                                If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                                    MessageBox.Show("Can not cancel " & ISSUEcomp(i) & vbNewLine & "", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Else
                                    MessageBox.Show("วารสาร" & ISSUEcomp(i) & vbNewLine & " ไม่สามารถยกเลิกได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                                Continue For
                            Else
                                ' Each accepted id gets its own short-lived connection and update.
                                ' Earlier ids stay updated even if a later one is refused.
                                strSQL = "update LIB_SRLCHECKIN set checkstatus=41 where checkinid=:checkinid"
                                DbExe.OpenConn()
                                Comm = New OracleCommand(strSQL, DbExe.Conn)
                                Comm.Parameters.Add(New OracleParameter("checkinid", Issue(i)))
                                Comm.ExecuteNonQuery()
                                DbExe.CloseConn()
                                Fc.saveHistory(Issue(i), 19)
                                GoNext = True
                            End If
                        End If
                    End If
                Next

                ' The reload below uses NewLoad rather than the loadCheck call used by the other
                ' actions. It runs only when at least one row changed.
                If GoNext Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToLower() = "en" Then
                        MessageBox.Show("Save complete.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("บันทึกการยกเลิกรายการเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                    SrlDS.Tables("AllCheck").Rows.Clear()
                    Call NewLoad()
                End If
            End If
        End If

    End Sub

#End Region

End Class
