' Manages two linked grids: lists (dgvCrl) of the type chosen in tscType, and review files
' (dgvRvf) of the list currently selected. Choosing a type reloads the lists through
' getCreateList, which then loads the first list's review files through getReviewFile; after that,
' moving the list selection reloads the review grid. Edit and new actions open FrmCreateList
' modally and then reload the affected grid. Deletes are logical, run in one transaction each, and
' are followed by a reload. Both grids can be filtered by name, and the match-case choice for each
' search is kept in the user's saved settings.
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmList : Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 1

    ''' <summary>
    ''' Scratch text for the SQL statement currently being built; each query method overwrites it
    ''' before use.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Path obtained once in the constructor and passed to the review-file backup before any
    ''' delete.
    ''' </summary>
    Private picPath As String
    ''' <summary>
    ''' Built in code, not in the designer. Read by tsbRvfSearch_Click and persisted by
    ''' CheckBox_CheckStateChanged.
    ''' </summary>
    Private cbRvfMatchcase As CheckBox
    Private cbCrlMatchcase As CheckBox

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        picPath = GlobalFunction.setUrlPath
        ' Binds the type combo during construction, before any Load-time handling runs.
        getCrlType()

        ' The stored value is the string from Boolean.ToString ("True" or "False"), or "false"
        ' when nothing is saved yet. The assignment converts it implicitly to Boolean.
        Dim sCase As Boolean = GetSetting("belsavik3_0", "setting", "crlsearchcase", "false")
        cbCrlMatchcase = New CheckBox
        With cbCrlMatchcase
            .Text = "Match Case"
            .AutoSize = True
            .Checked = sCase
            AddHandler .CheckedChanged, AddressOf CheckBox_CheckStateChanged
        End With
        ' A CheckBox cannot sit on a ToolStrip directly, so it is wrapped in a host item. AutoSize
        ' is off and margins are zeroed so the host keeps to the checkbox's own size.
        Dim TSCrlMatchcase As New ToolStripControlHost(cbCrlMatchcase)
        With TSCrlMatchcase
            .AutoSize = False
            .Margin = Padding.Empty
            .Padding = Padding.Empty
        End With
        ' Index 5 places the checkbox among the designer items of ToolStrip1, which must already
        ' hold at least five items; otherwise Insert throws.
        ToolStrip1.Items.Insert(5, TSCrlMatchcase)

        Dim sCase2 As Boolean = GetSetting("belsavik3_0", "setting", "crlrvfsearchcase", "false")
        cbRvfMatchcase = New CheckBox
        With cbRvfMatchcase
            .Text = "Match Case"
            .AutoSize = True
            .Checked = sCase2
            AddHandler .CheckedChanged, AddressOf CheckBox_CheckStateChanged
        End With
        Dim TSRvfMatchcase As New ToolStripControlHost(cbRvfMatchcase)
        With TSRvfMatchcase
            .AutoSize = False
            .Margin = Padding.Empty
            .Padding = Padding.Empty
        End With
        ' Same as above for the review-file toolbar, at index 4.
        ToolStrip2.Items.Insert(4, TSRvfMatchcase)
    End Sub

    Private Sub FrmList_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each New button needs either the admin permission or its area-specific one. Edit and
        ' delete stay clickable in the grids, so dgvCrl_CellClick and dgvRvf_CellClick repeat
        ' these checks.
        If BelsaVik.Member.UserPrivilege.Permission("CRLADMIN") = False AndAlso
            BelsaVik.Member.UserPrivilege.Permission("CRLREVIEWFILEPRIV") = False Then
            tsbRvfNew.Enabled = False
        End If
        If BelsaVik.Member.UserPrivilege.Permission("CRLADMIN") = False AndAlso
            BelsaVik.Member.UserPrivilege.Permission("CRLCREATLISTPRIV") = False Then
            tsbCrlNew.Enabled = False
        End If
    End Sub

    Private Sub getCrlType()
        ' Only types whose status is "1" are offered. They are sorted on the lowercased name so
        ' ordering ignores case.
        strSQL = "select typeid, typename from lib_crltype where typestatus=:TypeStatus order by lower(typename)"
        Dim dbExec As New BelsaVik.Database.DbExecute
        Dim tblCrlType As DataTable = dbExec.GetRows(strSQL,
                                                   New BelsaVik.Database.SQLParam(":TypeStatus", "1", OracleDbType.Varchar2, 100))
        ' GetRows returns Nothing on failure. A message is shown only when GetError has text;
        ' otherwise the combo is simply left unbound.
        If tblCrlType Is Nothing Then
            Dim err As String = dbExec.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbCrLf & err, "",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            With tscType
                ' Display and value members are set before DataSource, so SelectedValue gives
                ' typeid as soon as the binding takes effect.
                .ComboBox.DisplayMember = "typename"
                .ComboBox.ValueMember = "typeid"
                .ComboBox.DataSource = tblCrlType
            End With
        End If
    End Sub

    Private Sub getCreateList(ByVal typeid As String)
        ' The grid is filled row by row rather than bound, so old rows must be cleared first.
        dgvCrl.Rows.Clear()

        ' The subquery counts review files per list whose status is "1" or null. nvl turns a
        ' missing count into 0, so a list with no files shows 0 and can be removed in
        ' dgvCrl_CellClick. The officer column joins first and last name with a space.
        strSQL = " select a.CRLID,  CRLNAME,a.CRLDESCRIPTION,  fm.fnamethai || ' ' || fm.LNAMETHAI officer, nvl( b.total,0) total from LIB_CRL a"
        strSQL &= " left join (select CRLID, COUNT(RVFID) total from LIB_CRLREVIEWFILE "
        strSQL &= " where RVFSTATUS =:RvfStatus or RVFSTATUS  is null group by CRLID) b on a.CRLID     =B.CRLID"

        strSQL &= " left join LIB_PTOFFICER f on a.OFFICERID = f.OFFICERID"
        strSQL &= " left join LIB_PTMEMBER fm on f.memberid = fm.memberid"

        strSQL &= " where a.CRLSTATUS=:CrlStatus "
        ' A list is shown when it is public (privacy "1") or belongs to the logged-in user.
        strSQL &= " and (a.CRLPRIVACY=:Privacy or a.OFFICERID =:OfficerID)"
        strSQL &= " and a.TYPEID     =:TypeID"
        strSQL &= " ORDER BY lower(crlname)"

        Dim param() As BelsaVik.Database.SQLParam = New BelsaVik.Database.SQLParam() _
                            {New BelsaVik.Database.SQLParam(":RvfStatus", "1", OracleDbType.Varchar2, 100),
                            New BelsaVik.Database.SQLParam(":CrlStatus", "1", OracleDbType.Varchar2, 100),
                            New BelsaVik.Database.SQLParam(":Privacy", "1", OracleDbType.Varchar2, 100),
                            New BelsaVik.Database.SQLParam(":OfficerID)", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100),
                            New BelsaVik.Database.SQLParam(":TypeID", typeid, OracleDbType.Varchar2, 100)
                            }
        Dim dbExec As New BelsaVik.Database.DbExecute
        Dim tblCrList As DataTable = dbExec.GetRows(strSQL, param)
        If tblCrList Is Nothing Then
            Dim err As String = dbExec.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "1") & vbCrLf & err, "",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' Values are stored as strings, including ColCrlTotal, which dgvCrl_CellClick converts
        ' back with CInt.
        For Each rdata As DataRow In tblCrList.Rows
            dgvCrl.Rows.Add(1)
            With dgvCrl.Rows(dgvCrl.Rows.Count - 1)
                .Cells("ColCrlName").Value = rdata("crlname").ToString
                .Cells("ColCrlDesc").Value = rdata("CRLDESCRIPTION").ToString
                .Cells("ColCrlOfficer").Value = rdata("officer").ToString
                .Cells("ColCrlTotal").Value = rdata("total").ToString
                .Cells("ColCrlID").Value = rdata("crlid").ToString
            End With
        Next
        ' Preloads the review files of the first row. The caller tscType_SelectedIndexChanged
        ' detaches SelectionChanged during the load, so this is what fills dgvRvf after a type
        ' change.
        If tblCrList.Rows.Count > 0 Then getReviewFile(tblCrList.Rows(0)("crlid").ToString)
    End Sub

    Private Sub getReviewFile(ByVal listID As String)
        dgvRvf.Rows.Clear()
        ' Returns each review file with its history rows. The CRLACTIONID = 4 condition in the
        ' WHERE clause keeps only files that have such a history row, and a file with several such
        ' rows appears once per row.
        strSQL = "select LIB_CRLREVIEWFILE.RVFID, LIB_CRLREVIEWFILE.RVFNAME, LIB_CRLREVIEWFILE.RVFSUMRECORD ,"
        strSQL &= " LIB_CRLRVFHISTORY.RVFHISDATE,LIB_CRLRVFHISTORY.RVFHISTIME"
        strSQL &= " from lib_crlreviewfile left join LIB_CRLRVFHISTORY on LIB_CRLREVIEWFILE.RVFID = LIB_CRLRVFHISTORY.RVFID "
        ' Uses the same visibility rule as the lists: status "1", and either public or owned by
        ' the current user.
        strSQL &= "where rvfstatus=:Status and (rvfprivacy=:Privacy or LIB_CRLREVIEWFILE.officerid=:OfficerID) and LIB_CRLREVIEWFILE.crlid=:CrlID "
        strSQL &= " and LIB_CRLRVFHISTORY.CRLACTIONID = 4 "
        strSQL &= "order by lower(rvfname)"

        Dim param() As BelsaVik.Database.SQLParam = New BelsaVik.Database.SQLParam() _
                            {New BelsaVik.Database.SQLParam(":Status", "1", OracleDbType.Varchar2, 100),
                            New BelsaVik.Database.SQLParam(":Privacy", "1", OracleDbType.Varchar2, 100),
                            New BelsaVik.Database.SQLParam(":OfficerID", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100),
                            New BelsaVik.Database.SQLParam(":CrlID", listID, OracleDbType.Varchar2, 100)
                            }
        Dim dbExec As New BelsaVik.Database.DbExecute
        Dim tblCrList As DataTable = dbExec.GetRows(strSQL, param)
        If tblCrList Is Nothing Then
            Dim err As String = dbExec.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 3, "1") & vbCrLf & err, "",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        For Each rdata As DataRow In tblCrList.Rows
            dgvRvf.Rows.Add(1)
            With dgvRvf.Rows(dgvRvf.Rows.Count - 1)
                .Cells("ColRvfName").Value = rdata("rvfname").ToString
                ' Formats the record count with thousands separators, so 12345 shows as "12,345".
                .Cells("ColRvfTotal").Value = CInt(rdata("rvfsumrecord")).ToString("#,##0")
                ' The stored date and time strings are normalised by the shared date helpers. The
                ' date is then reparsed with CDate to apply the "dd MMM yyyy" pattern, and the
                ' time is appended after a space.
                .Cells("ColRvfDate").Value = CDate(BelsaVik.Dates.DateTime.to_ShortDate(rdata("RVFHISDATE").ToString)).ToString("dd MMM yyyy") & " " & BelsaVik.Dates.DateTime.to_LongTime(rdata("RVFHISTIME").ToString)
                .Cells("ColRvfID").Value = rdata("rvfid").ToString
            End With
        Next
    End Sub

    ''' <summary>
    ''' Deletion is logical: the list's status becomes "0", which hides it from getCreateList, and a
    ''' history row records action "2". Both statements share one transaction, so either both
    ''' persist or neither does. Returns True only after a commit, and the wait cursor is reset on
    ''' every return path.
    ''' </summary>
    Private Function deleteCreateList(ByVal crlid As String) As Boolean
        Me.Cursor = Cursors.WaitCursor
        Dim dbExec As New BelsaVik.Database.DbExecute
        If dbExec.OpenConn Then
            'Connect OK
            Dim dbCmd As OracleCommand = dbExec.Conn.CreateCommand()
            Dim dbTrn As OracleTransaction = dbExec.Conn.BeginTransaction()
            dbCmd.Transaction = dbTrn
            Try
                strSQL = "update lib_crl set crlstatus=:Status where crlid=:CrlID "
                dbCmd.CommandText = strSQL
                ' One command object is reused for both statements, so the parameters must be
                ' cleared before each one is rebound.
                dbCmd.Parameters.Clear()
                dbCmd.Parameters.Add(":Status", "0")
                dbCmd.Parameters.Add(":CrlID", crlid)

                dbCmd.ExecuteNonQuery()

                strSQL = "insert into lib_crlhistory(crlid, officerid, crlactionid) "
                strSQL &= "values(:CrlID, :OfficerID, :ActID)"
                dbCmd.CommandText = strSQL
                dbCmd.Parameters.Clear()
                dbCmd.Parameters.Add(":CrlID", crlid)
                dbCmd.Parameters.Add(":OfficerID", BelsaVik.Member.Users.UserID)
                dbCmd.Parameters.Add(":ActID", "2")             'Logical Delete

                dbCmd.ExecuteNonQuery()

                dbTrn.Commit()
                dbExec.CloseConn()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 4, "2") & vbCrLf & ex.Message, "",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Rollback undoes the status update if the history insert failed after it.
                dbTrn.Rollback()
                dbExec.CloseConn()
                Return False
            End Try
        Else
            'Connect Error
            Me.Cursor = Cursors.Default
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 4, "1") & vbCrLf & dbExec.GetError, "",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Me.Cursor = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' A backup of the review file is made first. The database is touched only when
    ''' BackupReviewFile returns exactly "Success"; any other string aborts with code 11.1.5.1.
    ''' </summary>
    Private Function deleteReviewFile(ByVal rvfid As String) As Boolean
        Me.Cursor = Cursors.WaitCursor

        ' Create backup file
        Dim fileOpe As New BelsaVik.FileOperator
        Dim err As String = fileOpe.BackupReviewFile(picPath, rvfid)
        If err = "Success" Then
            Dim dbExec As New BelsaVik.Database.DbExecute
            If dbExec.OpenConn Then
                'Connect OK
                Dim dbCmd As OracleCommand = dbExec.Conn.CreateCommand()
                Dim dbTrn As OracleTransaction = dbExec.Conn.BeginTransaction()
                dbCmd.Transaction = dbTrn
                Try
                    ' The file's record rows are physically removed, while the file row itself is
                    ' only marked status "0". All three statements share one transaction, so a
                    ' failure leaves records, status and history untouched.
                    strSQL = "delete from lib_crlreviewfilerec where rvfid=:RvfID "
                    dbCmd.CommandText = strSQL
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":RvfID", rvfid)

                    dbCmd.ExecuteNonQuery()

                    strSQL = "update lib_crlreviewfile set rvfstatus=:Status where rvfid=:RvfID "
                    dbCmd.CommandText = strSQL
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":Status", "0")
                    dbCmd.Parameters.Add(":RvfID", rvfid)

                    dbCmd.ExecuteNonQuery()

                    strSQL = "insert into lib_crlrvfhistory(rvfid, officerid, crlactionid) "
                    strSQL &= "values(:RvfID, :OfficerID, :ActID)"
                    dbCmd.CommandText = strSQL
                    dbCmd.Parameters.Clear()
                    dbCmd.Parameters.Add(":RvfID", rvfid)
                    dbCmd.Parameters.Add(":OfficerID", BelsaVik.Member.Users.UserID)
                    ' Action "5" is logged for this delete. getReviewFile keys on action 4 and
                    ' status "1", so the status change is what removes the file from the grid.
                    dbCmd.Parameters.Add(":ActID", "5")             'Logical Delete

                    dbCmd.ExecuteNonQuery()

                    dbTrn.Commit()
                    dbExec.CloseConn()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, "3") & vbCrLf & ex.Message, "",
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dbTrn.Rollback()
                    dbExec.CloseConn()
                    Return False
                End Try
            Else
                'Connect Error
                Me.Cursor = Cursors.Default
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, "2") & vbCrLf & dbExec.GetError, "",
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Else
            Me.Cursor = Cursors.Default
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, "1") & vbCrLf & "ไม่สามารถลบได้", "",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Me.Cursor = Cursors.Default
        Return True
    End Function

    Private Sub tscType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscType.SelectedIndexChanged
        ' Guards the moments when the combo has no selected value, for example when it is empty.
        If tscType.ComboBox.SelectedValue Is Nothing Then Exit Sub

        ' Detaching SelectionChanged stops each cleared or added list row from triggering its own
        ' getReviewFile. getCreateList loads the first list's files itself. The handler is
        ' attached again afterwards.
        RemoveHandler dgvCrl.SelectionChanged, AddressOf dgvCrl_SelectionChanged
        dgvRvf.Rows.Clear()
        dgvCrl.Rows.Clear()
        getCreateList(tscType.ComboBox.SelectedValue.ToString)
        AddHandler dgvCrl.SelectionChanged, AddressOf dgvCrl_SelectionChanged
    End Sub

    Private Sub dgvCrl_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCrl.CellClick
        ' A click on a header row or header column reports -1 and is ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Select Case e.ColumnIndex
            Case ColCrlUpd.Index            ' Edit
                If BelsaVik.Member.UserPrivilege.Permission("CRLADMIN") = False AndAlso
                    BelsaVik.Member.UserPrivilege.Permission("CRLCREATLISTPRIV") = False Then
                    MessageBox.Show(getMessage("คุณไม่มีสิทธิจัดการ Create Lists"), "",
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' Passes the current type and the clicked list's ID. After the modal dialog
                ' closes, the whole type view is reloaded whatever the dialog result was.
                Dim frm As New FrmCreateList(FrmCreateList.ListType.CreateList, tscType.ComboBox.SelectedValue,
                                             dgvCrl.Rows(e.RowIndex).Cells("ColCrlID").Value, "")
                frm.ShowDialog()
                tscType_SelectedIndexChanged(Nothing, EventArgs.Empty)
            Case ColCrlDel.Index            ' Remove
                If BelsaVik.Member.UserPrivilege.Permission("CRLADMIN") = False AndAlso
                    BelsaVik.Member.UserPrivilege.Permission("CRLCREATLISTPRIV") = False Then
                    MessageBox.Show(getMessage("คุณไม่มีสิทธิจัดการ Create Lists"), "",
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' A list whose count of active review files is above zero cannot be removed; the
                ' user is warned instead. The count comes from the string written by
                ' getCreateList.
                If CInt(dgvCrl.Rows(e.RowIndex).Cells("ColCrlTotal").Value) > 0 Then
                    MessageBox.Show("ไม่สามารถลบได้ เนื่องจากมี Review file ที่เชื่อมโยงกัน", "",
                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    If MessageBox.Show("ท่านต้องการลบรายการ """ & CStr(dgvCrl.Rows(e.RowIndex).Cells("ColCrlName").Value) & """ ใช่หรือไม่", "",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim ok As Boolean = deleteCreateList(dgvCrl.Rows(e.RowIndex).Cells("ColCrlID").Value)
                        ' Reloads only after a successful delete. On failure, deleteCreateList has
                        ' already shown the error.
                        If ok = True Then tscType_SelectedIndexChanged(Nothing, EventArgs.Empty)
                    End If
                End If
        End Select
    End Sub

    Private Sub dgvCrl_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCrl.CellDoubleClick
        ' A double-click anywhere on a row acts like clicking its edit column, so it gets the same
        ' permission check and dialog.
        dgvCrl_CellClick(Nothing, New DataGridViewCellEventArgs(ColCrlUpd.Index, e.RowIndex))
    End Sub

    Private Sub dgvCrl_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvCrl.RowPrePaint
        ' Writes the 1-based row number, so row 0 shows 1. It writes only when the value differs,
        ' because each write would otherwise schedule another repaint.
        If Not Equals(dgvCrl.Rows(e.RowIndex).Cells("ColCrlNo").Value, e.RowIndex + 1) Then dgvCrl.Rows(e.RowIndex).Cells("ColCrlNo").Value = e.RowIndex + 1
    End Sub

    Private Sub dgvRvf_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRvf.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Select Case e.ColumnIndex
            Case ColRvfUpd.Index            ' Edit
                If BelsaVik.Member.UserPrivilege.Permission("CRLADMIN") = False AndAlso
                    BelsaVik.Member.UserPrivilege.Permission("CRLREVIEWFILEPRIV") = False Then
                    MessageBox.Show(getMessage("คุณไม่มีสิทธิจัดการ Review Files"), "",
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' The owning list comes from dgvCrl's current row. This assumes a list is selected
                ' whenever review files are displayed, which holds because dgvRvf is filled only
                ' from a selected or first list.
                Dim frm As New FrmCreateList(FrmCreateList.ListType.ReviewFile, tscType.ComboBox.SelectedValue,
                                             dgvCrl.CurrentRow.Cells("ColCrlID").Value,
                                             dgvRvf.Rows(e.RowIndex).Cells("ColRvfID").Value)
                frm.ShowDialog()
                ' Reloads the review files of the current list after the dialog closes.
                dgvCrl_SelectionChanged(Nothing, EventArgs.Empty)
            Case ColRvfDel.Index            ' Remove
                If BelsaVik.Member.UserPrivilege.Permission("CRLADMIN") = False AndAlso
                    BelsaVik.Member.UserPrivilege.Permission("CRLREVIEWFILEPRIV") = False Then
                    MessageBox.Show(getMessage("คุณไม่มีสิทธิจัดการ Review Files"), "",
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If MessageBox.Show("ท่านต้องการลบรายการ """ & CStr(dgvRvf.Rows(e.RowIndex).Cells("ColRvfName").Value) & """ ใช่หรือไม่", "",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' After a successful delete the list grid is reloaded, because its review-file
                    ' totals changed. The previously current row is then selected again by index;
                    ' this relies on that row still existing after the reload.
                    Dim ok As Boolean = deleteReviewFile(dgvRvf.Rows(e.RowIndex).Cells("ColRvfID").Value)
                    If ok = True Then
                        Dim idx As Integer = dgvCrl.CurrentRow.Index
                        getCreateList(tscType.ComboBox.SelectedValue.ToString)
                        dgvCrl.ClearSelection()
                        dgvCrl.Rows(idx).Selected = True
                        dgvCrl.CurrentCell = dgvCrl(ColRvfDel.Index, idx)
                        ' getCreateList showed the first list's files, so the explicit call
                        ' reloads the files of the reselected list.
                        dgvCrl_SelectionChanged(Nothing, EventArgs.Empty)
                    End If
                End If
        End Select
    End Sub

    Private Sub dgvRvf_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRvf.CellDoubleClick
        dgvRvf_CellClick(Nothing, New DataGridViewCellEventArgs(ColRvfUpd.Index, e.RowIndex))
    End Sub

    Private Sub dgvRvf_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvRvf.RowPrePaint
        If Not Equals(dgvRvf.Rows(e.RowIndex).Cells("ColRvfNo").Value, e.RowIndex + 1) Then dgvRvf.Rows(e.RowIndex).Cells("ColRvfNo").Value = e.RowIndex + 1
    End Sub

    Private Sub dgvCrl_SelectionChanged(sender As Object, e As EventArgs) Handles dgvCrl.SelectionChanged
        ' The current row becomes Nothing while the grid is cleared or empty, and no reload is
        ' attempted then.
        If dgvCrl.CurrentRow Is Nothing Then Exit Sub
        dgvRvf.Rows.Clear()
        getReviewFile(dgvCrl.CurrentRow.Cells("ColCrlID").Value)
    End Sub

    Private Sub tsbCrlNew_Click(sender As Object, e As EventArgs) Handles tsbCrlNew.Click
        ' Opens the editor with empty list and review-file IDs for the selected type. Permission
        ' is enforced only by tsbCrlNew being disabled in FrmList_Load.
        Dim frm As New FrmCreateList(FrmCreateList.ListType.CreateList, tscType.ComboBox.SelectedValue, "", "")
        frm.ShowDialog()
        tscType_SelectedIndexChanged(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tsbCrlSearch_Click(sender As Object, e As EventArgs) Handles tsbCrlSearch.Click
        ' Remembers which list was current before filtering, so the review grid can be kept
        ' consistent afterwards.
        Dim idxremember As Integer = -1
        If dgvCrl.CurrentRow IsNot Nothing Then
            idxremember = dgvCrl.CurrentRow.Index
        End If

        ' An empty or blank search shows every row again.
        If tstCrlSearch.Text.Trim = "" Then
            For Each r As DataGridViewRow In dgvCrl.Rows
                r.Visible = True
            Next
        Else
            ' Force case
            For Each r As DataGridViewRow In dgvCrl.Rows
                ' With match case off, both sides are lowercased. For example, "abc" then matches
                ' "My ABC list", while with match case on it does not.
                If cbCrlMatchcase.Checked = True Then
                    ' Match Case
                    r.Visible = CStr(r.Cells("ColCrlName").Value).Contains(tstCrlSearch.Text.Trim)
                Else
                    ' Not Match Case
                    r.Visible = LCase(CStr(r.Cells("ColCrlName").Value)).Contains(LCase(tstCrlSearch.Text.Trim))
                End If
            Next
        End If
        ' If the remembered list is now hidden, its review files no longer belong to a visible
        ' row, so the review grid is emptied.
        If idxremember > -1 AndAlso dgvCrl.Rows(idxremember).Visible = False Then
            dgvRvf.Rows.Clear()
        End If
        ' With no previous current row, the first row becomes current and its review files are
        ' loaded explicitly.
        If idxremember = -1 AndAlso dgvCrl.Rows.Count > 0 Then
            dgvCrl.CurrentCell = dgvCrl.Rows(0).Cells(0)
            dgvCrl_SelectionChanged(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsbRvfNew_Click(sender As Object, e As EventArgs) Handles tsbRvfNew.Click
        ' A new review file needs a selected list with an ID to attach to.
        If dgvCrl.CurrentRow Is Nothing OrElse dgvCrl.CurrentRow.Cells("ColCrlID").Value Is Nothing Then Exit Sub
        Dim frm As New FrmCreateList(FrmCreateList.ListType.ReviewFile, tscType.ComboBox.SelectedValue,
                                     dgvCrl.CurrentRow.Cells("ColCrlID").Value, "")
        frm.ShowDialog()
        dgvCrl_SelectionChanged(Nothing, EventArgs.Empty)
    End Sub

    Private Sub tsbRvfSearch_Click(sender As Object, e As EventArgs) Handles tsbRvfSearch.Click
        ' Filters only the review grid. No selection is restored, because nothing else depends on
        ' which review file is current.
        If tstRvfSearch.Text.Trim = "" Then
            For Each r As DataGridViewRow In dgvRvf.Rows
                r.Visible = True
            Next
        Else
            ' Force case
            For Each r As DataGridViewRow In dgvRvf.Rows
                If cbRvfMatchcase.Checked = True Then
                    ' Match Case
                    r.Visible = CStr(r.Cells("ColRvfName").Value).Contains(tstRvfSearch.Text.Trim)
                Else
                    ' Not Match Case
                    r.Visible = LCase(CStr(r.Cells("ColRvfName").Value)).Contains(LCase(tstRvfSearch.Text.Trim))
                End If
            Next
        End If
    End Sub

    Private Sub tstCrlSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles tstCrlSearch.KeyUp
        ' Enter in a search box runs the same filter as the matching search button.
        If e.KeyCode = Keys.Enter Then
            tsbCrlSearch_Click(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub tstRvfSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles tstRvfSearch.KeyUp
        If e.KeyCode = Keys.Enter Then
            tsbRvfSearch_Click(Nothing, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both checkboxes. The sender is identified by reference, and the setting
    ''' key it saves under is the same key the constructor reads, so the choice survives restarts.
    ''' </summary>
    Private Sub CheckBox_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cb As CheckBox = CType(sender, CheckBox)
        If cb Is cbCrlMatchcase Then
            SaveSetting("belsavik3_0", "setting", "crlsearchcase", cb.Checked.ToString)
        ElseIf cb Is cbRvfMatchcase Then
            SaveSetting("belsavik3_0", "setting", "crlrvfsearchcase", cb.Checked.ToString)
        End If

    End Sub

End Class
