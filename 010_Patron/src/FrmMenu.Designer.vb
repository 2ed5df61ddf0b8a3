<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenu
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMenu))
        Me.tvPTMenu = New System.Windows.Forms.TreeView()
        Me.imlMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.lblModuleName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tvPTMenu
        '
        resources.ApplyResources(Me.tvPTMenu, "tvPTMenu")
        Me.tvPTMenu.BackColor = System.Drawing.SystemColors.Menu
        Me.tvPTMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvPTMenu.FullRowSelect = True
        Me.tvPTMenu.ImageList = Me.imlMenu
        Me.tvPTMenu.ItemHeight = 23
        Me.tvPTMenu.Name = "tvPTMenu"
        Me.tvPTMenu.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("tvPTMenu.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPTMenu.Nodes1"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPTMenu.Nodes2"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPTMenu.Nodes3"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPTMenu.Nodes4"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPTMenu.Nodes5"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPTMenu.Nodes6"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPTMenu.Nodes7"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPTMenu.Nodes8"), System.Windows.Forms.TreeNode)})
        Me.tvPTMenu.ShowLines = False
        '
        'imlMenu
        '
        Me.imlMenu.ImageStream = CType(resources.GetObject("imlMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMenu.Images.SetKeyName(0, "rightarrow.png")
        '
        'lblModuleName
        '
        resources.ApplyResources(Me.lblModuleName, "lblModuleName")
        Me.lblModuleName.BackColor = System.Drawing.SystemColors.Menu
        Me.lblModuleName.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblModuleName.Name = "lblModuleName"
        '
        'FrmMenu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tvPTMenu)
        Me.Controls.Add(Me.lblModuleName)
        Me.Name = "FrmMenu"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvPTMenu As System.Windows.Forms.TreeView
    Friend WithEvents lblModuleName As System.Windows.Forms.Label
    Friend WithEvents imlMenu As System.Windows.Forms.ImageList

End Class
