Imports BelsaVik

''' <summary>
''' Settings menu: how this computer sends e-mail, kept in LocalSettings (UseGMail).
''' </summary>
Public NotInheritable Class FrmEmail

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        chkUseGMail.Checked = LocalSettings.Default.UseGMail
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        LocalSettings.Default.UseGMail = chkUseGMail.Checked
        LocalSettings.Default.Save()
        DialogResult = DialogResult.OK
    End Sub
End Class
