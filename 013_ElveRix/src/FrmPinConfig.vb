' Lets the current user reorder, retitle and delete their pinned menu entries and switch the pin
' menu on or off. The grid is filled from ShortcutForm.userPinMenu sorted by PinOrder. The up and
' down buttons move a row by inserting a copy and removing the original. Saving replaces all of
' the user's lib_pinrole rows in one transaction, using each grid position as the new order, and
' then writes registry settings. Deleting a row instead calls RemoveShortcut straight away,
' without waiting for Save.
Imports BelsaVik.Member
Imports BelsaVik.Database

Public NotInheritable Class FrmPinConfig
    Private Const formID As Integer = 13

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadPinForm()
    End Sub

    Private Sub loadPinForm()
        For Each pinMenu In BelsaVik.ShortcutForm.userPinMenu.OrderBy(Function(o) o.PinOrder)
            dgvIcon.Rows.Add(1)
            With dgvIcon.Rows(dgvIcon.Rows.Count - 1)
                .Cells(ColPinID.Name).Value = pinMenu.PinID
                .Cells(ColTitle.Name).Value = pinMenu.Title
            End With
        Next

        ' GetSetting reads the stored value under the product name. The default "1" means the
        ' checkbox starts checked when nothing has been saved yet.
        Dim status = GetSetting(My.Application.Info.ProductName, "PinMenu", "usepin", "1")
        chkPinMenu.Checked = (status = "1")
    End Sub

    Private Function savePinForm() As Boolean
        Dim sql As String = ""
        Dim db As New DbExecute
        If db.OpenConn Then
            Dim OCmd = db.Conn.CreateCommand
            Dim trans = db.Conn.BeginTransaction
            OCmd.Transaction = trans

            Try
                ' Deleting every row for the officer and then inserting the grid contents makes
                ' removed or reordered rows match the grid exactly.
                sql = "delete from lib_pinrole where officerid=:OfficerID "
                OCmd.CommandText = sql
                OCmd.Parameters.Clear()
                OCmd.Parameters.Add(":OfficerID", Users.UserID)
                OCmd.ExecuteNonQuery()

                ' Commits any cell still being edited, so the values read below include the edit.
                dgvIcon.EndEdit()
                For Each row As DataGridViewRow In dgvIcon.Rows
                    sql = "insert into lib_pinrole(officerid, pinid, pinorder, title) "
                    sql &= "values(:OfficerID, :PinID, :PinOrder, :Title)"
                    OCmd.CommandText = sql
                    OCmd.Parameters.Clear()
                    OCmd.Parameters.Add(":OfficerID", Users.UserID)
                    OCmd.Parameters.Add(":PinID", CStr(row.Cells(ColPinID.Name).Value))
                    ' The grid index becomes the stored order (0, 1, 2, ...), so the next load
                    ' with OrderBy(PinOrder) shows the rows in the same sequence.
                    OCmd.Parameters.Add(":PinOrder", row.Index)
                    OCmd.Parameters.Add(":Title", CStr(row.Cells(ColTitle.Name).Value))
                    OCmd.ExecuteNonQuery()
                Next
                trans.Commit()
                db.CloseConn()

                ' These settings are written only after the database commit has succeeded.
                SaveSetting(My.Application.Info.ProductName, "PinMenu", "pinstatus", "0")

                DirectCast(BelsaVik.PublicVar.MainForm, FrmMain).shortMenu.PinForm = False

                Dim v = If(chkPinMenu.Checked, "1", "0")
                SaveSetting(My.Application.Info.ProductName, "PinMenu", "usepin", v)
            Catch ex As Exception
                ' "1.2" marks a failure inside the transaction, which is rolled back. "1.1" below
                ' marks a failure to open the connection.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, "1", "2") + vbNewLine + ex.Message,
                           "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                trans.Rollback()
                db.CloseConn()
                Return False
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, "1", "1") + vbNewLine + db.GetError,
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If savePinForm() Then
            ' Reloads the shortcut data and rebuilds the main form's pin menu, so both show the
            ' newly saved order and titles.
            BelsaVik.ShortcutForm.GetShortcuts()
            DirectCast(BelsaVik.PublicVar.MainForm, FrmMain).shortMenu.loadPinForm()
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
    Private Sub ptbUp_Click(sender As Object, e As EventArgs) Handles ptbUp.Click
        If dgvIcon.CurrentRow Is Nothing Then
            Return
        End If

        Dim currInde = dgvIcon.CurrentRow.Index
        If currInde = 0 Then
            Return
        End If
        dgvIcon.EndEdit()
        ' Inserting an empty row above pushes the selected row to currInde + 1. For example, if
        ' row 3 is selected, the new row takes index 2, the original moves to 4 and is then
        ' removed, so the entry ends up at index 2.
        dgvIcon.Rows.Insert(currInde - 1)
        With dgvIcon.Rows(currInde - 1)
            .Cells(ColPinID.Name).Value = dgvIcon.Rows(currInde + 1).Cells(ColPinID.Name).Value
            .Cells(ColTitle.Name).Value = dgvIcon.Rows(currInde + 1).Cells(ColTitle.Name).Value
        End With
        ' The current cell is moved onto the copy before the original is removed, so the selection
        ' follows the moved entry.
        dgvIcon.CurrentCell = dgvIcon.Rows(currInde - 1).Cells(0)
        dgvIcon.Rows.RemoveAt(currInde + 1)
    End Sub


    Private Sub ptbDown_Click(sender As Object, e As EventArgs) Handles ptbDown.Click
        If dgvIcon.CurrentRow Is Nothing Then
            Return
        End If
        Dim currIndex = dgvIcon.CurrentRow.Index
        If currIndex = dgvIcon.Rows.Count - 1 Then
            Return
        End If
        dgvIcon.EndEdit()
        ' Inserting at currIndex + 2 puts the new row below the next row. For example, if row 1 is
        ' selected, the new row takes index 3. Once row 1 is removed, the copy settles at index 2.
        dgvIcon.Rows.Insert(currIndex + 2)
        With dgvIcon.Rows(currIndex + 2)
            .Cells(ColPinID.Name).Value = dgvIcon.Rows(currIndex).Cells(ColPinID.Name).Value
            .Cells(ColTitle.Name).Value = dgvIcon.Rows(currIndex).Cells(ColTitle.Name).Value
        End With
        dgvIcon.CurrentCell = dgvIcon.Rows(currIndex + 2).Cells(0)
        dgvIcon.Rows.RemoveAt(currIndex)
    End Sub

    Private Sub dgvIcon_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvIcon.CellDoubleClick
        ' The grid's PinID is matched against the loaded pin list. On OK only the grid title
        ' changes; it reaches the database on the next save.
        Dim pin = BelsaVik.ShortcutForm.userPinMenu.First(Function(o) o.PinID = CInt(dgvIcon.Rows(e.RowIndex).Cells(ColPinID.Name).Value))
        Dim pinEdit As New FrmPinEditor(pin.PinID)
        If pinEdit.ShowDialog = DialogResult.OK Then
            dgvIcon.Rows(e.RowIndex).Cells(ColTitle.Name).Value = pinEdit.getTitle
        End If
    End Sub

    Private Sub dgvIcon_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvIcon.CellClick
        ' A click on a header reports -1 for the row or column, so there is no row to act on.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        Select Case e.ColumnIndex
            Case ColEdit.Index
                ' Clicking the edit column reuses the double-click editor.
                dgvIcon_CellDoubleClick(Nothing, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
            Case ColDel.Index
                Dim pin = BelsaVik.ShortcutForm.userPinMenu.First(Function(o) o.PinID = CInt(dgvIcon.Rows(e.RowIndex).Cells(ColPinID.Name).Value))
                ' The grid row is removed and the main form's menu reloaded only when
                ' RemoveShortcut succeeds.
                If BelsaVik.ShortcutForm.RemoveShortcut(pin.PinID, Users.UserID) Then
                    dgvIcon.Rows.RemoveAt(e.RowIndex)
                    DirectCast(BelsaVik.PublicVar.MainForm, FrmMain).shortMenu.loadPinForm()
                End If
        End Select
    End Sub
End Class
