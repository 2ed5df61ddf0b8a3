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
        Me.tvPOMenu = New System.Windows.Forms.TreeView()
        Me.imlMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tvPOMenu
        '
        Me.tvPOMenu.BackColor = System.Drawing.SystemColors.Control
        Me.tvPOMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvPOMenu.CausesValidation = False
        resources.ApplyResources(Me.tvPOMenu, "tvPOMenu")
        Me.tvPOMenu.FullRowSelect = True
        Me.tvPOMenu.ImageList = Me.imlMenu
        Me.tvPOMenu.ItemHeight = 23
        Me.tvPOMenu.Name = "tvPOMenu"
        Me.tvPOMenu.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("tvPOMenu.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes1"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes2"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes3"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes4"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes5"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes6"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes7"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes8"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes9"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvPOMenu.Nodes10"), System.Windows.Forms.TreeNode)})
        Me.tvPOMenu.ShowLines = False
        '
        'imlMenu
        '
        Me.imlMenu.ImageStream = CType(resources.GetObject("imlMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMenu.Images.SetKeyName(0, "rightarrow1.png")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Name = "Label1"
        '
        'FrmMenu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tvPOMenu)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmMenu"
        Me.ShowIcon = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvPOMenu As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents imlMenu As System.Windows.Forms.ImageList
End Class
