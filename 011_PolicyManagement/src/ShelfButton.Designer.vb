Partial Class ShelfButton
    Inherits System.Windows.Forms.Button

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        '
        'ShelfButton
        '
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As New System.Windows.Forms.ToolTip

End Class
