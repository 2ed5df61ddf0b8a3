<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFullCover
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.wbsCover = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'wbsCover
        '
        Me.wbsCover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbsCover.IsWebBrowserContextMenuEnabled = False
        Me.wbsCover.Location = New System.Drawing.Point(0, 0)
        Me.wbsCover.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbsCover.Name = "wbsCover"
        Me.wbsCover.ScrollBarsEnabled = False
        Me.wbsCover.Size = New System.Drawing.Size(514, 527)
        Me.wbsCover.TabIndex = 1
        Me.wbsCover.WebBrowserShortcutsEnabled = False
        '
        'FrmFullBookCover
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(514, 527)
        Me.Controls.Add(Me.wbsCover)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmFullBookCover"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "รูปปก"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbsCover As System.Windows.Forms.WebBrowser
End Class
