Imports BelsaVik

''' <summary>
''' Settings menu: the font size of the program's windows. The size is kept in LocalSettings
''' (FontSize, which the language switch also applies to each form it reloads) and applied at once
''' to the main window and every window open in it.
''' </summary>
Public NotInheritable Class FrmFontSize

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        nudFontSize.Value = CDec(LocalSettings.Default.FontSize)
    End Sub

    Private Sub nudFontSize_ValueChanged(sender As Object, e As EventArgs) Handles nudFontSize.ValueChanged
        lblSample.Font = New Font(lblSample.Font.FontFamily, nudFontSize.Value)
    End Sub

    Private Sub btnDefault_Click(sender As Object, e As EventArgs) Handles btnDefault.Click
        nudFontSize.Value = CDec(PublicVar.DefaultFontSize)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        LocalSettings.Default.FontSize = nudFontSize.Value
        LocalSettings.Default.Save()

        Dim main As Form = PublicVar.MainForm
        FormLanguageSwitchSingleton.Instance.ChangeFormFont(main, New Font(main.Font.FontFamily, LocalSettings.Default.FontSize, main.Font.Style))
        DialogResult = DialogResult.OK
    End Sub
End Class
