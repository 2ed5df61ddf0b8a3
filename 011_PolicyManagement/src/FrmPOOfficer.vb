' Manages officer groups and officers and lists officers who are currently logged in, each in its
' own grid. The constructor fills all three grids, and the toolbar and grid events refresh them
' after each change. Each load method stores its query result in a form-level DataTable. The
' search boxes then filter that cached table instead of querying again. Deletes never remove rows:
' a status column is set to '0' inside a transaction, and an officer delete also writes a history
' row in the same transaction. Errors appear as message boxes with a code built from "01", formID,
' an operation number and a step.
Imports BelsaVik.Database
Imports BelsaVik.Members
Public Class FrmPOOfficer
#Region "Class Member Declarations"
    Private Const formID As Integer = 48
    Dim DbExecute As DbExecute
    ''' <summary>
    ''' Shared SQL text that IsOfficerGroupInused, deleteOfficerGroup and DeleteOfficer each
    ''' overwrite before use, so its value only means something right after it is assigned.
    ''' </summary>
    Dim strSQL As String = ""
    '-------------- data รายละเอียด ----------------------
    Dim dtofficerGroup, dtofficer, dtlock, dtofficerstatus As DataTable
    ''' <summary>
    ''' dtclientstatus is filled by load_combo.
    ''' </summary>
    Dim dtclient, dtclientstatus As DataTable
    ''' <summary>
    ''' The checkbox header cells can only be replaced after InitializeComponent has created the
    ''' columns. The grids are loaded here, so the form opens already filled.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'dgvOfficerGroup
        colGCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
        'dgvOfficer
        colOCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader

        load_OfficerGroup()
        load_Officer()
        Load_Onlineofficer()
        Me.load_combo()
    End Sub

#End Region

#Region "Class Event Procedures"
    ''' <summary>
    ''' Shared by all three grids. It writes the 1-based row number into cell 1 only when the shown
    ''' text differs, so repeated paints do not keep setting the value. Rows are added with "" in
    ''' that cell, so the number first appears at paint time: row index 4 shows 5. After a search
    ''' the numbers follow the filtered order.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvOfficerGroup.RowPrePaint, dgvOfficer.RowPrePaint, dgvOnline.RowPrePaint
        Dim grid As DataGridView = DirectCast(sender, DataGridView)
        If CStr(grid.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then grid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
    ''' <summary>
    ''' Refreshes the officer and group grids but not the online grid. load_Officer is called with
    ''' no group, so any group filter picked by clicking a group row is dropped.
    ''' </summary>
    Private Sub tsbreload_Click(sender As System.Object, e As System.EventArgs) Handles tsbreload.Click
        load_Officer()
        load_OfficerGroup()
    End Sub

#Region "Group Officer"
    '======  tab offier group ========
    '---------------เพิ่มกลุ่มuser---------------------------

    Private Sub tsbAddOffierGroup_Click(sender As System.Object, e As System.EventArgs) Handles tsbAddOffierGroup.Click
        ' OK reloads the group grid, Retry shows a message, and any other result leaves the grid
        ' unchanged.
        Dim _f As New FrmOfficerGroup(PolicyManagement.OpenMode.New_Record, "")
        Select Case _f.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                load_OfficerGroup()
            Case Windows.Forms.DialogResult.Retry
                MsgBox(getMessage("ลองอีกครั้ง"))
        End Select
    End Sub

    ''' <summary>
    ''' Header row or header column clicks (index -1) are ignored. On a CellClick the current row is
    ''' the clicked row, so CurrentRow gives the clicked group's id.
    ''' </summary>
    Private Sub dgvOffierGroup_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfficerGroup.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Dim ogroupid As String = ""
        ogroupid = dgvOfficerGroup.CurrentRow.Cells("ColGOffGrpID").Value.ToString()
        ' Columns are matched by name. The edit and delete image columns open a dialog or delete;
        ' a click in any other column shows only that group's officers in the officer grid.
        Select Case dgvOfficerGroup.Columns(e.ColumnIndex).Name
            Case dgvOfficerGroup.Columns("ColGEdit").Name
                Dim _f As New FrmOfficerGroup(PolicyManagement.OpenMode.Edit_Record, ogroupid)
                If _f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    load_OfficerGroup()
                End If

            Case dgvOfficerGroup.Columns("ColGDel").Name
                Dim _ask As String = ""
                _ask = getMessage("ท่านต้องการลบข้อมูลกลุ่มผู้ใช้ {0} ใช่หรือไม่", dgvOfficerGroup.CurrentRow.Cells("colGGrpName").Value.ToString())
                If MessageBox.Show(_ask, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' IsOfficerGroupInused returns True only when the group still has an officer
                    ' with officerstatus 1, so only such groups are blocked.
                    If Not IsOfficerGroupInused(ogroupid) Then
                        deleteOfficerGroup(ogroupid)
                    Else
                        MessageBox.Show(getMessage("ไม่สามารถลบข้อมูลกลุ่มผู้ใช้ {0} เนื่องจากมีการใช้งานอยู่ ", Officer.getofficergroupname(ogroupid)))
                    End If
                    ' The grid is reloaded whether the group was deleted or blocked.
                    load_OfficerGroup()
                End If

            Case Else
                load_Officer(ogroupid)
        End Select

    End Sub

    Private Sub dgvOffierGroup_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfficerGroup.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Dim ogroupid As String = ""
        ' Reads the id by e.RowIndex rather than CurrentRow and opens the group dialog read-only
        ' in view mode.
        ogroupid = dgvOfficerGroup("ColGOFFGRPID", e.RowIndex).Value.ToString()

        Dim _f As New FrmOfficerGroup(PolicyManagement.OpenMode.View_Record, ogroupid)
        Select Case _f.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                load_OfficerGroup()
            Case Windows.Forms.DialogResult.Retry
                MsgBox(getMessage("ลองอีกครั้ง"))
        End Select
    End Sub

    ''' <summary>
    ''' Filtering runs only when Enter is pressed. The grid is cleared first, so a search with no
    ''' matches leaves it empty.
    ''' </summary>
    Private Sub txtsearchOfficerGroup_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtsearchOfficerGroup.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dgvOfficerGroup.Rows.Clear()
            Dim drs As DataRow()
            If Trim(txtsearchOfficerGroup.Text) <> "" Then
                dtofficerGroup.CaseSensitive = False
                ' Searches the cached dtofficerGroup from the last load, not the database.
                ' Doubling single quotes keeps a quote in the text from ending the Select
                ' expression, and [, ], * and % are bracketed to match as typed, e.g. "50%"
                ' becomes "50[%]". With CaseSensitive off, LIKE matches regardless of case.
                drs = dtofficerGroup.Select("OFFGRPNAME like ('%" & escapeLike(txtsearchOfficerGroup.Text) & "%')")
                If drs.Length > 0 Then
                    For Each rd As DataRow In drs
                        ' The count column gets "" here, unlike load_OfficerGroup, which fills it
                        ' from the "count" field. Member counts disappear after any search until
                        ' the next reload.
                        Me.dgvOfficerGroup.Rows.Add(False, "", rd.Item("OFFGRPNAME").ToString(), "", rd.Item("OFFGRPDESCRIPT"), My.Resources.GridEdit, My.Resources.GridDelete, rd.Item("OFFGRPID"))
                    Next
                End If
            Else
                ' A blank search rebuilds the grid from the whole cached table, again without
                ' counts.
                If dtofficerGroup.Rows.Count > 0 Then
                    For Each dr As DataRow In dtofficerGroup.Rows
                        Me.dgvOfficerGroup.Rows.Add(False, "", dr.Item("OFFGRPNAME").ToString(), "", dr.Item("OFFGRPDESCRIPT"), My.Resources.GridEdit, My.Resources.GridDelete, dr.Item("OFFGRPID"))
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub tsbDeleteOffierGroup_Click(sender As System.Object, e As System.EventArgs) Handles tsbDeleteOffierGroup.Click
        Dim arr As New List(Of String)
        ' EndEdit commits a checkbox that is still being edited, so a box ticked just before
        ' pressing delete is counted.
        dgvOfficerGroup.EndEdit()

        For Each r As DataGridViewRow In dgvOfficerGroup.Rows
            If CBool(r.Cells("colGCheck").Value) Then
                arr.Add(r.Cells("ColGOFFGRPID").Value.ToString)
            End If
        Next

        If arr.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim _ask As String = ""
            _ask &= getMessage("ท่านต้องการลบข้อมูลกลุ่มผู้ใช้จำนวน {0} รายการ ใช่หรือไม่", arr.Count)

            If System.Windows.Forms.MessageBox.Show(_ask, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                For Each s As String In arr
                    ' Each checked group is tested on its own: groups in use are skipped with a
                    ' message, the rest are deleted. The grid is reloaded once after the loop.
                    If Not IsOfficerGroupInused(s) Then
                        deleteOfficerGroup(s)
                    Else
                        MessageBox.Show(getMessage("ไม่สามารถลบข้อมูลกลุ่มผู้ใช้ {0} เนื่องจากมีการใช้งานอยู่ ", Officer.getofficergroupname(s)))
                    End If
                Next
                load_OfficerGroup()
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The group grid is reloaded too, because adding an officer can change the group member
    ''' counts.
    ''' </summary>
    Private Sub tsbAddOfficer_Click(sender As System.Object, e As System.EventArgs) Handles tsbAddOfficer.Click
        Dim _f As New FrmOfficer("")
        _f.Text = getMessage("เพิ่มผู้ใช้งานระบบ")

        Select Case _f.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                load_OfficerGroup()
                load_Officer()
            Case Windows.Forms.DialogResult.Retry
                MsgBox(getMessage("ลองอีกครั้ง"))
        End Select
    End Sub

#Region "Officer"
    ''' <summary>
    ''' Only the edit and delete image columns act here. Clicks on other officer columns do nothing,
    ''' unlike the group grid.
    ''' </summary>
    Private Sub dgvOfficer_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfficer.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Dim opofficerid As String = ""
        opofficerid = dgvOfficer.CurrentRow.Cells("ColOOfficerid").Value.ToString()
        Select Case dgvOfficer.Columns(e.ColumnIndex).Name
            Case dgvOfficer.Columns("ColOEdit").Name
                Dim _f As New FrmOfficer(opofficerid)
                If _f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    load_Officer()
                End If
            Case dgvOfficer.Columns("ColODel").Name
                Dim _ask As String = ""
                _ask = getMessage("ท่านต้องการลบข้อมูลเจ้าหน้าที่ ""{0}"" ใช่หรือไม่", dgvOfficer.CurrentRow.Cells("colOname").Value.ToString())
                If MessageBox.Show(_ask, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Both grids are reloaded only when the delete succeeds. On failure
                    ' DeleteOfficer has already shown its own error.
                    If DeleteOfficer(opofficerid) Then
                        load_Officer()
                        load_OfficerGroup()
                    End If
                End If
        End Select

    End Sub

    Private Sub dgvOfficer_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfficer.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Dim opofficerid As String = ""
        opofficerid = dgvOfficer("ColOOFFICERID", e.RowIndex).Value.ToString()
        ' Double-click opens the same officer dialog as the edit column, keyed by the row under
        ' the cursor.
        Dim _f As New FrmOfficer(opofficerid)
        Select Case _f.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                load_Officer()
            Case Windows.Forms.DialogResult.Retry
                MsgBox(getMessage("ลองอีกครั้ง"))
        End Select
    End Sub

    Private Sub tsbDeleteOfficer_Click(sender As System.Object, e As System.EventArgs) Handles tsbDeleteOfficer.Click
        Dim arr As New List(Of String)
        dgvOfficer.EndEdit()

        For Each r As DataGridViewRow In dgvOfficer.Rows
            If CBool(r.Cells("colOCheck").Value) Then
                arr.Add(r.Cells("ColOOFFICERID").Value.ToString)
            End If
        Next

        If arr.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim _ask As String = ""
            _ask &= getMessage("ท่านต้องการลบข้อมูลเจ้าหน้าที่ {0} รายการ ใช่หรือไม่", arr.Count)

            If System.Windows.Forms.MessageBox.Show(_ask, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                For Each s As String In arr
                    ' On failure the user sees DeleteOfficer's coded error and then this general
                    ' message. The loop still continues with the remaining ids.
                    If DeleteOfficer(s) Then
                    Else
                        MessageBox.Show(getMessage("ไม่สามารถลบข้อมูลเจ้าหน้าที่ได้ "))
                    End If
                Next
                load_Officer()
                load_OfficerGroup()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same cached-table search as the group box, applied to USERNAME. st and lo are reset for
    ''' every row before that row is added.
    ''' </summary>
    Private Sub txtsearchUsername_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtsearchUsername.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dgvOfficer.Rows.Clear()
            Dim drs As DataRow()
            Dim st As String = ""
            Dim lo As String = ""
            If Trim(txtsearchUsername.Text) <> "" Then
                dtofficer.CaseSensitive = False
                drs = dtofficer.Select("USERNAME like ('%" & escapeLike(txtsearchUsername.Text) & "%')")
                If drs.Length > 0 Then

                    For Each rd As DataRow In drs
                        ' Only the text "1" counts as active or locked. Any other value, including
                        ' a null that ToString turns into "", shows the inactive or unlocked text.
                        If rd.Item("officerstatus").ToString = "1" Then
                            st = getMessage("ใช้งาน")
                        Else
                            st = getMessage("ปิดการใช้งาน")
                        End If
                        If rd.Item("lockflag").ToString = "1" Then
                            lo = getMessage("ระงับสิทธิ์")
                        Else
                            lo = getMessage("ไม่ระงับ")
                        End If
                        Me.dgvOfficer.Rows.Add(False, "", rd.Item("name").ToString(), rd.Item("username").ToString(), rd.Item("offgrpname"), rd.Item("OFFGRPDESCRIPT"), lo, st, My.Resources.GridEdit, My.Resources.GridDelete, rd.Item("officerid"))
                    Next
                End If
            Else
                ' A blank search rebuilds the grid from every row of the cached officer table.
                If dtofficer.Rows.Count > 0 Then
                    For Each dr As DataRow In dtofficer.Rows
                        If dr.Item("officerstatus").ToString = "1" Then
                            st = getMessage("ใช้งาน")
                        Else
                            st = getMessage("ปิดการใช้งาน")
                        End If
                        If dr.Item("lockflag").ToString = "1" Then
                            lo = getMessage("ระงับสิทธิ์")
                        Else
                            lo = getMessage("ไม่ระงับ")
                        End If
                        Me.dgvOfficer.Rows.Add(False, "", dr.Item("name").ToString(), dr.Item("username").ToString(), dr.Item("offgrpname"), dr.Item("OFFGRPDESCRIPT"), lo, st, My.Resources.GridEdit, My.Resources.GridDelete, dr.Item("officerid"))
                    Next
                End If
            End If
        End If
    End Sub
#End Region

#Region "User Online"
    '======User online ========
    Private Sub tsbRefreshUserOnline_Click(sender As System.Object, e As System.EventArgs) Handles tsbRefreshUserOnline.Click
        ' The online grid is refreshed only here and in the constructor; the other reload actions
        ' leave it as it was.
        Load_Onlineofficer()
    End Sub

#End Region
#End Region

#Region "Class Methods"
    ''' <summary>
    ''' Replaces the cached group table and rebuilds the grid from it. dtgroup is the same object as
    ''' dtofficerGroup, not a copy. The values are added in this order: check, number placeholder,
    ''' name, count, description, edit image, delete image, id. The designer's column order must
    ''' match.
    ''' </summary>
    Private Sub load_OfficerGroup()
        Dim dtgroup As New DataTable
        Try
            dtofficerGroup = Officer.getOfficergroupwithcount("")
            dtgroup = dtofficerGroup
            If dtgroup.Rows.Count = 0 Then
                If dgvOfficerGroup.RowCount > 0 Then dgvOfficerGroup.Rows.Clear()
            ElseIf dtgroup.Rows.Count > 0 Then
                If dgvOfficerGroup.RowCount > 0 Then dgvOfficerGroup.Rows.Clear()
                For Each dr As DataRow In dtgroup.Rows
                    dgvOfficerGroup.Rows.Add(False, "", dr("OFFGRPNAME").ToString(), dr("count").ToString(), dr("OFFGRPDESCRIPT"), My.Resources.GridEdit, My.Resources.GridDelete, dr("OFFGRPID"))
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when at least one active officer (officerstatus 1) belongs to the group. It
    ''' returns False when there are none, and also after a database error or exception, which is
    ''' shown first.
    ''' </summary>
    Private Function IsOfficerGroupInused(ByVal OffierGroup As String) As Boolean
        Dim dt As DataTable
        Dim bol As Boolean = False
        Try
            strSQL = "select * from lib_ptofficer where offgrpid = :offgrpid and officerstatus = 1"

            Dim db As New DbExecute
            ' The group id is bound as a Varchar2 parameter of size 100 rather than concatenated
            ' into the SQL.
            dt = db.GetRows(strSQL, New SQLParam(":offgrpid", OffierGroup, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Exit Try jumps past the row check, so bol keeps its initial False.
                Exit Try
            End If
            If dt.Rows.Count = 0 Then
            ElseIf dt.Rows.Count > 0 Then
                bol = True
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return bol
    End Function
    ''' <summary>
    ''' Soft delete: it sets offgrpstatus to '0' inside a transaction on a fresh connection. It
    ''' returns False when the connection cannot open or the update throws. The callers do not read
    ''' the result.
    ''' </summary>
    Private Function deleteOfficerGroup(ByVal OffierGroup As String) As Boolean
        Dim bol As Boolean = True

        Dim db As New DbExecute
        If db.OpenConn Then
            Dim oraCmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
            Dim oraTran As Oracle.ManagedDataAccess.Client.OracleTransaction
            ' The command is attached to the transaction started on the same connection, so the
            ' update only persists on Commit.
            oraTran = db.Conn.BeginTransaction
            oraCmd.Transaction = oraTran
            Try
                strSQL = "update lib_ptofficergroup set offgrpstatus = '0'"
                strSQL &= " where offgrpid = :offgrpid"

                oraCmd.Parameters.Clear()
                oraCmd.Parameters.Add(":offgrpid", OffierGroup)
                oraCmd.CommandText = strSQL
                oraCmd.ExecuteNonQuery()

                oraTran.Commit()

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                bol = False
                ' Rollback runs in the Catch, before Finally closes the connection.
                oraTran.Rollback()
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bol = False
            Return bol
        End If

        Return bol
    End Function
#Region "method Officer"
    ''' <summary>
    ''' With a group id, the grid lists that group's officers. The result also replaces the cached
    ''' table that the username search reads. Status and lock flags are turned into display text per
    ''' row, as in the search handler.
    ''' </summary>
    Private Sub load_Officer(Optional ByVal officergroup As String = "")
        Dim dtofficer1 As New DataTable
        Try
            dtofficer = Officer.OfficerInGroup(officergroup)
            dtofficer1 = dtofficer
            If dtofficer1.Rows.Count = 0 Then
                If dgvOfficer.Rows.Count > 0 Then dgvOfficer.Rows.Clear()
            ElseIf dtofficer1.Rows.Count > 0 Then
                Dim su As String = ""
                Dim lo As String = ""
                If dgvOfficer.Rows.Count > 0 Then dgvOfficer.Rows.Clear()
                For Each dr As DataRow In dtofficer1.Rows
                    If dr.Item("officerstatus").ToString = "1" Then
                        su = getMessage("ใช้งาน")
                    Else
                        su = getMessage("ปิดการใช้งาน")
                    End If
                    If dr.Item("lockflag").ToString = "1" Then
                        lo = getMessage("ระงับสิทธิ์")
                    Else
                        lo = getMessage("ไม่ระงับ")
                    End If
                    Me.dgvOfficer.Rows.Add(False, "", dr.Item("name").ToString(), dr.Item("username").ToString(), dr.Item("offgrpname"), dr.Item("OFFGRPDESCRIPT"), lo, su, My.Resources.GridEdit, My.Resources.GridDelete, dr.Item("officerid"))
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Soft-deletes an officer and logs it. The server time is read first in the form "yyyyMMdd
    ''' hh24miss" and split on the space, so s(0) is the date part and s(1) the time part stored in
    ''' the history row.
    ''' </summary>
    Private Function DeleteOfficer(ByVal officerid As String) As Boolean
        Dim bol As Boolean = True
        Dim datetimenow As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True)
        Dim s() As String = datetimenow.Split(CChar(" "))
        Dim db As New DbExecute
        If db.OpenConn Then
            Dim oraCmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
            Dim oraTran As Oracle.ManagedDataAccess.Client.OracleTransaction
            oraTran = db.Conn.BeginTransaction
            oraCmd.Transaction = oraTran
            Try
                ' The status update and the history insert share one transaction, so either both
                ' are committed or both are rolled back.
                strSQL = "update lib_ptofficer set officerstatus = '0'"
                strSQL &= " where officerid = :officerid"

                oraCmd.Parameters.Clear()
                oraCmd.Parameters.Add(":officerid", officerid)
                oraCmd.CommandText = strSQL
                oraCmd.ExecuteNonQuery()

                'เพิ่มตาราง
                strSQL = "insert into lib_ptofficerhistory( editedofficerid, actionid, actdate, acttime, officerid)"
                strSQL &= " values( :editedofficerid, :actionid, :actdate, :acttime, :officerid)"

                oraCmd.Parameters.Clear()
                oraCmd.Parameters.Add(":editedofficerid", officerid)
                oraCmd.Parameters.Add(":actionid", "1") '1-delete
                oraCmd.Parameters.Add(":actdate", s(0))
                oraCmd.Parameters.Add(":acttime", s(1))
                ' The history row stores the deleted officer in editedofficerid and the logged-in
                ' user in officerid.
                oraCmd.Parameters.Add(":officerid", BelsaVik.Member.Users.UserID)
                oraCmd.CommandText = strSQL
                oraCmd.ExecuteNonQuery()

                oraTran.Commit()

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                bol = False
                oraTran.Rollback()
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bol = False
            Return bol
        End If

        Return bol
    End Function
#End Region

#Region "method User online"
    ''' <summary>
    ''' Lists sessions whose logoffdate is null, newest login first. The sessions are joined to the
    ''' client, officer and member tables. The group is left-joined, so officers without a group
    ''' still appear with a blank group name.
    ''' </summary>
    Sub Load_Onlineofficer()
        Dim oper As Integer = 6
        Dim str As String
        Dim dt As New DataTable
        Dim db As DbExecute
        Try
            str = " select s.prefixid ,s.offgrpid, s.officerid"
            ' Under the "en" culture the English-name column is aliased to officername. The row
            ' loop reads a single column name either way, and nvl falls back to the Thai name
            ' parts when an English part is null.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                str &= "  ,s.officernameeng as officername "
            Else
                str &= "  ,s.officername "
            End If
            str &= " ,s.username ,s.ipaddress, s.logindate, s.logintime, g.offgrpname, s.computername ,s.locationid"
            str &= " from "
            str &= "   (select m.prefixid ,    f.offgrpid,"
            str &= "    m.fnamethai    || ' '  || m.lnamethai as officername,"
            str &= "    nvl(m.fnameeng,m.fnamethai) || ' ' || nvl(m.lnameeng,m.lnamethai) as officernameeng,"
            str &= "    f.officerid, f.username, u.ipaddress,"
            str &= "    u.logindate, u.logintime, c.computername,c.locationid "
            str &= "   from lib_useronline u,"
            str &= "    lib_client c, "
            str &= "     lib_ptofficer f,"
            str &= "     lib_ptmember m"
            str &= "   where u.officerid = f.officerid"
            str &= "   and  u.clientid = c.clientid "
            str &= "   And f.memberid    = m.memberid"
            str &= "   And u.logoffdate Is null "
            str &= "  ) s"
            str &= " left join lib_ptofficergroup g"
            str &= " On s.offgrpid = g.offgrpid "
            str &= " order by logindate desc, logintime desc "

            db = New DbExecute
            dt = db.GetRows(str)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, oper, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Try
            End If
            If dt.Rows.Count = 0 Then
                dgvOnline.Rows.Clear()
            ElseIf dt.Rows.Count > 0 Then
                dgvOnline.Rows.Clear()

                For Each dr As DataRow In dt.Rows
                    dgvOnline.Rows.Add(False, "", dr("officername").ToString(), dr("username").ToString(), dr("offgrpname").ToString(), dr("computername").ToString(), dr("ipaddress").ToString(), CDate(BelsaVik.Dates.DateTime.to_ShortDate(dr("logindate").ToString())).ToString("dd MMM yyyy") & " " & BelsaVik.Dates.DateTime.to_LongTime(dr("logintime").ToString()), My.Resources.GridEdit, My.Resources.GridDelete, dr("officerid"))
                Next

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, oper, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
#End Region
    ''' <summary>
    ''' Builds a three-row table whose value and display columns both hold the same localized text.
    ''' </summary>
    Sub load_combo()
        dtclientstatus = New DataTable
        dtclientstatus.Columns.Add("val")
        dtclientstatus.Columns.Add("disp")
        dtclientstatus.Rows.Add(getMessage("ทั้งหมด"), getMessage("ทั้งหมด"))
        dtclientstatus.Rows.Add(getMessage("ใช้งาน"), getMessage("ใช้งาน"))
        dtclientstatus.Rows.Add(getMessage("ไม่ใช้งาน"), getMessage("ไม่ใช้งาน"))
    End Sub


    Private Sub tsbPrintOffierGroup_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrintOffierGroup.Click
        ' The document form is opened non-modally. The wait cursor is reset right after Show, so
        ' it only covers creating and showing that form.
        Me.Cursor = Cursors.WaitCursor
        Dim _f As New FrmPOAdmDoc(12)
        _f.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbPrintOfficer_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrintOfficer.Click
        Me.Cursor = Cursors.WaitCursor
        Dim _f As New FrmPOAdmDoc(11)
        _f.Show()
        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class
