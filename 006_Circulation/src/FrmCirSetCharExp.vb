''' <summary>
''' Asks for the delimiter of an exported CSV file: tab or another character, remembered in the
''' registry (cirdelimitchar).
''' </summary>
Public Class FrmCirSetCharExp
    Friend DelimitChar As String

    Public Sub New()
        InitializeComponent()
        Dim saved As String = GetSetting("belsavik3_0", "setting", "cirdelimitchar", vbTab)
        If saved = vbTab Then
            rbtTab.Checked = True
        Else
            rbtOther.Checked = True
            txtOtherChr.Text = saved
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        DelimitChar = If(rbtTab.Checked, vbTab, txtOtherChr.Text.Trim)
        If DelimitChar = "" Then
            MessageBox.Show(getMessage("โปรดระบุตัวคั่น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtOtherChr.Select()
            Exit Sub
        End If
        SaveSetting("belsavik3_0", "setting", "cirdelimitchar", DelimitChar)
        DialogResult = DialogResult.OK
    End Sub
End Class
