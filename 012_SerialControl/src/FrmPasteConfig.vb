' Dialog that edits the paste replacement settings in LocalSettings. The constructor copies the
' saved values into the controls. The radio buttons switch which input is enabled. OK writes type
' "1" with the text, or type "2" with the numeric value, saves and closes.
Imports BelsaVik


Public NotInheritable Class FrmPasteConfig
    Private Const formID As Integer = 76

    Public Sub New()
        InitializeComponent()

        loadTabCopy()
    End Sub

    Private Sub loadTabCopy()
        ' A non-numeric saved value, or one outside the numeric control's range, makes the
        ' assignment fail silently, but the checkbox line still runs.
        On Error Resume Next
        ' Any other stored type leaves the controls as the designer set them.
        Select Case (LocalSettings.Default.CatRepaceSFType)
            Case "1"
                rdoChar.Checked = True
                tbxReplaceChar.Enabled = True
                tbxReplaceChar.Text = LocalSettings.Default.CatRepaceSF

            Case "2"
                rdoAscii.Checked = True
                nudReplaceAscii.Enabled = True
                nudReplaceAscii.Value = CDec(LocalSettings.Default.CatRepaceSF)
        End Select

        cbxExclude9xx.Checked = LocalSettings.Default.CatExclude9xx
    End Sub


    Private Sub rdoChar_CheckedChanged(sender As Object, e As EventArgs) Handles rdoChar.CheckedChanged
        tbxReplaceChar.Enabled = rdoChar.Checked
    End Sub

    Private Sub rdoAscii_CheckedChanged(sender As Object, e As EventArgs) Handles rdoAscii.CheckedChanged
        nudReplaceAscii.Enabled() = rdoAscii.Checked
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If rdoChar.Checked = True Then
            LocalSettings.Default.CatRepaceSFType = "1"
            LocalSettings.Default.CatRepaceSF = tbxReplaceChar.Text
        Else
            LocalSettings.Default.CatRepaceSFType = "2"
            ' For example, 65 is stored as "65" and read back through CDec.
            LocalSettings.Default.CatRepaceSF = nudReplaceAscii.Value.ToString
        End If

        LocalSettings.Default.CatExclude9xx = cbxExclude9xx.Checked

        LocalSettings.Default.Save()

        Me.Close()
    End Sub

End Class
