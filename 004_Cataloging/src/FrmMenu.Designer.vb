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
        Me.treMenu = New System.Windows.Forms.TreeView()
        Me.imlMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'treMenu
        '
        resources.ApplyResources(Me.treMenu, "treMenu")
        Me.treMenu.BackColor = System.Drawing.SystemColors.Menu
        Me.treMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.treMenu.FullRowSelect = True
        Me.treMenu.ImageList = Me.imlMenu
        Me.treMenu.ItemHeight = 23
        Me.treMenu.Name = "treMenu"
        Me.treMenu.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("treMenu.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes1"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes2"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes3"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes4"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes5"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes6"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes7"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes8"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes9"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes10"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes11"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes12"), System.Windows.Forms.TreeNode)})
        Me.treMenu.ShowLines = False
        '
        'imlMenu
        '
        Me.imlMenu.ImageStream = CType(resources.GetObject("imlMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMenu.Images.SetKeyName(0, "1rightarrow.png")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Menu
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Name = "Label1"
        '
        'FrmMenu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.Controls.Add(Me.treMenu)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmMenu"
        Me.ShowIcon = False
        Me.Tag = "1"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents treMenu As System.Windows.Forms.TreeView
    Friend WithEvents imlMenu As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
