''' <summary>
''' A settings dialog for replacement and exclusion options, which it keeps in the VB application
''' settings store under "belsavik3_0". The constructor copies the stored values into the controls,
''' and the radio-button handlers keep the matching input enabled. The OK button writes the controls
''' back under the same section and key names and closes the form.
''' </summary>
Public Class FrmSetupWrkSt
    Const formID As Int32 = 56 'fill in the form number of each function
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadTabCopy()
    End Sub
    Private Sub loadTabCopy()
        '设置IF替代

        On Error Resume Next

        ' Any stored type other than "1" or "2" leaves both radios as designed.
        Select Case GetSetting("belsavik3_0", "catsetting", "RepaceSFType", "")
            Case "1"
                rdoChar.Checked = True
                tbxReplaceChar.Enabled = True
                tbxReplaceChar.Text = GetSetting("belsavik3_0", "catsetting", "ReplaceSF", "")
            Case "2"
                rdoAscii.Checked = True
                nudReplaceAscii.Enabled = True
                nudReplaceAscii.Value = GetSetting("belsavik3_0", "catsetting", "ReplaceSF", "")
        End Select

        '设置以9开头的SP号
        cbxExclude9xx.Checked = IIf(GetSetting("belsavik3_0", "catsetting", "Exclude9xx", "") = "1", True, False)
        ' Exclude773 is read from "srlIndexSetting", the section the save uses.
        cbxExclude773.Checked = IIf(GetSetting("belsavik3_0", "srlIndexSetting", "Exclude773", "") = "1", True, False)
    End Sub

    Private Sub rdoChar_CheckedChanged(sender As Object, e As EventArgs) Handles rdoChar.CheckedChanged
        tbxReplaceChar.Enabled = rdoChar.Checked
    End Sub
    Private Sub rdoAscii_CheckedChanged(sender As Object, e As EventArgs) Handles rdoAscii.CheckedChanged
        nudReplaceAscii.Enabled = rdoAscii.Checked
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Unless rdoChar is checked, type "2" and the numeric value are saved.
        If rdoChar.Checked Then
            SaveSetting("belsavik3_0", "catsetting", "RepaceSFType", "1")
            SaveSetting("belsavik3_0", "catsetting", "ReplaceSF", tbxReplaceChar.Text)
        Else
            SaveSetting("belsavik3_0", "catsetting", "RepaceSFType", "2")
            SaveSetting("belsavik3_0", "catsetting", "ReplaceSF", nudReplaceAscii.Value.ToString())
        End If
        ' Flags are stored as "1" or "0", and loading treats only "1" as checked.
        SaveSetting("belsavik3_0", "catsetting", "Exclude9xx", IIf(cbxExclude9xx.Checked, "1", "0").ToString)
        SaveSetting("belsavik3_0", "srlIndexSetting", "Exclude773", IIf(cbxExclude773.Checked, "1", "0").ToString)


        Me.Close()

    End Sub

End Class
