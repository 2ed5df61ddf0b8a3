<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenu
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ' Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMenu))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LblSrlModule = New System.Windows.Forms.Label
        Me.treMenu = New System.Windows.Forms.TreeView
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1rightarrow.png")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.SystemColors.Menu
        Me.Panel1.Controls.Add(Me.LblSrlModule)
        Me.Panel1.Name = "Panel1"
        '
        'LblSrlModule
        '
        resources.ApplyResources(Me.LblSrlModule, "LblSrlModule")
        Me.LblSrlModule.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblSrlModule.Name = "LblSrlModule"
        '
        'treMenu
        '
        resources.ApplyResources(Me.treMenu, "treMenu")
        Me.treMenu.BackColor = System.Drawing.SystemColors.Menu
        Me.treMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.treMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.treMenu.FullRowSelect = True
        Me.treMenu.ImageList = Me.ImageList1
        Me.treMenu.LineColor = System.Drawing.Color.White
        Me.treMenu.Name = "treMenu"
        Me.treMenu.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("treMenu.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes1"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes2"), System.Windows.Forms.TreeNode), CType(resources.GetObject("treMenu.Nodes3"), System.Windows.Forms.TreeNode)})
        Me.treMenu.ShowLines = False
        '
        'FrmMenu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Menu
        Me.Controls.Add(Me.treMenu)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmMenu"
        Me.ShowIcon = False
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents treMenu As System.Windows.Forms.TreeView
    Friend WithEvents LblSrlModule As System.Windows.Forms.Label
#End Region
End Class
