''' <summary>
''' Dialog for editing the title of one pin. The constructor finds the pin by ID, fills the text box
''' with its title and shows its icon. After Save returns OK, the caller reads the edited text
''' through getTitle.
''' </summary>
Public NotInheritable Class FrmPinEditor
    Public Sub New(ByVal PinID As Integer)
        'init
        Me.InitializeComponent()

        ' First throws if no entry has this PinID, so the caller must pass an ID that exists in
        ' userPinMenu.
        Dim ps As BelsaVik.ShortcutForm.UserPinInfo = BelsaVik.ShortcutForm.userPinMenu.First(Function(o) o.PinID = PinID)
        Me.txtTitle.Text = ps.Title

        Dim iconResMgr As System.Resources.ResourceManager = New System.Resources.ResourceManager("ElveRix.ShortcutIcon", GetType(My.Resources.ShortcutIcon).Assembly)
        ' The icon name comes from the matching entry in allPinMenu, and that list must hold the
        ' same PinID.
        Dim s As BelsaVik.ShortcutForm.ShortcutInfo = BelsaVik.ShortcutForm.allPinMenu.First(Function(o) o.PinID = ps.PinID)
        ptbPinIcon.Image = iconResMgr.GetObject(s.IconName)
        If ptbPinIcon.Image IsNot Nothing Then
            ' An image larger than the box in either dimension is zoomed to fit. A smaller image
            ' keeps its natural size and is centred.
            If ptbPinIcon.Image.Width > ptbPinIcon.Width OrElse _
               ptbPinIcon.Image.Height > ptbPinIcon.Height Then

                ptbPinIcon.SizeMode = PictureBoxSizeMode.Zoom
            Else
                ptbPinIcon.SizeMode = PictureBoxSizeMode.CenterImage
            End If
        End If

    End Sub


    Public ReadOnly Property getTitle() As String
        Get
            Return Me.txtTitle.Text
        End Get
    End Property


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Setting DialogResult closes a form shown with ShowDialog and hands this value back to
        ' the caller.
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
