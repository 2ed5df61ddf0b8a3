<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<ComponentModel.Browsable(False)> _
Partial Class FrmFullBookCover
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFullBookCover))
        Me.wbsCover = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'wbsCover
        '
        resources.ApplyResources(Me.wbsCover, "wbsCover")
        Me.wbsCover.IsWebBrowserContextMenuEnabled = False
        Me.wbsCover.Name = "wbsCover"
        Me.wbsCover.ScrollBarsEnabled = False
        Me.wbsCover.WebBrowserShortcutsEnabled = False
        '
        'FrmFullBookCover
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.wbsCover)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmFullBookCover"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbsCover As System.Windows.Forms.WebBrowser
End Class
