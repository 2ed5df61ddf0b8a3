''' <summary>
''' Edits a 24-character fixed-width leader string in a dialog. The constructor only stores the
''' string, Refresh splits it at fixed offsets into labels and combo boxes, and getLeader rebuilds
''' the string from the controls' current text. Save and Cancel only set the dialog result, so the
''' caller reads getLeader after an OK result.
''' </summary>
Public Class FrmHdLeader
    Const formID As Integer = 5

    Dim _leader As String

    Public Sub New(ByVal leader As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _leader = leader

    End Sub

    Public ReadOnly Property getLeader As String
        Get
            Return marshalLeader()
        End Get
    End Property

    Public Overrides Sub Refresh()
        setLeader(_leader)
    End Sub

    Private Sub setLeader(ByVal leader As String)

        ' On Error Resume Next lets a short string fill only the fields it reaches: with a
        ' 10-character input, the fields from offset 10 on keep their earlier values. FindString
        ' returns -1 when nothing matches, which clears that combo's selection.
        On Error Resume Next
        lbl00_04.Text = leader.Substring(0, 5)
        lbl05.Text = leader.Substring(5, 1)
        cmb06.SelectedIndex = cmb06.FindString(leader.Substring(6, 1))

        lbl07_08.Text = leader.Substring(7, 2)
        cmb09.SelectedIndex = cmb09.FindString(leader.Substring(9, 1))

        lbl10.Text = leader.Substring(10, 1)
        lbl11.Text = leader.Substring(11, 1)
        lbl12_16.Text = leader.Substring(12, 5)

        cmb17.SelectedIndex = cmb17.FindString(leader.Substring(17, 1))
        cmb18.SelectedIndex = cmb18.FindString(leader.Substring(18, 1))

        lbl19.Text = leader.Substring(19, 1)
        lbl20_23.Text = leader.Substring(20, 4)
    End Sub
    Private Function marshalLeader() As String
        marshalLeader = ""

        ' Each field is padded with spaces and then cut to its width, so the result is always 24
        ' characters. For example, the label text "AB" at width 5 becomes "AB   ", and longer text
        ' is truncated.
        marshalLeader &= (lbl00_04.Text & "     ").Substring(0, 5)
        marshalLeader &= (lbl05.Text & " ").Substring(0, 1)
        marshalLeader &= (cmb06.Text & " ").Substring(0, 1)
        marshalLeader &= (lbl07_08.Text & " ").Substring(0, 2)
        marshalLeader &= (cmb09.Text & " ").Substring(0, 1)
        marshalLeader &= (lbl10.Text & " ").Substring(0, 1)
        marshalLeader &= (lbl11.Text & " ").Substring(0, 1)
        marshalLeader &= (lbl12_16.Text & "     ").Substring(0, 5)
        marshalLeader &= (cmb17.Text & " ").Substring(0, 1)
        marshalLeader &= (cmb18.Text & " ").Substring(0, 1)
        marshalLeader &= (lbl19.Text & " ").Substring(0, 1)
        marshalLeader &= (lbl20_23.Text & "    ").Substring(0, 4)
    End Function
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
