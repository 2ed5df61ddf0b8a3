''' <summary>
''' Lets the user pick the export delimiter, either a tab or typed text, and saves it under the same
''' settings key the constructor reads, so the dialog reopens on the last choice. The caller reads
''' DelimitChar once the dialog returns OK.
''' </summary>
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
        ' With nothing saved yet, the default is a tab, so the Tab option starts selected.
        Dim cvc As String = GetSetting("belsavik3_0", "setting", "rvfdelimitchar", Microsoft.VisualBasic.vbTab)
        ' Any saved value other than exactly a tab selects Other and appears in the text box.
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
                ' A delimiter of only spaces is kept as entered, and an empty box falls back to tab.
                ' The text may also be longer than one character.
                Me.DelimitChar = txtOtherChr.Text.Trim
                If Me.DelimitChar.Length = 0 Then Me.DelimitChar = txtOtherChr.Text
                If Me.DelimitChar.Length = 0 Then Me.DelimitChar = Microsoft.VisualBasic.vbTab
        End Select
        ' The value is saved before the dialog closes, so the next Load_Charsetting shows it.
        SaveSetting("belsavik3_0", "setting", "rvfdelimitchar", Me.DelimitChar)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
