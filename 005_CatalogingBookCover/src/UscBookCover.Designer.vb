<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UscBookCover
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnCover = New System.Windows.Forms.Button()
        Me.wbsCover = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'btnCover
        '
        Me.btnCover.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCover.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCover.FlatAppearance.BorderSize = 0
        Me.btnCover.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCover.Font = New System.Drawing.Font("Marlett", 9.0!)
        Me.btnCover.Location = New System.Drawing.Point(120, 140)
        Me.btnCover.Name = "btnCover"
        Me.btnCover.Size = New System.Drawing.Size(17, 17)
        Me.btnCover.TabIndex = 0
        Me.btnCover.Text = "6"
        Me.btnCover.UseVisualStyleBackColor = False
        '
        'wbsCover
        '
        Me.wbsCover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbsCover.IsWebBrowserContextMenuEnabled = False
        Me.wbsCover.Location = New System.Drawing.Point(1, 1)
        Me.wbsCover.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbsCover.Name = "wbsCover"
        Me.wbsCover.ScrollBarsEnabled = False
        Me.wbsCover.Size = New System.Drawing.Size(134, 154)
        Me.wbsCover.TabIndex = 3
        Me.wbsCover.WebBrowserShortcutsEnabled = False
        '
        'UscBookCover
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.btnCover)
        Me.Controls.Add(Me.wbsCover)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "UscBookCover"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(136, 156)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCover As System.Windows.Forms.Button
    Friend WithEvents wbsCover As System.Windows.Forms.WebBrowser

End Class
