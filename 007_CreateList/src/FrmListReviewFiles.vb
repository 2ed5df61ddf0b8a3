' Lists review files from an Oracle database in a grid, filters them by type and name, and lets
' privileged users edit or delete one. The constructor fills the type combo first, then loads the
' grid, then adds a match-case checkbox whose state persists through GetSetting and SaveSetting.
' Filtering never re-queries the database; it only shows and hides existing grid rows and
' renumbers the visible ones. After an edit dialog returns OK or a delete succeeds, the grid is
' reloaded and the current filter is reapplied through the search handler.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database

Public NotInheritable Class FrmListReviewFiles
    Private Const formID As Integer = 3
    ''' <summary>
    ''' Shared by every query method, so it only ever holds the most recently built statement.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Base path passed to the backup step before a review file is deleted.
    ''' </summary>
    Private picPath As String
    Private userpermission As Boolean
    Private cbMatchcase As CheckBox

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        picPath = GlobalFunction.setUrlPath()
        ' Types are loaded before the rows, because the search handler reads the combo's
        ' SelectedValue.
        Call getCrlType()
        Call getReviewFile()
        ' When no value is stored, the default "false" is used. CBool turns the "True"/"False"
        ' text written by CheckBox_CheckStateChanged back into a Boolean.
        Dim matchcase As Boolean = CBool(GetSetting("belsavik3_0", "setting", "rvfsearchcase", "false"))
        Me.cbMatchcase = New CheckBox()
        cbMatchcase.Text = "Match Case"

        cbMatchcase.Checked = matchcase
        AddHandler cbMatchcase.CheckedChanged, AddressOf CheckBox_CheckStateChanged

        ' A CheckBox cannot sit on a ToolStrip directly, so it is wrapped in a
        ' ToolStripControlHost. Insert at index 5 needs ToolStrip2 to already hold at least five
        ' items.
        Dim toolCheckBox As New ToolStripControlHost(cbMatchcase)
        ToolStrip2.Items.Insert(5, toolCheckBox)
    End Sub

    Private Sub FrmListReviewFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The field is cleared only when the user has neither CRLADMIN nor CRLREVIEWFILEPRIV. The
        ' grid click handler checks both privileges again on its own.
        If Not member.UserPrivilege.Permission("CRLADMIN") Then
            If Not member.UserPrivilege.Permission("CRLREVIEWFILEPRIV") Then userpermission = False
        End If

    End Sub
    ''' <summary>
    ''' Clears the grid and refills it from one query, numbering the rows in query order. The hidden
    ''' ID and type ID cells it fills are what the edit, delete and type-filter code read later.
    ''' </summary>
    Private Sub getReviewFile()
        dgvRvf.Rows.Clear()
        strSQL = " select LIB_CRLREVIEWFILE.RVFID, LIB_CRLREVIEWFILE.RVFNAME, lib_crltype.TYPEID,lib_crltype.TYPENAME ,LIB_CRLREVIEWFILE.RVFSUMRECORD ,"
        strSQL &= "  LIB_PTMEMBER.FNAMETHAI || ' ' || LIB_PTMEMBER.LNAMETHAI as officer ,LIB_CRLRVFHISTORY.RVFHISDATE,LIB_CRLRVFHISTORY.RVFHISTIME"
        strSQL &= "   from lib_crlreviewfile left join LIB_CRLRVFHISTORY on LIB_CRLREVIEWFILE.RVFID = LIB_CRLRVFHISTORY.RVFID "
        strSQL &= "   left join lib_crl  on LIB_CRLREVIEWFILE.CRLID = lib_crl.CRLID "
        strSQL &= "   left join lib_crltype  on lib_crl.TYPEID = lib_crltype.TYPEID "
        strSQL &= "   left join LIB_PTOFFICER  on  LIB_CRLRVFHISTORY.OFFICERID = LIB_PTOFFICER.OFFICERID"
        strSQL &= "   left join LIB_PTMEMBER  on  LIB_PTMEMBER.MEMBERID = LIB_PTOFFICER.MEMBERID"
        ' Only active files (status "1") that are public (privacy "1") or owned by the current
        ' officer are returned. The condition on the history action makes the left join act like
        ' an inner join, so a file appears once for each action-4 history row, and its date, time
        ' and officer come from that row.
        strSQL &= "  where rvfstatus=:Status and (rvfprivacy=:Privacy or LIB_CRLREVIEWFILE.officerid=:OfficerID) "
        strSQL &= "   and LIB_CRLRVFHISTORY.CRLACTIONID = 4"
        strSQL &= "  order by lower(rvfname)"

        Dim param() As SQLParam = { _
           New SQLParam(":Status", "1", OracleDbType.Varchar2, 100), _
           New SQLParam(":Privacy", "1", OracleDbType.Varchar2, 100), _
           New SQLParam(":OfficerID", Member.Users.UserID, OracleDbType.Varchar2, 100) _
        }
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, param)

        If dt Is Nothing Then
            Dim errmsg As String = db.GetError
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 3, 1) & vbCrLf & errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        For Each dr As DataRow In dt.Rows
            dgvRvf.Rows.Add(1)
            With dgvRvf.Rows(dgvRvf.Rows.Count - 1)
                ' The number equals the row count just after adding, so the third row added gets
                ' 3.
                .Cells("ColRvfNo").Value = dgvRvf.Rows.Count
                .Cells("ColRvfName").Value = dr("rvfname").ToString
                .Cells("colRvftypename").Value = dr("TYPENAME").ToString
                .Cells("colRvfCreator").Value = dr("officer").ToString
                ' "#,##0" adds thousands separators, so 12345 is shown as "12,345".
                .Cells("ColRvfTotal").Value = CInt(dr("rvfsumrecord")).ToString("#,##0")
                ' The stored date is normalised by to_ShortDate, parsed with CDate, and shown as
                ' "dd MMM yyyy". The time from to_LongTime is appended after a space.
                .Cells("ColRvfDate").Value = CDate(Dates.DateTime.to_ShortDate(dr("RVFHISDATE").ToString)).ToString("dd MMM yyyy") & " " & Dates.DateTime.to_LongTime(dr("RVFHISTIME").ToString)
                .Cells("ColRvfID").Value = dr("rvfid").ToString
                .Cells("colRvftypeID").Value = dr("TYPEID").ToString
            End With
        Next
    End Sub

    ''' <summary>
    ''' Backs up the file first and touches the database only if the backup returns exactly
    ''' "Success". It then runs three statements in one transaction and returns True only after they
    ''' commit. Each failure path resets the cursor, shows its own code (5.1 backup, 5.2 connection,
    ''' 5.3 statement) and returns False.
    ''' </summary>
    Private Function deleteReviewFile(ByVal rvfid As String) As Boolean
        Me.Cursor = Cursors.WaitCursor

        Dim f As New FileOperator
        Dim result As String = f.BackupReviewFile(picPath, rvfid)
        If result = "Success" Then '--- backup file
            Dim db As New Database.DbExecute
            If db.OpenConn Then
                Dim cmd As OracleCommand = db.Conn.CreateCommand
                ' Any exception in the three statements rolls all of them back, so records, status
                ' and history never go out of step.
                Dim tran As OracleTransaction = db.Conn.BeginTransaction
                cmd.Transaction = tran
                Try
                    strSQL = "delete from lib_crlreviewfilerec where rvfid=:RvfID "
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":RvfID", rvfid)
                    cmd.ExecuteNonQuery()

                    ' Status "0" takes the file out of getReviewFile's status "1" filter, so it
                    ' disappears on the next reload.
                    strSQL = "update lib_crlreviewfile set rvfstatus=:Status where rvfid=:RvfID "
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":Status", "0")
                    cmd.Parameters.Add(":RvfID", rvfid)
                    cmd.ExecuteNonQuery()

                    ' Adds a history row with action 5 for the current officer.
                    strSQL = "insert into lib_crlrvfhistory(rvfid, officerid, crlactionid) "
                    strSQL &= "values(:RvfID, :OfficerID, :ActID)"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":RvfID", rvfid)
                    cmd.Parameters.Add(":OfficerID", Member.Users.UserID)
                    cmd.Parameters.Add(":ActID", "5")
                    cmd.ExecuteNonQuery()

                    tran.Commit()
                    db.CloseConn()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, 3) & vbCrLf & ex.Message & "", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    tran.Rollback()
                    db.CloseConn()
                    Return False
                End Try
            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, 2) & vbCrLf & db.GetError & "", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            Me.Cursor = Cursors.Default
            ' Reached when the backup fails, before any database change is made.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 5, 1) & vbCrLf & "ไม่สามารถลบได้", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Me.Cursor = Cursors.Default
        Return True
    End Function

    Private Sub tstRvfSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstRvfSearch.KeyUp
        ' Enter runs the same filter as the search button.
        If e.KeyCode = Keys.Enter Then tsbRvfSearch_Click(Nothing, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Filters the loaded rows in memory by type and name, then numbers the visible rows 1..n in
    ''' grid order. Hidden rows keep their old numbers. With match case on, Contains is
    ''' case-sensitive; otherwise both sides go through LCase, so "rev" matches "Review A".
    ''' Surrounding spaces in the search text are trimmed.
    ''' </summary>
    Private Sub tsbRvfSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRvfSearch.Click
        Dim ctr As Integer = 0
        Dim found As Boolean = True

        ' Commits any pending cell edit before cell values are read.
        dgvRvf.EndEdit()

        ' "0" is the "All type" row that getCrlType puts first. Comparing as strings means the
        ' stored 0 matches whatever numeric type the combo holds.
        If tscType.ComboBox.SelectedValue.ToString = "0" Then '--- all type
            If tstRvfSearch.Text.Trim = "" Then ' --- get all rvfname type
                For Each dr As DataGridViewRow In dgvRvf.Rows
                    dr.Visible = True
                    If dr.Visible = True Then
                        ctr += 1
                        dr.Cells("ColRvfNo").Value = ctr
                    End If
                Next
            Else
                For Each dr As DataGridViewRow In dgvRvf.Rows
                    If Me.cbMatchcase.Checked = True Then
                        found = CStr(dr.Cells("ColRvfName").Value).Contains(tstRvfSearch.Text.Trim)
                        dr.Visible = found
                        If dr.Visible = True Then
                            ctr += 1
                            dr.Cells("ColRvfNo").Value = ctr
                        End If
                    Else
                        found = (LCase(CStr(dr.Cells("ColRvfName").Value)).Contains(LCase(tstRvfSearch.Text.Trim)))
                        dr.Visible = found

                        If dr.Visible = True Then
                            ctr += 1
                            dr.Cells("ColRvfNo").Value = ctr
                        End If
                    End If
                Next
            End If

        Else '--- search by type 
            If tstRvfSearch.Text.Trim = "" Then ' --- get all rvfname type
                For Each dr As DataGridViewRow In dgvRvf.Rows
                    ' A row is kept only if its type ID cell, as text, equals the selected type
                    ' ID.
                    If dr.Cells("colRvftypeID").Value.ToString = tscType.ComboBox.SelectedValue.ToString Then
                        dr.Visible = True
                        If dr.Visible = True Then
                            ctr += 1
                            dr.Cells("ColRvfNo").Value = ctr
                        End If
                    Else
                        dr.Visible = False
                    End If
                Next
            Else
                For Each dr As DataGridViewRow In dgvRvf.Rows
                    If dr.Cells("colRvftypeID").Value.ToString = tscType.ComboBox.SelectedValue.ToString Then
                        If Me.cbMatchcase.Checked = True Then
                            found = CStr(dr.Cells("ColRvfName").Value).Contains(tstRvfSearch.Text.Trim)
                            dr.Visible = found
                            If dr.Visible = True Then
                                ctr += 1
                                dr.Cells("ColRvfNo").Value = ctr
                            End If
                        Else
                            found = (LCase(CStr(dr.Cells("ColRvfName").Value)).Contains(LCase(tstRvfSearch.Text.Trim)))
                            dr.Visible = found

                            If dr.Visible = True Then
                                ctr += 1
                                dr.Cells("ColRvfNo").Value = ctr
                            End If
                        End If
                    Else
                        dr.Visible = False
                    End If
                Next
            End If
        End If

        dgvRvf.Refresh()
    End Sub

    Private Sub dgvRvf_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRvf.CellClick
        ' Clicks on the header row have index -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim colid As Integer = e.ColumnIndex
        Select Case colid
            Case ColRvfUpd.Index
                ' Either CRLADMIN or CRLREVIEWFILEPRIV is enough to edit.
                If Not member.UserPrivilege.Permission("CRLADMIN") Then
                    If Not member.UserPrivilege.Permission("CRLREVIEWFILEPRIV") Then
                        MessageBox.Show(Me.getMessage("คุณไม่มีสิทธิจัดการ Review Files"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If

                Dim frm As New FrmReviewFile(CStr(dgvRvf.Rows(e.RowIndex).Cells("ColRvfID").Value))
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Reloading lists every file again, then the current type and text filter is
                    ' reapplied.
                    Call getReviewFile()
                    Call tsbRvfSearch_Click(Nothing, System.EventArgs.Empty)
                End If
                frm.Dispose()
            Case ColRvfDel.Index
                If Not member.UserPrivilege.Permission("CRLADMIN") Then
                    If Not member.UserPrivilege.Permission("CRLREVIEWFILEPRIV") Then
                        MessageBox.Show(Me.getMessage("คุณไม่มีสิทธิจัดการ Review Files"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If

                ' The row is deleted only if the user answers Yes.
                If MessageBox.Show("ท่านต้องการลบรายการ """ & CStr(dgvRvf.Rows(e.RowIndex).Cells("ColRvfName").Value) & """ ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' If the delete fails, the grid is left as it is; deleteReviewFile has already
                    ' shown the reason.
                    If deleteReviewFile(CStr(dgvRvf.Rows(e.RowIndex).Cells("ColRvfID").Value)) Then
                        Call getReviewFile()
                        Call tsbRvfSearch_Click(Nothing, System.EventArgs.Empty)
                    End If
                End If
        End Select
    End Sub

    Private Sub dgvRvf_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRvf.CellDoubleClick
        ' A double-click on any cell is handled like a click on the update column of the same row,
        ' so it goes through the same privilege check and edit dialog.
        Call dgvRvf_CellClick(Nothing, New DataGridViewCellEventArgs(ColRvfUpd.Index, e.RowIndex))
    End Sub

    Private Sub getCrlType()
        strSQL = "select typeid, typename from lib_crltype where typestatus=:TypeStatus order by lower(typename)"
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam() {New SQLParam(":TypeStatus", "1", OracleDbType.Varchar2, 100)})

        If dt Is Nothing Then
            Dim error_msg As String = db.GetError
            If error_msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, 1) & vbCrLf & error_msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ' The added entry has typeid 0, which the search handler reads as "no type filter".
            Dim row As DataRow = dt.NewRow
            row("typeid") = 0
            row("typename") = "All type"
            dt.Rows.InsertAt(row, 0)

            tscType.ComboBox.DisplayMember = "typename"
            tscType.ComboBox.ValueMember = "typeid"
            tscType.ComboBox.DataSource = dt
            ' Selects the added "All type" entry, so the form starts unfiltered.
            tscType.ComboBox.SelectedValue = CShort(0)
        End If
    End Sub


    Private Sub CheckBox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cb As CheckBox = CType(sender, CheckBox)
        ' Stores the state under the key the constructor reads. Toggling the box does not re-run
        ' the search.
        SaveSetting("belsavik3_0", "setting", "rvfsearchcase", cb.Checked.ToString)
    End Sub

    Private Sub tscType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tscType.SelectedIndexChanged
        ' Changing the type reapplies the filter with the current search text and match-case
        ' setting.
        Call tsbRvfSearch_Click(Nothing, System.EventArgs.Empty)
    End Sub
End Class
