' Provides three actions of the serial check-in control: viewing a bound volume's cover page,
' editing a bound check-in, and cancelling a binding. Each action calls SelectCheck, then splits
' Fc.subSymbol(StrList) into check-in ids. An action goes ahead only when exactly one id is chosen
' and every chosen row in the cached SrlDS table "AllCheck" has checkstatus 47. Viewing and
' editing pass the id to a dialog and reload through NewLoad after an OK result, while cancelling
' runs a fixed series of Oracle statements itself. The methods share the class-level strSQL, Comm
' and DR, and every message is chosen by whether LocalSettings SysCulture is "en".
Imports BelsaVik.LocalSettings
Imports WALAI.Library
Imports BelsaVik
Imports WALAI.Control
Imports Oracle.ManagedDataAccess.Client

Partial Public Class MCheckin
    Inherits System.Windows.Forms.UserControl

#Region "Bind&cancel bind"
    ''' <summary>
    ''' Opens FrmBindPrint for one selected check-in after looking up its bindid; the dialog
    ''' receives Hold and the id list, not the looked-up value.
    ''' </summary>
    Private Sub viewBinddata()
        Dim Db As New Database.DbExecute
        Dim issue As String
        SelectCheck()
        ' An empty string still splits into one element, so "" gives {""}, which the AList(0) test
        ' below treats as no selection; "5,7" gives two elements and falls to Case Else.
        Dim AList = Fc.subSymbol(StrList).Split(",")
        Dim AIsu = Fc.subSymbol(StrIssue).Split(",")
        Dim AStt = Fc.subSymbol(StrStatus).Split(",")
        If AList(0) = "" Then
            If LocalSettings.Default.SysCulture.ToLower = "en" Then
                MessageBox.Show("Please select issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("กรุณาเลือกรายการที่ต้องการ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ' Counts selected rows whose status is anything but 47; for ids 5 and 7 with statuses
            ' 47 and 29, the filter "checkinid in (5,7) and checkstatus not in (47)" returns 1 and
            ' the action is refused. The id list is inserted into the expression as is, so it must
            ' be a comma-separated list the DataTable expression parser accepts.
            Dim chkst As Integer = SrlDS.Tables("AllCheck").Compute("count(checkinid)", "checkinid in (" & Fc.subSymbol(StrList) & ") and checkstatus not in (47)")
            If chkst > 0 Then
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Can not view binding cover page.", "", MessageBoxButtons.OK,
                        MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("ไม่สามารถดูรายละเอียดใบปะหน้าได้ เนื่องจากวารสารไม่ได้ส่งเย็บเล่ม", "", MessageBoxButtons.OK,
                        MessageBoxIcon.Warning)
                End If
            Else
                ' The status check covers the whole selection, so a multi-row selection that
                ' contains a non-47 row gets the status message rather than the one-at-a-time
                ' message.
                Select Case AList.Length
                    Case 1
                        Dim Pass() As DataRow = SrlDS.Tables("AllCheck").Select("checkinid='" & AList(0) & "'")
                        strSQL = "select bindid  from Lib_srlcheckin where checkinid=:checkinid"
                        Db.OpenConn()
                        Comm = New OracleCommand(strSQL, Db.Conn)
                        Comm.Parameters.Add(New OracleParameter("checkinid", AList(0)))
                        DR = Comm.ExecuteReader
                        ' Only the first returned row is read; the lookup expects the check-in id
                        ' to be present in Lib_srlcheckin.
                        DR.Read()
                        issue = DR("bindid").ToString
                        DR.Close()
                        Db.CloseConn()
                        Dim FrmBind As FrmBindPrint = New FrmBindPrint(Hold, Fc.subSymbol(StrList))
                        ' Cached rows are emptied before NewLoad, so nothing from the previous
                        ' load stays in AllCheck after the dialog has changed data.
                        If FrmBind.ShowDialog = DialogResult.OK Then
                            SrlDS.Tables("AllCheck").Rows.Clear()
                            NewLoad()
                        End If
                        DR.Close()
                    Case Else
                        If LocalSettings.Default.SysCulture.ToLower = "en" Then
                            MessageBox.Show("Can select 1 issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show("สามารถเลือกได้ครั้งละ 1 รายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same selection and status rules as viewBinddata, but an empty selection returns
    ''' with no message and a failed status check leaves through Exit Sub instead of an Else branch.
    ''' </summary>
    Private Sub editbind()
        SelectCheck()
        Dim AList = Fc.subSymbol(StrList).Split(",")
        Dim AIsu = Fc.subSymbol(StrIssue).Split(",")
        Dim AStt = Fc.subSymbol(StrStatus).Split(",")
        If AList(0) = "" Then
        Else
            Dim chkst As Integer = SrlDS.Tables("AllCheck").Compute("count(checkinid)", "checkinid in (" & Fc.subSymbol(StrList) & ") and checkstatus not in (47)")
            If chkst > 0 Then
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Can not edit issue.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("ไม่สามารถแก้ไขได้ เนื่องจากวารสารไม่ได้ส่งเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                Exit Sub
            End If
            Select Case AList.Length
                Case 1
                    Dim Pass() As DataRow = SrlDS.Tables("AllCheck").Select("checkinid='" & AList(0) & "'")
                    ' Opens the check-in dialog in CheckinBinded mode with the holding, the title
                    ' and the single id.
                    Dim FrmBind As FrmBindCheckin = New FrmBindCheckin(Hold, Title, Fc.subSymbol(StrList), BelsaVik.SerialMode.CheckinBinded)
                    If FrmBind.ShowDialog = DialogResult.OK Then
                        SrlDS.Tables("AllCheck").Rows.Clear()
                        NewLoad()
                    End If
                Case Else
                    If LocalSettings.Default.SysCulture.ToLower = "en" Then
                        MessageBox.Show("Can select 1 issue for edit.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("แก้ไขได้ครั้งละ 1 รายการเท่านั้น", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Undoes a binding in database steps keyed on the bindid of the one selected check-in; every
    ''' step after the lookup filters by that bindid, so all of them must run before the bindid is
    ''' blanked on the remaining rows.
    ''' </summary>
    Private Sub CancelBind()
        Dim Db As New Database.DbExecute
        Dim bid As String
        SelectCheck()
        Dim AList = Fc.subSymbol(StrList).Split(",")
        Dim AIsu = Fc.subSymbol(StrIssue).Split(",")
        Dim AStt = Fc.subSymbol(StrStatus).Split(",")
        If AList(0) = "" Then
            If LocalSettings.Default.SysCulture.ToLower = "en" Then
                MessageBox.Show("Please select issue for cancel to binding. ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("กรุณาเลือกรายการที่ต้องการยกเลิกส่งเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Else
            Dim chkst As Integer = SrlDS.Tables("AllCheck").Compute("count(checkinid)", "checkinid in (" & Fc.subSymbol(StrList) & ") and checkstatus not in (47)")
            If chkst > 0 Then
                If LocalSettings.Default.SysCulture.ToLower = "en" Then
                    MessageBox.Show("Can not cancel to binding.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("ไม่สามารถยกเลิกได้ เนื่องจากวารสารไม่ได้ส่งเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            Else
                Select Case AList.Length
                    Case 1
                        ' Pass is taken from the in-memory table before any database change, so
                        ' its tagline still describes the selected row when UpTag runs at the end.
                        Dim Pass() As DataRow = SrlDS.Tables("AllCheck").Select("checkinid='" & AList(0) & "'")
                        strSQL = "select bindid  from Lib_srlcheckin where checkinid=:checkinid"
                        Db.OpenConn()
                        Comm = New OracleCommand(strSQL, Db.Conn)
                        Comm.Parameters.Add(New OracleParameter("checkinid", AList(0)))
                        DR = Comm.ExecuteReader
                        DR.Read()
                        bid = DR("bindid").ToString
                        DR.Close()
                        'Item-update
                        strSQL = " select itemid from lib_srlcheckinitem where checkinid in(select checkinid  from lib_srlcheckin  where bindid=:bindid and checkstatus ='48')"
                        ' Items of every check-in in this bind with checkstatus 48 are set to
                        ' itemstatusid 1, with one update for each item read from the open reader.
                        Db.OpenConn()
                        Comm = New OracleCommand(strSQL, Db.Conn)
                        Comm.Parameters.Add(New OracleParameter("bindid", bid))
                        DR = Comm.ExecuteReader
                        While DR.Read
                            strSQL = "update lib_item set itemstatusid=1 where itemid=:itemid "
                            Comm = New OracleCommand(strSQL, Db.Conn)
                            Comm.Parameters.Add(New OracleParameter("itemid", DR("itemid").ToString))
                            Comm.ExecuteNonQuery()
                        End While
                        DR.Close()
                        Db.CloseConn()
                        ' All other check-ins of the bind move to status 29; the selected id is
                        ' excluded so that it can still be matched by the delete that follows.
                        strSQL = "update lib_srlcheckin set checkstatus = 29 where bindid =:bindid and  checkinid not in (:checkinid)"
                        Db.OpenConn()
                        Comm = New OracleCommand(strSQL, Db.Conn)
                        Comm.Parameters.Add(New OracleParameter("bindid", bid))
                        Comm.Parameters.Add(New OracleParameter("checkinid", AList(0)))
                        Comm.ExecuteNonQuery()
                        Db.CloseConn()

                        ' Removes the selected check-in row itself, and only when both its id and
                        ' the bindid match.
                        strSQL = "delete lib_srlcheckin where checkinid =:checkinid"
                        strSQL &= " and bindid =:bindid "
                        Db.OpenConn()
                        Comm = New OracleCommand(strSQL, Db.Conn)
                        Comm.Parameters.Add(New OracleParameter("checkinid", AList(0)))
                        Comm.Parameters.Add(New OracleParameter("bindid", bid))
                        Comm.ExecuteNonQuery()
                        Db.CloseConn()

                        ' Blanking bindid only after the status update and the delete is required,
                        ' because those statements find their rows by this bindid; the Hold filter
                        ' limits the change to the current holding.
                        strSQL = "update lib_srlcheckin set bindid='' where bindid =:bindid and holdingid=:holdingid"
                        Db.OpenConn()
                        Comm = New OracleCommand(strSQL, Db.Conn)
                        Comm.Parameters.Add(New OracleParameter("bindid", bid))
                        Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                        Comm.ExecuteNonQuery()
                        Db.CloseConn()

                        ' The binding record is removed last, once no check-in row of this holding
                        ' still carries its bindid.
                        strSQL = "delete lib_srlbinding where bindid =:bindid and holdingid=:holdingid"
                        Db.OpenConn()
                        Comm = New OracleCommand(strSQL, Db.Conn)
                        Comm.Parameters.Add(New OracleParameter("bindid", bid))
                        Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
                        Comm.ExecuteNonQuery()
                        Db.CloseConn()

                        'bind,cancel bind, delete checkin//up
                        Fc.UpTag(Hold, CInt(Pass(0)("tagline").ToString))
                        NewLoad()
                        txtNote.Clear()
                        ' When the host form's name is FrmMainCheckin, the T1 container's controls
                        ' are replaced with a new UscMARCHoldEditor loaded for Bibid and Hold in
                        ' CheckinSrl mode.
                        If Me.ParentForm.Name = "FrmMainCheckin" Then
                            CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Clear()

                            Dim Ed As New UscMARCHoldEditor()
                            Ed.getForm(Bibid, Hold, BelsaVik.SerialMode.CheckinSrl)
                            Ed.Dock = DockStyle.Fill
                            CType(Me.ParentForm, FrmMainCheckin).T1.Controls.Add(Ed)
                        End If
                    Case Else
                        If LocalSettings.Default.SysCulture.ToLower = "en" Then
                            MessageBox.Show("Can select 1 issue for cancel to binding.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show("สามารถเลือกรายการที่ต้องการยกเลิกส่งเย็บเล่มได้ครั้งละ 1 รายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                End Select
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The handler body is empty, so the txtNote.Clear call in CancelBind triggers no further work
    ''' here.
    ''' </summary>
    Private Sub txtNote_TextChanged(sender As Object, e As EventArgs) Handles txtNote.TextChanged

    End Sub

End Class
