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
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Incomplete authority records")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Create authority record")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Search authority records")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Manage category")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Manage Authority Tag")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Manage authority link data")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMenu))
        Me.treMenu = New System.Windows.Forms.TreeView
        Me.imlMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'treMenu
        '
        Me.treMenu.BackColor = System.Drawing.SystemColors.Control
        Me.treMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.treMenu.CausesValidation = False
        Me.treMenu.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.treMenu.FullRowSelect = True
        Me.treMenu.ImageIndex = 0
        Me.treMenu.ImageList = Me.imlMenu
        Me.treMenu.ItemHeight = 23
        Me.treMenu.Location = New System.Drawing.Point(0, 28)
        Me.treMenu.Name = "treMenu"
        TreeNode1.Name = "mnuDashBoard"
        TreeNode1.Text = "Incomplete authority records"
        TreeNode2.Name = "mnuCreateAuth"
        TreeNode2.Text = "Create authority record"
        TreeNode3.Name = "mnuSearchAuth"
        TreeNode3.Text = "Search authority records"
        TreeNode4.Name = "mnuCategory"
        TreeNode4.Text = "Manage category"
        TreeNode5.Name = "mnuTag"
        TreeNode5.Text = "Manage Authority Tag"
        TreeNode6.Name = "mnuLinkTag"
        TreeNode6.Text = "Manage authority link data"
        Me.treMenu.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6})
        Me.treMenu.SelectedImageIndex = 0
        Me.treMenu.ShowLines = False
        Me.treMenu.Size = New System.Drawing.Size(216, 433)
        Me.treMenu.TabIndex = 4
        '
        'imlMenu
        '
        Me.imlMenu.ImageStream = CType(resources.GetObject("imlMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMenu.Images.SetKeyName(0, "Actions-go-next-view-icon.png")
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Menu
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Image = My.Resources.Resources.Authority_Control16x16
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 28)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "    Authority Control"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(216, 461)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.treMenu)
        Me.Name = "FrmMenu"
        Me.ShowIcon = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents treMenu As System.Windows.Forms.TreeView
    Friend WithEvents imlMenu As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
