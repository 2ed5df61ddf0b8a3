' Lets the user build or edit a group of item classes by moving rows between two grids:
' dgvItemClass lists classes that have no group (grpid is null) and dgvSelected lists the classes
' in the group. Rows move with the In/Out buttons or by dragging from the left grid to the right,
' and the grids hold all working changes until Save. On Save, edit mode compares the right-hand
' list with the BefCheck snapshot taken by LoadGroup, clears grpid on removed classes and sets it
' on the rest. New mode inserts a group row with a sequence-generated id and assigns the listed
' classes to it, and both saves run in one Oracle transaction that is rolled back on any error.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Public Class FrmEditGroupsumcir
    Private Const FormID As Integer = 95
    Dim DbExecute As Database.DbExecute
    Dim CurrentGroupID As String
    Dim strSQL As String
    ''' <summary>
    ''' Item class ids that were in the group when LoadGroup last ran. EditGroup needs this snapshot
    ''' to find removed classes, so LoadGroup (through Refresh) must run before an edit is saved.
    ''' </summary>
    Dim BefCheck As List(Of String)
    Dim mode As OpenMode
    ''' <summary>
    ''' An empty group id means a new group is being created. Any other value opens that group for
    ''' editing and decides which save path btnSave_Click takes.
    ''' </summary>
    Sub New(ByVal groupid As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.CurrentGroupID = groupid
        If groupid = "" Then
            mode = OpenMode.New_Record
        Else
            mode = OpenMode.Edit_Record
        End If

    End Sub
    ''' <summary>
    ''' Reloads both grids from the database, discarding unsaved moves. In new mode only the
    ''' ungrouped list is loaded, because there is no group to read yet.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        LoadItemclassUngroup("")
        If CurrentGroupID = "" Then
        Else
            LoadGroup(CurrentGroupID)
        End If
    End Sub
    ''' <summary>
    ''' Setting DialogResult closes a modally shown form. If the save returns False, the form stays
    ''' open so the user can retry after the warning.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If mode = OpenMode.Edit_Record Then
            If EditGroup() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK

            End If
        ElseIf mode = OpenMode.New_Record Then
            If SaveNewGroup() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dgvItemClass_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvItemClass.CellMouseDown
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Return
        Else
            Dim sTemp As String
            ' The drag payload is "id,name,rowIndex", for example "12,Books,3".
            ' dgvSelected_DragDrop takes the id before the first comma, the row index after the
            ' last comma and the name in between, so both sides must keep this order.
            sTemp = dgvItemClass.Rows(e.RowIndex).Cells("ColIID").Value.ToString & "," & dgvItemClass.Rows(e.RowIndex).Cells("ColIName").Value.ToString & "," & e.RowIndex.ToString
            dgvItemClass.DoDragDrop(sTemp, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub

    Private Sub dgvSelected_DragEnter(sender As Object, e As DragEventArgs) Handles dgvSelected.DragEnter
        ' Only text payloads are accepted, and DragDrop ignores text that does not match a row
        ' of dgvItemClass.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Parses the payload built in dgvItemClass_CellMouseDown. For "12,Books,3", iFirst is 2 and
    ''' iLast is 8, which gives id "12", name "Books" and row 3.
    ''' </summary>
    Private Sub dgvSelected_DragDrop(sender As Object, e As DragEventArgs) Handles dgvSelected.DragDrop
        Dim l As New Label()

        Dim sTemp As String = e.Data.GetData(DataFormats.Text).ToString()
        Dim iFirst As Integer = sTemp.IndexOf(","c)
        Dim iLast As Integer = sTemp.LastIndexOf(","c)
        Dim iRow As Integer
        ' Rejects a payload with fewer than two commas or a non-numeric tail. Because the last
        ' comma is used, a name that contains commas still parses.
        If iFirst < 0 OrElse iLast <= iFirst OrElse Not Integer.TryParse(sTemp.Substring(iLast + 1), iRow) Then Exit Sub
        If iRow < 0 OrElse iRow >= dgvItemClass.Rows.Count Then Exit Sub
        Dim sTerms() As String = {sTemp.Substring(0, iFirst), sTemp.Substring(iFirst + 1, iLast - iFirst - 1), iRow.ToString}
        ' The row index can be stale or come from another source, so the drop goes ahead only if
        ' that row still carries the same id.
        If Convert.ToString(dgvItemClass.Rows(iRow).Cells("ColIID").Value) <> sTerms(0) Then Exit Sub
        dgvSelected.Rows.Add(False, "", sTerms(1), sTerms(0))
        ' The row is removed only after the copy is added, so the class moves rather than being
        ' duplicated.
        dgvItemClass.Rows.RemoveAt(CInt(sTerms(2)))

    End Sub


    ''' <summary>
    ''' Moves the current group row back to the ungrouped grid. The database is not changed until
    ''' Save, where EditGroup clears grpid for any id missing from dgvSelected.
    ''' </summary>
    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        If IsNothing(dgvSelected.CurrentRow) Then Exit Sub
        If dgvSelected.CurrentRow.Index = -1 OrElse dgvSelected.CurrentRow.Index = -1 Then Exit Sub
        Dim spage As Integer = 5
        Try
            Dim i As Integer = dgvSelected.CurrentRow.Index
            dgvItemClass.Rows.Add(False, "", dgvSelected.Rows(i).Cells("ColIGName").Value.ToString, dgvSelected.Rows(i).Cells("ColIGID").Value.ToString)
            dgvSelected.Rows.RemoveAt(i)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, spage, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnOutAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutAll.Click
        If dgvSelected.Rows.Count <= 0 Then Exit Sub
        Dim spage As Integer = 6
        Try
            For Each r As DataGridViewRow In dgvSelected.Rows
                dgvItemClass.Rows.Add(False, "", r.Cells("ColIGName").Value.ToString, r.Cells("ColIGID").Value.ToString)

            Next
            ' The grid is cleared after the loop instead of removing rows inside the For Each,
            ' which would change the collection while it is being enumerated.
            dgvSelected.Rows.Clear()

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, spage, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        If IsNothing(dgvItemClass.CurrentRow) Then Exit Sub
        If dgvItemClass.CurrentRow.Index = -1 OrElse dgvItemClass.CurrentRow.Index = -1 Then Exit Sub
        Dim spage As Integer = 7
        Try
            Dim i As Integer = dgvItemClass.CurrentRow.Index
            dgvSelected.Rows.Add(False, "", dgvItemClass.Rows(i).Cells("ColIName").Value.ToString, dgvItemClass.Rows(i).Cells("ColIID").Value.ToString)
            dgvItemClass.Rows.RemoveAt(i)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, spage, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as btnOutAll_Click in the other direction. Rows are copied first and the source
    ''' grid is cleared afterwards.
    ''' </summary>
    Private Sub btnInAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInAll.Click
        If dgvItemClass.Rows.Count <= 0 Then Exit Sub
        Dim spage As Integer = 8
        Try
            For Each r As DataGridViewRow In dgvItemClass.Rows
                dgvSelected.Rows.Add(False, "", r.Cells("ColIName").Value.ToString, r.Cells("ColIID").Value.ToString)
            Next
            dgvItemClass.Rows.Clear()

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, spage, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The grid is cleared before the query runs. On a database error it stays empty and only the
    ''' error text is shown.
    ''' </summary>
    Public Sub LoadItemclassUngroup(Optional ByVal groupiD As String = "")
        dgvItemClass.Rows.Clear()
        Dim DbExecute As Database.DbExecute

        Dim DataTable As DataTable
        Try
            strSQL = "select itemclassid, itemclassname "
            strSQL &= " from lib_itemclass "
            ' Item class 0 is excluded here and in LoadGroup. A null grpid marks a class that
            ' belongs to no group, which is the state EditGroup writes back for removed classes.
            strSQL &= "  where itemclassid <> 0 and grpid is null"
            strSQL &= "  order by itemclassname "
            DbExecute = New Database.DbExecute()
            DataTable = DbExecute.GetRows(strSQL, New Database.SQLParam() {})
            If DbExecute.GetError <> "" Then
                MessageBox.Show(DbExecute.GetError)
                Exit Sub
            Else
                ' With zero rows the label is left unchanged and the grid remains empty.
                If DataTable.Rows.Count > 0 Then
                    lblitemclass.Text = String.Format("ประเภททรัพยากรที่ยังไม่จัดกลุ่ม ({0})", (DataTable.Rows.Count).ToString)

                    For Each dr As DataRow In DataTable.Rows
                        dgvItemClass.Rows.Add(False, "", dr("itemclassname").ToString, dr("itemclassid").ToString)
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the classes whose grpid equals the given id into dgvSelected. Along the way it
    ''' rebuilds BefCheck, so the snapshot always matches the most recent load.
    ''' </summary>
    Public Sub LoadGroup(Optional ByVal groupiD As String = "")
        dgvSelected.Rows.Clear()
        BefCheck = New List(Of String)
        Dim DbExecute As Database.DbExecute
        Dim SQLParams() As Database.SQLParam

        Dim DataTable As DataTable
        ReDim SQLParams(0)
        ' The id is bound as a Varchar2 parameter and never concatenated into the SQL text.
        SQLParams(0) = New Database.SQLParam(":grpid", groupiD, OracleDbType.Varchar2, 100)
        Try
            strSQL = "select c.itemclassid, c.itemclassname, nvl(g.grpid,0) as grpid, g.maxcirnum  "
            strSQL &= " from lib_itemclass c left join lib_itemclassgrp g on c.grpid = g.grpid"
            strSQL &= "  where c.itemclassid <> 0 and c.grpid = :grpid "
            strSQL &= "  order by c.itemclassname "
            DbExecute = New Database.DbExecute()
            DataTable = DbExecute.GetRows(strSQL, SQLParams)
            If DbExecute.GetError <> "" Then
                MessageBox.Show(DbExecute.GetError)
                Exit Sub
            Else
                If DataTable.Rows.Count > 0 Then
                    lblselected.Text = String.Format("ประเภททรัพยากรในกลุ่ม ({0})", (DataTable.Rows.Count).ToString)

                    For Each dr As DataRow In DataTable.Rows
                        BefCheck.Add(dr("itemclassid").ToString)
                        dgvSelected.Rows.Add(False, "", dr("itemclassname").ToString, dr("itemclassid").ToString, dr("grpid").ToString)
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when both update passes commit. Example: BefCheck {1,2,3} and grid ids {2,3,4}
    ''' give lstDif {1}, so class 1 gets a null grpid, then classes 2, 3 and 4 are set to
    ''' CurrentGroupID.
    ''' </summary>
    Public Function EditGroup() As Boolean
        EditGroup = True
        Dim lstTemp As New List(Of String)
        Dim testTemp As String = ""
        Dim lstDif As List(Of String) = New List(Of String)
        Dim DbExecute As Database.DbExecute


        For Each rowMat As DataGridViewRow In dgvSelected.Rows
            lstTemp.Add(rowMat.Cells("ColIGID").Value.ToString)
            testTemp &= rowMat.Cells("ColIGID").Value.ToString & ","
        Next
        testTemp = testTemp.TrimEnd(","c)

        ' Except yields the snapshot ids that are no longer on screen. It never overlaps lstTemp,
        ' so the two update loops never touch the same class.
        lstDif = BefCheck.Except(lstTemp).ToList

        DbExecute = New Database.DbExecute
        If DbExecute.OpenConn(Nothing) Then
            Dim cmd As OracleCommand = DbExecute.Conn.CreateCommand
            Dim trans As OracleTransaction
            trans = DbExecute.Conn.BeginTransaction
            cmd.Transaction = trans
            Try
                strSQL = "update lib_itemclass set grpid = :grpid where itemclassid = :itemclassid"


                ' Oracle stores an empty string as NULL, so these rows go back to the ungrouped
                ' state that LoadItemclassUngroup queries. ODP.NET binds by position by default,
                ' so parameters are added in the same order as the placeholders.
                For Each ref As String In lstDif
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":grpid", "")
                    cmd.Parameters.Add(":itemclassid", ref)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                Next

                ' Every class still listed is written, including those already in the group. This
                ' makes the result independent of which classes were moved.
                For Each ref As String In lstTemp
                    cmd.Parameters.Clear()

                    cmd.Parameters.Add(":grpid", CurrentGroupID)
                    cmd.Parameters.Add(":itemclassid", ref)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                Next
                ' The commit covers both loops together, so removals and additions are saved as
                ' one unit or, through the Rollback in the Catch, not at all.
                trans.Commit()
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                EditGroup = False
                trans.Rollback()
            Finally
                DbExecute.CloseConn(Nothing)
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

    End Function
    ''' <summary>
    ''' Creates the group row first and then assigns every listed class to it, all in one
    ''' transaction. The new id is kept in CurrentGroupID.
    ''' </summary>
    Public Function SaveNewGroup() As Boolean
        SaveNewGroup = True
        Dim lstTemp As New List(Of String)
        Dim lsSu As New List(Of String)
        Dim maxcirnum As String = ""
        Dim DbExecute As Database.DbExecute


        For Each rowMat As DataGridViewRow In dgvSelected.Rows
            lstTemp.Add(rowMat.Cells("ColIGID").Value.ToString)
        Next
        DbExecute = New Database.DbExecute
        If DbExecute.OpenConn(Nothing) Then
            Dim cmd As OracleCommand = DbExecute.Conn.CreateCommand
            Dim trans As OracleTransaction
            trans = DbExecute.Conn.BeginTransaction
            cmd.Transaction = trans
            Try
                strSQL = "insert into lib_itemclassgrp (grpid, maxcirnum)"
                ' The sequence supplies the key inside the insert, and the RETURNING clause passes
                ' it back through the :grpid output parameter. maxcirnum is sent as an empty
                ' string, which Oracle stores as NULL.
                strSQL &= " values( lib_itemclassgrp_seq.nextval, :maxcirnum) returning grpid into :grpid"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":maxcirnum", maxcirnum)
                ' The output parameter is added after :maxcirnum to follow placeholder order under
                ' positional binding.
                cmd.Parameters.Add(":grpid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                cmd.ExecuteNonQuery()
                ' CurrentGroupID is set before the commit. If a later update fails and the
                ' transaction rolls back, it still holds the returned id.
                CurrentGroupID = cmd.Parameters(":grpid").Value.ToString

                strSQL = "update lib_itemclass set grpid = :grpid where itemclassid = :itemclassid"


                For Each ref As String In lstTemp
                    cmd.Parameters.Clear()
                    ' The command is reused, so its parameters are cleared on each pass. Otherwise
                    ' the earlier RETURNING binding and values would stay attached to the update.
                    cmd.Parameters.Add(":grpid", CurrentGroupID)
                    cmd.Parameters.Add(":itemclassid", ref)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                Next

                trans.Commit()
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                SaveNewGroup = False
                trans.Rollback()
            Finally
                DbExecute.CloseConn(Nothing)
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

    End Function

End Class
