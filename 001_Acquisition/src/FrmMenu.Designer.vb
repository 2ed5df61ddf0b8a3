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
        Me.trvMenu = New System.Windows.Forms.TreeView()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'trvMenu
        '
        resources.ApplyResources(Me.trvMenu, "trvMenu")
        Me.trvMenu.BackColor = System.Drawing.SystemColors.Menu
        Me.trvMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvMenu.FullRowSelect = True
        Me.trvMenu.HideSelection = False
        Me.trvMenu.ImageList = Me.imgList
        Me.trvMenu.ItemHeight = 23
        Me.trvMenu.Name = "trvMenu"
        Me.trvMenu.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("trvMenu.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes1"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes2"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes3"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes4"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes5"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes6"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes7"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes8"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes9"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes10"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes11"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes12"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes13"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes14"), System.Windows.Forms.TreeNode), CType(resources.GetObject("trvMenu.Nodes15"), System.Windows.Forms.TreeNode)})
        Me.trvMenu.ShowLines = False
        Me.trvMenu.ShowNodeToolTips = True
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "1rightarrow.png")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Menu
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Image = My.Resources.Resources.Acguisition16x16
        Me.Label1.Name = "Label1"
        '
        'FrmMenu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.Controls.Add(Me.trvMenu)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmMenu"
        Me.ShowIcon = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trvMenu As System.Windows.Forms.TreeView
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
