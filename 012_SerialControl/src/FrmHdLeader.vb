''' <summary>
''' Splits a fixed-width 24-character leader string across labels and combo boxes, and rebuilds it
''' from them. The constructor only stores the string, and Refresh pushes it into the controls.
''' getLeader reads the controls at call time, so user combo choices are included. Save and Cancel
''' only set DialogResult for a modal caller.
''' </summary>
Public Class FrmHdLeader
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 5

    Private _leader As String

    Public Sub New(ByVal leader As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _leader = leader

    End Sub

    Public ReadOnly Property getLeader() As String
        Get
            Return marshalLeader()
        End Get
    End Property

    Public Overrides Sub Refresh()
        setLeader(_leader)
    End Sub

    Private Sub setLeader(ByVal leader As String)
        ' Under On Error Resume Next, a leader shorter than 24 characters makes each out-of-range
        ' Substring fail, and only that control is skipped, keeping its previous value.
        On Error Resume Next
        lbl00_04.Text = leader.Substring(0, 5)
        ' FindString returns -1 when no item starts with the character, and that index clears the
        ' selection.
        cmb05.SelectedIndex = cmb05.FindString(leader.Substring(5, 1))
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
        Dim leader As String = ""

        ' Each field is space-padded and then cut to its width, so the result is always 24
        ' characters; for example, "123" becomes "123  ".
        leader += (lbl00_04.Text + "     ").Substring(0, 5)
        leader += (cmb05.Text + " ").Substring(0, 1)
        leader += (cmb06.Text + " ").Substring(0, 1)
        leader += (lbl07_08.Text + " ").Substring(0, 2)
        leader += (cmb09.Text + " ").Substring(0, 1)
        leader += (lbl10.Text + " ").Substring(0, 1)
        leader += (lbl11.Text + " ").Substring(0, 1)
        leader += (lbl12_16.Text + "     ").Substring(0, 5)
        leader += (cmb17.Text + " ").Substring(0, 1)
        leader += (cmb18.Text + " ").Substring(0, 1)
        leader += (lbl19.Text + " ").Substring(0, 1)
        leader += (lbl20_23.Text + "    ").Substring(0, 4)

        Return leader
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
