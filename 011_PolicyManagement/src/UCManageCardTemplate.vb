''' <summary>
''' Lets the user work with card templates from toolbar buttons and matching menu items, each pair
''' sharing one handler; creating a template opens FrmCardTemplate as a modal dialog.
''' </summary>
Public Class UCManageCardTemplate

    ''' <summary>
    ''' The button and the menu item both land here, so any change applies to both.
    ''' </summary>
    Private Sub btnNewCardTemplate_Click(sender As Object, e As EventArgs) Handles btnNewCardTemplate.Click, mnuCreateTemplate.Click
        Dim frm As New FrmCardTemplate
        If frm.ShowDialog = DialogResult.OK Then
        End If
    End Sub

    Private Sub btnEditCardTemplate_Click(sender As Object, e As EventArgs) Handles btnEditCardTemplate.Click, mnuEditTemplate.Click

    End Sub

    Private Sub btnDeleteCardTemplate_Click(sender As Object, e As EventArgs) Handles btnDeleteCardTemplate.Click, mnuDeleteTemplate.Click

    End Sub

    Private Sub btnSetCardDefault_Click(sender As Object, e As EventArgs) Handles btnSetCardDefault.Click, mnuSetDefaultTemplate.Click

    End Sub
End Class
