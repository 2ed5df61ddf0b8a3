<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits BelsaVik.BaseForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.BorderTopPanel = New System.Windows.Forms.Panel()
        Me.BorderTopLeftPanel = New System.Windows.Forms.Panel()
        Me.BorderTopRightPanel = New System.Windows.Forms.Panel()
        Me.BorderBottomPanel = New System.Windows.Forms.Panel()
        Me.BorderBottomLeftPanel = New System.Windows.Forms.Panel()
        Me.BorderBottomRightPanel = New System.Windows.Forms.Panel()
        Me.BorderLeftPanel = New System.Windows.Forms.Panel()
        Me.BorderRightPanel = New System.Windows.Forms.Panel()
        Me.pnlShortcut = New System.Windows.Forms.Panel()
        Me.btnShortcut = New System.Windows.Forms.Button()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DdddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DddddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DdddddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrffffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.uscTaskbar = New ElveRix.UscMainTaskbar()
        Me.uscHeader = New ElveRix.UscMainHeader()
        Me.UscRoundMenu1 = New ElveRix.UscRoundMenu()
        Me.BorderTopPanel.SuspendLayout()
        Me.BorderBottomPanel.SuspendLayout()
        Me.pnlShortcut.SuspendLayout()
        Me.SuspendLayout()
        '
        'BorderTopPanel
        '
        Me.BorderTopPanel.Controls.Add(Me.BorderTopLeftPanel)
        Me.BorderTopPanel.Controls.Add(Me.BorderTopRightPanel)
        Me.BorderTopPanel.Cursor = System.Windows.Forms.Cursors.SizeNS
        resources.ApplyResources(Me.BorderTopPanel, "BorderTopPanel")
        Me.BorderTopPanel.Name = "BorderTopPanel"
        '
        'BorderTopLeftPanel
        '
        Me.BorderTopLeftPanel.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        resources.ApplyResources(Me.BorderTopLeftPanel, "BorderTopLeftPanel")
        Me.BorderTopLeftPanel.Name = "BorderTopLeftPanel"
        '
        'BorderTopRightPanel
        '
        Me.BorderTopRightPanel.Cursor = System.Windows.Forms.Cursors.SizeNESW
        resources.ApplyResources(Me.BorderTopRightPanel, "BorderTopRightPanel")
        Me.BorderTopRightPanel.Name = "BorderTopRightPanel"
        '
        'BorderBottomPanel
        '
        Me.BorderBottomPanel.Controls.Add(Me.BorderBottomLeftPanel)
        Me.BorderBottomPanel.Controls.Add(Me.BorderBottomRightPanel)
        Me.BorderBottomPanel.Cursor = System.Windows.Forms.Cursors.SizeNS
        resources.ApplyResources(Me.BorderBottomPanel, "BorderBottomPanel")
        Me.BorderBottomPanel.Name = "BorderBottomPanel"
        '
        'BorderBottomLeftPanel
        '
        Me.BorderBottomLeftPanel.Cursor = System.Windows.Forms.Cursors.SizeNESW
        resources.ApplyResources(Me.BorderBottomLeftPanel, "BorderBottomLeftPanel")
        Me.BorderBottomLeftPanel.Name = "BorderBottomLeftPanel"
        '
        'BorderBottomRightPanel
        '
        Me.BorderBottomRightPanel.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        resources.ApplyResources(Me.BorderBottomRightPanel, "BorderBottomRightPanel")
        Me.BorderBottomRightPanel.Name = "BorderBottomRightPanel"
        '
        'BorderLeftPanel
        '
        Me.BorderLeftPanel.Cursor = System.Windows.Forms.Cursors.SizeWE
        resources.ApplyResources(Me.BorderLeftPanel, "BorderLeftPanel")
        Me.BorderLeftPanel.Name = "BorderLeftPanel"
        '
        'BorderRightPanel
        '
        Me.BorderRightPanel.Cursor = System.Windows.Forms.Cursors.SizeWE
        resources.ApplyResources(Me.BorderRightPanel, "BorderRightPanel")
        Me.BorderRightPanel.Name = "BorderRightPanel"
        '
        'pnlShortcut
        '
        resources.ApplyResources(Me.pnlShortcut, "pnlShortcut")
        Me.pnlShortcut.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlShortcut.Controls.Add(Me.btnShortcut)
        Me.pnlShortcut.Name = "pnlShortcut"
        '
        'btnShortcut
        '
        Me.btnShortcut.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        resources.ApplyResources(Me.btnShortcut, "btnShortcut")
        Me.btnShortcut.Name = "btnShortcut"
        Me.btnShortcut.UseVisualStyleBackColor = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'DdddToolStripMenuItem
        '
        Me.DdddToolStripMenuItem.Name = "DdddToolStripMenuItem"
        resources.ApplyResources(Me.DdddToolStripMenuItem, "DdddToolStripMenuItem")
        '
        'DddddToolStripMenuItem
        '
        Me.DddddToolStripMenuItem.Name = "DddddToolStripMenuItem"
        resources.ApplyResources(Me.DddddToolStripMenuItem, "DddddToolStripMenuItem")
        '
        'DdddddToolStripMenuItem
        '
        Me.DdddddToolStripMenuItem.Name = "DdddddToolStripMenuItem"
        resources.ApplyResources(Me.DdddddToolStripMenuItem, "DdddddToolStripMenuItem")
        '
        'DrffffToolStripMenuItem
        '
        Me.DrffffToolStripMenuItem.Name = "DrffffToolStripMenuItem"
        resources.ApplyResources(Me.DrffffToolStripMenuItem, "DrffffToolStripMenuItem")
        '
        'uscTaskbar
        '
        resources.ApplyResources(Me.uscTaskbar, "uscTaskbar")
        Me.uscTaskbar.Name = "uscTaskbar"
        '
        'uscHeader
        '
        resources.ApplyResources(Me.uscHeader, "uscHeader")
        Me.uscHeader.Name = "uscHeader"
        '
        'UscRoundMenu1
        '
        resources.ApplyResources(Me.UscRoundMenu1, "UscRoundMenu1")
        Me.UscRoundMenu1.Name = "UscRoundMenu1"
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.uscTaskbar)
        Me.Controls.Add(Me.pnlShortcut)
        Me.Controls.Add(Me.uscHeader)
        Me.Controls.Add(Me.BorderLeftPanel)
        Me.Controls.Add(Me.BorderRightPanel)
        Me.Controls.Add(Me.BorderBottomPanel)
        Me.Controls.Add(Me.BorderTopPanel)
        Me.IsMdiContainer = True
        Me.Name = "FrmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.BorderTopPanel.ResumeLayout(False)
        Me.BorderBottomPanel.ResumeLayout(False)
        Me.pnlShortcut.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BorderTopPanel As System.Windows.Forms.Panel
    Friend WithEvents BorderTopLeftPanel As System.Windows.Forms.Panel
    Friend WithEvents BorderTopRightPanel As System.Windows.Forms.Panel
    Friend WithEvents BorderBottomPanel As System.Windows.Forms.Panel
    Friend WithEvents BorderBottomLeftPanel As System.Windows.Forms.Panel
    Friend WithEvents BorderBottomRightPanel As System.Windows.Forms.Panel
    Friend WithEvents BorderLeftPanel As System.Windows.Forms.Panel
    Friend WithEvents BorderRightPanel As System.Windows.Forms.Panel
    Friend WithEvents pnlShortcut As System.Windows.Forms.Panel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DdddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DddddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DdddddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrffffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uscTaskbar As ElveRix.UscMainTaskbar
    Friend WithEvents UscRoundMenu1 As ElveRix.UscRoundMenu
    Friend WithEvents uscHeader As ElveRix.UscMainHeader
    Friend WithEvents btnShortcut As System.Windows.Forms.Button
End Class
