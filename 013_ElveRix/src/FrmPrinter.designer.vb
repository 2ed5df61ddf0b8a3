<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrinter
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
        Me.components = New System.ComponentModel.Container()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("เครื่องพิมพ์รายงาน", 0)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("เครื่องพิมพ์ใบเสร็จ", 0)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("เครื่องพิมพ์ลาเบล", 0)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("เครื่องพิมพ์เอกสารทั่วไป", 0)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("เครื่องพิมพ์บัตร", 0)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrinter))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lsvType = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lsvPrinter = New System.Windows.Forms.ListView()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnSave)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(586, 216)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(478, 20)
        Me.lblTitle.Text = "ตั้งค่าเครื่องพิมพ์"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lsvType)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 0, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(180, 180)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ประเภทเครื่องพิมพ์"
        '
        'lsvType
        '
        Me.lsvType.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lsvType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvType.HideSelection = False
        ListViewItem1.Tag = "report"
        ListViewItem2.Tag = "slip"
        ListViewItem3.Tag = "label"
        ListViewItem4.Tag = "general"
        ListViewItem5.Tag = "card"
        Me.lsvType.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5})
        Me.lsvType.Location = New System.Drawing.Point(4, 16)
        Me.lsvType.MultiSelect = False
        Me.lsvType.Name = "lsvType"
        Me.lsvType.Size = New System.Drawing.Size(172, 160)
        Me.lsvType.SmallImageList = Me.ImageList1
        Me.lsvType.TabIndex = 4
        Me.lsvType.UseCompatibleStateImageBehavior = False
        Me.lsvType.View = System.Windows.Forms.View.List
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Printer.png")
        Me.ImageList1.Images.SetKeyName(1, "Default Printer.png")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lsvPrinter)
        Me.GroupBox2.Location = New System.Drawing.Point(188, 4)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 0, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(392, 180)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ประเภทเครื่องพิมพ์"
        '
        'lsvPrinter
        '
        Me.lsvPrinter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvPrinter.Location = New System.Drawing.Point(4, 16)
        Me.lsvPrinter.MultiSelect = False
        Me.lsvPrinter.Name = "lsvPrinter"
        Me.lsvPrinter.Size = New System.Drawing.Size(384, 160)
        Me.lsvPrinter.SmallImageList = Me.ImageList1
        Me.lsvPrinter.TabIndex = 4
        Me.lsvPrinter.UseCompatibleStateImageBehavior = False
        Me.lsvPrinter.View = System.Windows.Forms.View.List
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.Location = New System.Drawing.Point(248, 184)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(92, 28)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'FrmPrinter
        '
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(590, 240)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPrinter"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ตั้งค่าเครื่องพิมพ์"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lsvType As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lsvPrinter As System.Windows.Forms.ListView
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
