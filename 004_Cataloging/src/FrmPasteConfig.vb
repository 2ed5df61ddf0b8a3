''' <summary>
''' Dialog that loads three local settings into its controls when constructed and writes them back
''' when OK is clicked. The replacement value is either literal text or a numeric code, and two
''' radio buttons pick which; each button enables only its own input box. OK stores the chosen type,
''' the value and the checkbox state, saves the settings, then closes the form.
''' </summary>
Public NotInheritable Class FrmPasteConfig
    Private Const formID As Integer = 10

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        loadTabCopy()
    End Sub

    Private Sub loadTabCopy()
        ' Any failing statement is skipped. For example, a type "2" value that CDec cannot convert
        ' leaves the numeric box at its designer default.
        On Error Resume Next
        ' Only "1" and "2" are recognised. Any other stored type leaves both radio buttons and
        ' both inputs as the designer set them.
        Select Case BelsaVik.LocalSettings.Default.CatRepaceSFType
            Case "1"
                rdoChar.Checked = True
                tbxReplaceChar.Enabled = True
                tbxReplaceChar.Text = BelsaVik.LocalSettings.Default.CatRepaceSF
            Case "2"
                rdoAscii.Checked = True
                nudReplaceAscii.Enabled = True
                nudReplaceAscii.Value = CDec(BelsaVik.LocalSettings.Default.CatRepaceSF)
        End Select
        cbxExclude9xx.Checked = BelsaVik.LocalSettings.Default.CatExclude9xx
    End Sub

    Private Sub rdoChar_CheckedChanged(sender As Object, e As EventArgs) Handles rdoChar.CheckedChanged
        tbxReplaceChar.Enabled = rdoChar.Checked
    End Sub

    Private Sub rdoAscii_CheckedChanged(sender As Object, e As EventArgs) Handles rdoAscii.CheckedChanged
        nudReplaceAscii.Enabled = rdoAscii.Checked
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If rdoChar.Checked Then
            BelsaVik.LocalSettings.Default.CatRepaceSFType = "1"
            BelsaVik.LocalSettings.Default.CatRepaceSF = tbxReplaceChar.Text
        Else
            BelsaVik.LocalSettings.Default.CatRepaceSFType = "2"
            ' The decimal is stored as text so that loadTabCopy can read it back with CDec under
            ' type "2".
            BelsaVik.LocalSettings.Default.CatRepaceSF = nudReplaceAscii.Value.ToString
        End If
        BelsaVik.LocalSettings.Default.CatExclude9xx = cbxExclude9xx.Checked
        BelsaVik.LocalSettings.Default.Save()

        Me.Close()
    End Sub
End Class
