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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("สถานะเครื่องแม่ข่าย")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("จัดการเครื่องลูกข่าย")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bibliographic")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Holdings")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Journal")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Authority")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("รายการแก้ไขระเบียน", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4, TreeNode5, TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("การเข้าใช้งานระบบ")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("รายการระงับการใช้งาน")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("รายการไฟล์อัพโหลด")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("รายการตรวจสอบ URL (856)")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ส่งออกระเบียน")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("จัดการพื้นที่ให้บริการ")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("สถานะการให้บริการ")
        Me.imlMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.treMenu = New System.Windows.Forms.TreeView()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlMenu
        '
        Me.imlMenu.ImageStream = CType(resources.GetObject("imlMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMenu.Images.SetKeyName(0, "1rightarrow.png")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(214, 28)
        Me.Panel1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Menu
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!)
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "    Administrative"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'treMenu
        '
        Me.treMenu.BackColor = System.Drawing.SystemColors.Menu
        Me.treMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.treMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treMenu.ImageIndex = 0
        Me.treMenu.ImageList = Me.imlMenu
        Me.treMenu.Location = New System.Drawing.Point(0, 28)
        Me.treMenu.Name = "treMenu"
        TreeNode1.Name = "nodeServer"
        TreeNode1.Text = "สถานะเครื่องแม่ข่าย"
        TreeNode2.Name = "nodeclient"
        TreeNode2.Text = "จัดการเครื่องลูกข่าย"
        TreeNode3.Name = "nodeBib"
        TreeNode3.Text = "Bibliographic"
        TreeNode4.Name = "nodeHoldings"
        TreeNode4.Text = "Holdings"
        TreeNode5.Name = "nodeJournal"
        TreeNode5.Text = "Journal"
        TreeNode6.Name = "nodeAuthority"
        TreeNode6.Text = "Authority"
        TreeNode7.Name = "nodeEditList"
        TreeNode7.Text = "รายการแก้ไขระเบียน"
        TreeNode8.Name = "nodeUser"
        TreeNode8.Text = "การเข้าใช้งานระบบ"
        TreeNode9.Name = "nodeUserLock"
        TreeNode9.Text = "รายการระงับการใช้งาน"
        TreeNode10.Name = "nodeFileUpload"
        TreeNode10.Text = "รายการไฟล์อัพโหลด"
        TreeNode11.Name = "nodeElecLink"
        TreeNode11.Text = "รายการตรวจสอบ URL (856)"
        TreeNode12.Name = "nodeExportMarc"
        TreeNode12.Text = "ส่งออกระเบียน"
        TreeNode13.Name = "nodeZone"
        TreeNode13.Text = "จัดการพื้นที่ให้บริการ"
        TreeNode14.Name = "nodeCirMonitor"
        TreeNode14.Text = "สถานะการให้บริการ"
        Me.treMenu.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14})
        Me.treMenu.SelectedImageIndex = 0
        Me.treMenu.ShowLines = False
        Me.treMenu.ShowPlusMinus = False
        Me.treMenu.Size = New System.Drawing.Size(214, 466)
        Me.treMenu.TabIndex = 5
        '
        'FrmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(214, 494)
        Me.Controls.Add(Me.treMenu)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmMenu"
        Me.ShowIcon = False
        Me.Tag = "1"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imlMenu As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents treMenu As System.Windows.Forms.TreeView
End Class
