Public NotInheritable Class FrmRvfSetCharExp
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 6
    Friend DelimitChar As String
    Public Sub New()
        InitializeComponent()
        Load_Charsetting()
        Me.btnSave.Select()
    End Sub

    Private Sub Load_Charsetting()
        ' Falls back to tab when nothing is stored. Any other stored value selects Other and fills
        ' the box.
        Dim cvc As String = GetSetting("belsavik3_0", "setting", "rvfdelimitchar", Microsoft.VisualBasic.vbTab)
        Select Case cvc
            Case Microsoft.VisualBasic.vbTab
                rbtTab.Checked = True
            Case Else
                rbtOther.Checked = True
                txtOtherChr.Text = cvc
        End Select
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Me.DelimitChar = ""
        Select Case True
            Case rbtTab.Checked
                Me.DelimitChar = Microsoft.VisualBasic.vbTab
            Case Else
                ' Trimming turns a space delimiter into an empty string, and that is saved. The
                ' text may also be longer than one character.
                Me.DelimitChar = txtOtherChr.Text.Trim
        End Select
        SaveSetting("belsavik3_0", "setting", "rvfdelimitchar", Me.DelimitChar)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
