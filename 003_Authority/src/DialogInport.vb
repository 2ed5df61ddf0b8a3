''' <summary>
''' Asks how to import, giving the caller a distinct result from each button: Replace returns Yes,
''' Merge returns No, and Cancel returns Cancel.
''' </summary>
Public Class DialogImport
    Private Sub btnReplace_Click(sender As Object, e As EventArgs) Handles btnReplace.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnMerge_Click(sender As Object, e As EventArgs) Handles btnMerge.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
