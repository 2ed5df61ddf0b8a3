''' <summary>
''' A dialog that splits a 24-character leader string into fixed-position labels and combo boxes,
''' then rebuilds it from them. The constructor only stores the string; Refresh copies it into the
''' controls, so the controls show nothing of it until Refresh runs. getLeader reads the current
''' control texts back into one string. The Save and Cancel buttons set DialogResult, which closes
''' the form when it is shown modally.
''' </summary>
Public Class FrmIndxLeader
    Private Const formID As Integer = 5

    '取得時傳回的字串
    Dim _leader As String

    Sub New(ByVal leader As String)

        ' 設計工具需要此呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        _leader = leader

    End Sub
    Public ReadOnly Property getLeader As String
        Get
            Return marshalLeader()
        End Get
    End Property

    Overrides Sub Refresh()
        setLeader(_leader)
    End Sub

    'Parameters:
    '    [IN]  leader: Input leader string
    Private Sub setLeader(ByVal leader As String)

        ' A leader shorter than 24 characters makes the later Substring calls fail; each failing
        ' line is skipped, so those controls keep their previous values.
        On Error Resume Next
        'Array position starts from 0, first, setup sub array leader(0) - leader(4)
        lbl00_04.Text = leader.Substring(0, 5)
        lbl05.Text = leader.Substring(5, 1)
        ' FindString gives the first item starting with that character, or -1 if none, which
        ' leaves nothing selected.
        cmb06.SelectedIndex = cmb06.FindString(leader.Substring(6, 1))
        cmb07.SelectedIndex = cmb07.FindString(leader.Substring(7, 1))
        cmb08.SelectedIndex = cmb08.FindString(leader.Substring(8, 1))
        cmb09.SelectedIndex = cmb09.FindString(leader.Substring(9, 1))
        lbl10.Text = leader.Substring(10, 1)
        lbl11.Text = leader.Substring(11, 1)
        lbl12_16.Text = leader.Substring(12, 5)
        cmb17.SelectedIndex = cmb17.FindString(leader.Substring(17, 1))
        cmb18.SelectedIndex = cmb18.FindString(leader.Substring(18, 1))
        cmb19.SelectedIndex = cmb19.FindString(leader.Substring(19, 1))
        lbl20_23.Text = leader.Substring(20, 4)
    End Sub

    'Get value from controls and put them all together (total 24 length)
    Private Function marshalLeader() As String
        Dim getString As String = ""
        ' Each field is padded with spaces and then cut to its width, so empty text gives spaces
        ' and longer text is truncated; the widths add to 24.
        getString = getString & (lbl00_04.Text & "     ").Substring(0, 5)
        getString = getString & (lbl05.Text & " ").Substring(0, 1)
        getString = getString & (cmb06.Text & " ").Substring(0, 1)
        getString = getString & (cmb07.Text & " ").Substring(0, 1)
        getString = getString & (cmb08.Text & " ").Substring(0, 1)
        getString = getString & (cmb09.Text & " ").Substring(0, 1)
        getString = getString & (lbl10.Text & " ").Substring(0, 1)
        getString = getString & (lbl11.Text & " ").Substring(0, 1)
        getString = getString & (lbl12_16.Text & "     ").Substring(0, 5)
        getString = getString & (cmb17.Text & " ").Substring(0, 1)
        getString = getString & (cmb18.Text & " ").Substring(0, 1)
        getString = getString & (cmb19.Text & " ").Substring(0, 1)
        getString = getString & (lbl20_23.Text & "    ").Substring(0, 4)
        marshalLeader = getString
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
