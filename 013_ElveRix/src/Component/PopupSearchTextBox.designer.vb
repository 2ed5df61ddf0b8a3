Namespace Component
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PopupSearchTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridBaseStyle1 As DevComponents.DotNetBar.Controls.GridBaseStyle = New DevComponents.DotNetBar.Controls.GridBaseStyle()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsTampil = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtIsian = New System.Windows.Forms.TextBox()
        Me.DGV = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.cms.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsMenu})
        Me.cms.Name = "cms"
        Me.cms.ShowImageMargin = False
        Me.cms.Size = New System.Drawing.Size(121, 48)
        '
        'cmsTampil
        '
        Me.cmsTampil.Name = "cmsTampil"
        Me.cmsTampil.Size = New System.Drawing.Size(180, 22)
        Me.cmsTampil.Text = "Tampil Full"
        '
        'cmsInput
        '
        Me.cmsInput.Name = "cmsInput"
        Me.cmsInput.Size = New System.Drawing.Size(180, 22)
        Me.cmsInput.Text = "Input Data"
        '
        'cmsMenu
        '
        Me.cmsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsInput, Me.cmsTampil})
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(120, 22)
        Me.cmsMenu.Text = "Menu"
        '
        'txtIsian
        '
        Me.txtIsian.BackColor = System.Drawing.Color.Transparent
        Me.txtIsian.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIsian.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtIsian.Location = New System.Drawing.Point(0, 0)
        Me.txtIsian.Name = "txtIsian"
        Me.txtIsian.Size = New System.Drawing.Size(383, 13)
        Me.txtIsian.TabIndex = 2
        '
        'DGV
        '
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DGV.Location = New System.Drawing.Point(0, 13)
        Me.DGV.Name = "DGV"
        GridBaseStyle1.BorderColor = System.Drawing.Color.LightBlue
        GridBaseStyle1.ForeColor = System.Drawing.Color.Black
        GridBaseStyle1.ReadOnly = True
        GridBaseStyle1.SelectionBackColor = System.Drawing.Color.LightGray
        Me.DGV.Styles.DefaultStyle = GridBaseStyle1
        Me.DGV.TabIndex = 5
        '
        'PopupSearchTextBox
        '
        Me.ContextMenuStrip = Me.cms
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.txtIsian)
        Me.Name = "PopupSearchTextBox"
        Me.Size = New System.Drawing.Size(383, 148)
        Me.cms.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents cms As System.Windows.Forms.ContextMenuStrip
    Public WithEvents cmsTampil As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsInput As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtIsian As System.Windows.Forms.TextBox
    Public WithEvents DGV As DevComponents.DotNetBar.Controls.DataGridViewX
    Public WithEvents cmsMenu As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
