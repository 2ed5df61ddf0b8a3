' Lets the user edit the ordered list of priority levels in lib_ddpriority, each with a name and a
' colour. Load_Priority reads the stored levels into dgvPriority and remembers their ids in
' PriDBLst. The grid can then be resized, reordered, added to or pruned; RowPrePaint keeps column
' 0 equal to each row's 1-based position, so ids follow position. On OK, UpdatePriority updates or
' inserts one row per grid line and deletes the loaded ids no longer present. Cancel instead wipes
' every non-zero level at once. Level 0 is never loaded or deleted here.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class FrmPOCirDDSetPriority
    Dim FormID As Integer = 105
    ''' <summary>
    ''' Shared by all queries; IsExitsLevel overwrites it, so callers must build their own SQL after
    ''' calling it.
    ''' </summary>
    Dim strSQL As String
    Dim DbExecute As DbExecute
    Dim times As Integer = 0
    ''' <summary>
    ''' Ids as loaded from the database; UpdatePriority strikes off each id still in the grid and
    ''' deletes the rest.
    ''' </summary>
    Dim PriDBLst As List(Of String)

    Private Sub FrmPOCirDDSetPriority_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load_Priority()
    End Sub

    Sub Load_Priority()
        ' Grid is emptied first, so a failed query leaves an empty grid rather than stale rows.
        dgvPriority.Rows.Clear()
        PriDBLst = New List(Of String)
        Try
            strSQL = "select ddlevelid, ddlevelname, ddlevelcolor from lib_ddpriority where ddlevelid <> 0 order by ddlevelid asc"
            Dim dt As DataTable
            Dim Dbex As New DbExecute
            dt = Dbex.GetRows(strSQL)
            If Dbex.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & Dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If dt.Rows.Count > 0 Then
                    ' Sizes the grid to the row count before filling, so Rows(i) exists for every
                    ' i in the loop.
                    Addrow(dt.Rows.Count)
                    PriDBLst = New List(Of String)
                    For i As Integer = 0 To dt.Rows.Count - 1
                        PriDBLst.Add(dt.Rows(i).Item("ddlevelid").ToString)
                        dgvPriority.Rows(i).Cells(0).Value = dt.Rows(i).Item("ddlevelid")
                        dgvPriority.Rows(i).Cells(1).Value = dt.Rows(i).Item("ddlevelname")
                        ' Stored colour is an ARGB integer; the -1 written for "no colour" comes
                        ' back as opaque white.
                        dgvPriority.Rows(i).Cells(2).Style.BackColor = Color.FromArgb(CInt(dt.Rows(i).Item("ddlevelcolor")))
                    Next
                    ' Keeps the count box in step with the loaded rows.
                    txtTime.Text = dgvPriority.Rows.Count.ToString
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Grows by appending blank rows or shrinks by removing from the end, so surviving rows keep
    ''' their content. With 3 rows and t=5 the loop runs i=4..5 and adds two rows; with 5 rows and
    ''' t=3 it removes indices 4 then 3.
    ''' </summary>
    Private Sub Addrow(ByVal t As Integer)
        Try
            If t > dgvPriority.Rows.Count Then
                For i As Integer = dgvPriority.Rows.Count + 1 To t
                    dgvPriority.Rows.Add(New String() {"", ""})
                Next
            ElseIf t < dgvPriority.Rows.Count Then
                For i As Integer = dgvPriority.Rows.Count - 1 To t Step -1
                    dgvPriority.Rows.RemoveAt(i)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False after a validation or database error; earlier rows stay executed, since each
    ''' statement runs on its own.
    ''' </summary>
    Private Function UpdatePriority() As Boolean
        Dim Dbex As New DbExecute
        With dgvPriority
            Dim rIdx As Integer
            For rIdx = 0 To dgvPriority.Rows.Count - 1
                ' All names are checked before any write, so a blank name aborts with nothing
                ' saved; the message carries the 1-based row number.
                If .Rows(rIdx).Cells(1).Value.ToString = "" Then
                    MessageBox.Show(getMessage("กรุณากรอกข้อมูลให้ครบ {0}", rIdx + 1), "")
                    Return False
                End If
            Next
        End With
        Try
            Dim params() As SQLParam = Nothing
            For Each row As DataGridViewRow In dgvPriority.Rows
                If Not IsNothing(PriDBLst) Then
                    ' An id still in the grid is kept; whatever remains in PriDBLst after the loop
                    ' is deleted.
                    If PriDBLst.Contains(row.Cells(0).Value.ToString) Then
                        PriDBLst.Remove(row.Cells(0).Value.ToString)
                    End If
                End If

                Dim colorId As Integer = row.Cells(2).Style.BackColor.ToArgb
                ' An unset cell colour gives ToArgb 0; it is stored as -1 instead.
                If colorId = 0 Then colorId = -1
                ' Called before strSQL is assigned because IsExitsLevel reuses strSQL.
                If IsExitsLevel(CInt(row.Cells(0).Value)) Then
                    strSQL = " update lib_ddpriority"
                    strSQL &= " set ddlevelname = :ddlevelname,"
                    strSQL &= " ddlevelcolor = :ddlevelcolor"
                    strSQL &= " where ddlevelid = :ddlevelid"
                    ReDim params(2)
                    ' Names are trimmed and apostrophes removed; every value, ids and colours
                    ' included, is bound as Varchar2.
                    params(0) = New SQLParam(":ddlevelname", Replace(row.Cells(1).Value.ToString.Trim(), "'", ""), OracleDbType.Varchar2, 100)
                    params(1) = New SQLParam(":ddlevelcolor", colorId.ToString, OracleDbType.Varchar2, 100)
                    params(2) = New SQLParam(":ddlevelid", row.Cells(0).Value.ToString, OracleDbType.Varchar2, 100)
                Else
                    strSQL = "insert into lib_ddpriority( ddlevelid, ddlevelname, ddlevelcolor)"
                    strSQL &= " values(:ddlevelid, :ddlevelname, :ddlevelcolor)"
                    ReDim params(2)
                    params(0) = New SQLParam(":ddlevelid", row.Cells(0).Value.ToString, OracleDbType.Varchar2, 100)
                    params(1) = New SQLParam(":ddlevelname", Replace(row.Cells(1).Value.ToString.Trim(), "'", ""), OracleDbType.Varchar2, 100)
                    params(2) = New SQLParam(":ddlevelcolor", colorId.ToString, OracleDbType.Varchar2, 100)
                End If
                Dbex.Execute(strSQL, params)
                If Dbex.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & Dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            Next
            ' Because ids are positional, shrinking the grid leaves the top ids here. Loaded ids
            ' 1..5 with 3 rows saved leaves 4 and 5, giving "in (:ddlevelid0,:ddlevelid1)".
            If PriDBLst.Count > 0 Then
                Dim delNames As New List(Of String)
                ' One bind name per id, so the IN list is built from placeholders rather than
                ' values.
                Dim delParams(PriDBLst.Count - 1) As SQLParam
                For k As Integer = 0 To PriDBLst.Count - 1
                    delNames.Add(":ddlevelid" & k)
                    delParams(k) = New SQLParam(":ddlevelid" & k, PriDBLst(k), OracleDbType.Varchar2, 100)
                Next
                Dim s As String = String.Join(",", delNames)
                strSQL = "delete from lib_ddpriority where ddlevelid in (" & s & ")"
                Dbex.Execute(strSQL, delParams)
                If Dbex.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & Dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "3") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Starts from True: a null result means not found (with a message if the query failed), an
    ''' empty string also means not found, and an exception keeps True, sending the row to the
    ''' update path.
    ''' </summary>
    Private Function IsExitsLevel(ByVal ddlevelid As Integer) As Boolean
        IsExitsLevel = True
        Try
            strSQL = "select ddlevelid from lib_ddpriority where ddlevelid = :ddlevelid"
            Dim Dbex As New DbExecute
            Dim s As String = Dbex.GetResult(strSQL, New SQLParam(":ddlevelid", ddlevelid.ToString, OracleDbType.Varchar2, 100))
            If s Is Nothing Then
                If Dbex.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & Dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                IsExitsLevel = False
            ElseIf s = "" Then
                IsExitsLevel = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Function DeletePriority() As Boolean
        strSQL = "delete from lib_ddpriority where ddlevelid <> 0"
        Dim Dbex As New DbExecute
        ' Any result of zero rows, including when there was nothing left to delete, is reported as
        ' failure with the current error text.
        Dim rows As Integer = Dbex.Execute(strSQL)
        If rows = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & Dbex.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub dgvPriority_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvPriority.RowPrePaint
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' Forces column 0 to the row's 1-based position on each paint, so inserts, deletes and
        ' moves renumber the ids. The check avoids rewriting an unchanged value.
        If CStr(dgv.Rows(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub txtTime_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTime.KeyDown
        ' Applies only on Enter: non-numeric or above-10 input is rejected and cleared; anything
        ' else resizes the grid through Addrow.
        If e.KeyCode = Keys.Return Then
            If txtTime.Text.Trim <> "" Then
                If Not Integer.TryParse(txtTime.Text.Trim, times) Then
                    MessageBox.Show("กรุณากำหนดจำนวนระดับความสำคัญตั้งแต่ 1 - 10 ")
                    txtTime.Text = ""
                    Exit Sub
                End If
                If times > 10 Then
                    MessageBox.Show("กรุณากำหนดจำนวนระดับความสำคัญตั้งแต่ 1 - 10 ")
                    txtTime.Text = ""
                    Exit Sub
                End If
                Addrow(times)
                ' Reset so the next entry is parsed fresh.
                times = 0
            End If
        End If
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        If dgvPriority.CurrentRow Is Nothing OrElse dgvPriority.CurrentRow.Index = -1 OrElse dgvPriority.CurrentRow.Index = 0 Then Exit Sub
        Try

            Dim r As Integer = dgvPriority.CurrentRow.Index
            Dim tempRow As DataGridViewRow = dgvPriority.Rows(r)
            ' Commits any open edit so the values swapped below include it.
            dgvPriority.EndEdit()
            Dim i As Integer = dgvPriority.CurrentRow.Index
            ' Only name and colour move; ids stay put because they follow position.
            Dim txt As String = dgvPriority.Rows(i - 1).Cells(1).Value.ToString
            dgvPriority.Rows(i - 1).Cells(1).Value = dgvPriority.Rows(i).Cells(1).Value
            dgvPriority.Rows(i).Cells(1).Value = txt

            Dim backColor As Integer = dgvPriority.Rows(i - 1).Cells(2).Style.BackColor.ToArgb
            dgvPriority.Rows(i - 1).Cells(2).Style.BackColor = dgvPriority.Rows(i).Cells(2).Style.BackColor
            dgvPriority.Rows(i).Cells(2).Style.BackColor = Color.FromArgb(backColor)
            dgvPriority.Refresh()
            ' Selection follows the moved entry, so repeated clicks keep moving it up.
            dgvPriority.CurrentCell = dgvPriority.Rows(r - 1).Cells(1)
            dgvPriority.Rows(r - 1).Selected = True

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        If dgvPriority.CurrentRow Is Nothing OrElse dgvPriority.CurrentRow.Index = -1 OrElse dgvPriority.CurrentRow.Index = -1 Then Exit Sub
        Try

            Dim r As Integer = dgvPriority.CurrentRow.Index
            ' The last row has nothing below it to swap with.
            If r = dgvPriority.Rows.Count - 1 Then Exit Sub
            dgvPriority.EndEdit()
            Dim i As Integer = dgvPriority.CurrentRow.Index
            Dim txt As String = dgvPriority.Rows(i + 1).Cells(1).Value.ToString
            dgvPriority.Rows(i + 1).Cells(1).Value = dgvPriority.Rows(i).Cells(1).Value
            dgvPriority.Rows(i).Cells(1).Value = txt

            Dim backColor As Integer = dgvPriority.Rows(i + 1).Cells(2).Style.BackColor.ToArgb
            dgvPriority.Rows(i + 1).Cells(2).Style.BackColor = dgvPriority.Rows(i).Cells(2).Style.BackColor
            dgvPriority.Rows(i).Cells(2).Style.BackColor = Color.FromArgb(backColor)
            dgvPriority.Refresh()
            ' Selection follows the entry down, like btnUp.
            dgvPriority.CurrentCell = dgvPriority.Rows(r + 1).Cells(1)
            dgvPriority.Rows(r + 1).Selected = True

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 7, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The dialog closes only when saving reports success; otherwise it stays open with the
        ' grid unchanged.
        If UpdatePriority() Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Deletes from the database immediately, without waiting for OK.
        If MessageBox.Show("ท่านต้องการลบข้อมูลระดับความสำคัญทั้งหมดใช่หรือไม่", "ลบระดับความสำคัญ", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            If DeletePriority() Then
                dgvPriority.Rows.Clear()
                txtTime.Text = ""
                ' Emptied so a later OK has no loaded ids left to delete.
                PriDBLst = New List(Of String)
                txtTime.Select()
            End If
        End If
    End Sub

    Private Sub cmdInsert_Click(sender As Object, e As EventArgs) Handles cmdInsert.Click
        If dgvPriority.CurrentRow Is Nothing OrElse dgvPriority.CurrentRow.Index = -1 OrElse dgvPriority.CurrentRow.Index = -1 Then Exit Sub
        Try
            dgvPriority.EndEdit()
            Dim i As Integer = dgvPriority.CurrentRow.Index
            ' Blank row goes above the current one, pushing it and the rows below down one
            ' position and id.
            dgvPriority.Rows.Insert(i, New String() {"", ""})
            dgvPriority.Refresh()
            ' Selection jumps to the first row, not the new one.
            dgvPriority.CurrentCell = dgvPriority.Rows(0).Cells(1)
            dgvPriority.Rows(0).Selected = True
            txtTime.Text = dgvPriority.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 8, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdDel_Click(sender As Object, e As EventArgs) Handles cmdDel.Click
        If dgvPriority.CurrentRow Is Nothing OrElse dgvPriority.CurrentRow.Index = -1 OrElse dgvPriority.CurrentRow.Index = -1 Then Exit Sub
        Try
            dgvPriority.EndEdit()
            Dim i As Integer = dgvPriority.CurrentRow.Index
            ' Rows below move up one position, so their ids drop by one on the next paint and the
            ' highest loaded id ends up deleted on save.
            dgvPriority.Rows.RemoveAt(i)
            dgvPriority.Refresh()
            If dgvPriority.Rows.Count > 0 Then
                dgvPriority.CurrentCell = dgvPriority.Rows(0).Cells(1)
                dgvPriority.Rows(0).Selected = True
            End If
            txtTime.Text = dgvPriority.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 9, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgvPriority_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvPriority.CellMouseDown
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        Try
            ' Clicked cell becomes the only selected and current cell, so the move and delete
            ' buttons act on it.
            Dim cell As DataGridViewCell = TryCast(sender, DataGridView)(e.ColumnIndex, e.RowIndex)

            If Not cell.Selected Then
                cell.DataGridView.ClearSelection()
                cell.DataGridView.CurrentCell = cell
                cell.Selected = True
            End If
            If e.ColumnIndex = 2 Then
                ' Right-click selects only; left-click on column 2 opens the colour picker.
                If e.Button = System.Windows.Forms.MouseButtons.Right Then Exit Sub
                If ColorDialog1.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
                    cell.Style.BackColor = ColorDialog1.Color
                    ' Selection moves to the name cell so the colour cell is not drawn in the
                    ' selection highlight and the chosen colour shows.
                    Dim aCell As DataGridViewCell = TryCast(sender, DataGridView)(1, e.RowIndex)
                    If Not aCell.Selected Then
                        aCell.DataGridView.ClearSelection()
                        aCell.DataGridView.CurrentCell = aCell
                        aCell.Selected = True
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 10, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
