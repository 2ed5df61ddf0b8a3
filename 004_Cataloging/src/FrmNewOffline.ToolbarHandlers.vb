' Handles the worksheet grid's toolbar buttons: toggling tag sorting, moving a row down, and
' typing a Unicode symbol into a data cell. The sort button's SelectState controls whether the
' move buttons are enabled, and the state is saved to local settings. Symbol insertion puts the
' caret at the form's mpos value before typing.
Imports NORVILORLib.ResourceHelper
Imports BelsaVik.CatData
Imports BelsaVik
Imports BelsaVik.BusinessLogic
Imports BelsaVik.Helper
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports BelsaVik.RecordPattern
Imports Cataloging.BookCover
Partial Public NotInheritable Class FrmNewOffline
    Inherits BelsaVik._inheritForm

    Private Sub btnSort_Click(sender As Object, e As EventArgs) Handles btnSort.Click
        Try
            ' Sort mode and manual moving exclude each other: turning sort on disables both move
            ' buttons, and turning it off enables them again.
            If btnSort.SelectState Then
                btnSort.SelectState = False
                btnMoveDown.Enabled = True
                btnMoveUp.Enabled = True
            Else
                btnSort.SelectState = True
                btnMoveDown.Enabled = False
                btnMoveUp.Enabled = False
            End If
            BelsaVik.LocalSettings.Default.WorksheetSort = btnSort.SelectState
            BelsaVik.LocalSettings.Default.Save()
            If btnSort.SelectState Then
                ' Sorts on the tag column alone, passing True with it to TagCompare.
                dgvWorkSheet.Sort(New TagCompare((New TagCompare.ColumnType() {New TagCompare.ColumnType(ColTag.Name, True)}).ToList()))
            End If
        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถกำหนดการเรียงลำดับได้ เนื่องจาก {0}", ex.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        If dgvWorkSheet.CurrentRow Is Nothing Then Exit Sub
        ' The last row has no row below it to swap with.
        If dgvWorkSheet.CurrentRow.Index = dgvWorkSheet.Rows.Count - 1 Then Exit Sub
        Dim i As Integer = dgvWorkSheet.CurrentRow.Index

        ' Swaps only within rows that share a tag. For example, if rows 3 and 4 share a tag, a
        ' copy of row 3 goes in at 5 and row 3 is removed, so the copy ends up at index 4.
        If CStr(dgvWorkSheet.Rows(i).Cells(ColTag.Name).Value) = CStr(dgvWorkSheet.Rows(i + 1).Cells(ColTag.Name).Value) Then
            dgvWorkSheet.Rows.Insert(i + 2, 1)
            For j As Integer = 0 To dgvWorkSheet.Columns.Count - 1
                dgvWorkSheet.Rows.Item(i + 2).Cells(j).Value = dgvWorkSheet.Rows.Item(i).Cells(j).Value
            Next
            dgvWorkSheet.Rows.RemoveAt(i)
            ' After the removal, index i+1 holds the moved row, so the cursor follows it in the
            ' same column.
            dgvWorkSheet.CurrentCell = dgvWorkSheet.Rows.Item(i + 1).Cells(dgvWorkSheet.CurrentCell.ColumnIndex)
        End If

    End Sub

#Region "Toolbar events"
    Private Sub btnSymbol_Click(sender As Object, e As EventArgs) Handles btnSymbol.Click
        If dgvWorkSheet.CurrentRow Is Nothing Then Exit Sub
        If dgvWorkSheet.CurrentCell.ColumnIndex <> ColData.Index Then Exit Sub

        If dlgUnicode.ShowDialog = Windows.Forms.DialogResult.OK Then
            dgvWorkSheet.BeginEdit(False)
            ' The caret is placed first so that SendKeys types the symbol at mpos rather than at
            ' the end of the cell.
            TryCast(dgvWorkSheet.EditingControl, DataGridViewTextBoxEditingControl).SelectionStart = mpos
            SendKeys.Send(dlgUnicode.getSymbol)
        End If
    End Sub
#End Region

End Class
