<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInvItem
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.flpItem = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.AutoScroll = True
        Me.pnlBackground.Controls.Add(Me.flpItem)
        Me.pnlBackground.Size = New System.Drawing.Size(754, 368)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(490, 20)
        Me.lblTitle.Text = "รายการทรัพยากร"
        '
        'flpItem
        '
        Me.flpItem.AutoScroll = True
        Me.flpItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpItem.Location = New System.Drawing.Point(2, 2)
        Me.flpItem.Name = "flpItem"
        Me.flpItem.Size = New System.Drawing.Size(750, 364)
        Me.flpItem.TabIndex = 0
        '
        'FrmInvItem
        '
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(758, 392)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MinimizeBox = False
        Me.Name = "FrmInvItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "รายการทรัพยากร"
        Me.pnlBackground.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flpItem As System.Windows.Forms.FlowLayoutPanel
End Class
