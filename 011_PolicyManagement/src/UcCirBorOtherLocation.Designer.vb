<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UcCirBorOtherLocation
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcCirBorOtherLocation))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TpPTtype = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.dgvSelectedPttype = New System.Windows.Forms.DataGridView()
        Me.colPttypename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPttypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPttype = New System.Windows.Forms.DataGridView()
        Me.Colallpttypename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colallpttypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOutAll = New System.Windows.Forms.Button()
        Me.ImgArrow = New System.Windows.Forms.ImageList(Me.components)
        Me.btnOut = New System.Windows.Forms.Button()
        Me.btnInAll = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnIn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblpttype = New System.Windows.Forms.Label()
        Me.tpItemClass = New System.Windows.Forms.TabPage()
        Me.dgvSelectedItemclass = New System.Windows.Forms.DataGridView()
        Me.colitemclassname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemclassid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvItemclass = New System.Windows.Forms.DataGridView()
        Me.colallitemclassname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colallitemclassid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblItemclass = New System.Windows.Forms.Label()
        Me.btnIOutAll = New System.Windows.Forms.Button()
        Me.btnIOut = New System.Windows.Forms.Button()
        Me.btnIInAll = New System.Windows.Forms.Button()
        Me.btnIIn = New System.Windows.Forms.Button()
        Me.TabControl2.SuspendLayout()
        Me.TpPTtype.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvSelectedPttype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPttype, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tpItemClass.SuspendLayout()
        CType(Me.dgvSelectedItemclass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemclass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TpPTtype)
        Me.TabControl2.Controls.Add(Me.tpItemClass)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(774, 403)
        Me.TabControl2.TabIndex = 1
        '
        'TpPTtype
        '
        Me.TpPTtype.Controls.Add(Me.Panel5)
        Me.TpPTtype.Controls.Add(Me.Panel1)
        Me.TpPTtype.Location = New System.Drawing.Point(4, 25)
        Me.TpPTtype.Name = "TpPTtype"
        Me.TpPTtype.Padding = New System.Windows.Forms.Padding(3)
        Me.TpPTtype.Size = New System.Drawing.Size(766, 374)
        Me.TpPTtype.TabIndex = 0
        Me.TpPTtype.Text = "ประเภทสมาชิก"
        Me.TpPTtype.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dgvSelectedPttype)
        Me.Panel5.Controls.Add(Me.dgvPttype)
        Me.Panel5.Controls.Add(Me.btnOutAll)
        Me.Panel5.Controls.Add(Me.btnOut)
        Me.Panel5.Controls.Add(Me.btnInAll)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.btnIn)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 39)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(760, 332)
        Me.Panel5.TabIndex = 1
        '
        'dgvSelectedPttype
        '
        Me.dgvSelectedPttype.AllowDrop = True
        Me.dgvSelectedPttype.AllowUserToAddRows = False
        Me.dgvSelectedPttype.AllowUserToDeleteRows = False
        Me.dgvSelectedPttype.AllowUserToOrderColumns = True
        Me.dgvSelectedPttype.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectedPttype.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSelectedPttype.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSelectedPttype.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectedPttype.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSelectedPttype.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelectedPttype.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPttypename, Me.colPttypeid})
        Me.dgvSelectedPttype.Location = New System.Drawing.Point(318, 22)
        Me.dgvSelectedPttype.MultiSelect = False
        Me.dgvSelectedPttype.Name = "dgvSelectedPttype"
        Me.dgvSelectedPttype.RowHeadersVisible = False
        Me.dgvSelectedPttype.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSelectedPttype.Size = New System.Drawing.Size(240, 269)
        Me.dgvSelectedPttype.TabIndex = 26
        '
        'colPttypename
        '
        Me.colPttypename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPttypename.DefaultCellStyle = DataGridViewCellStyle3
        Me.colPttypename.FillWeight = 50.0!
        Me.colPttypename.HeaderText = "ชื่อ"
        Me.colPttypename.Name = "colPttypename"
        Me.colPttypename.ReadOnly = True
        '
        'colPttypeid
        '
        Me.colPttypeid.HeaderText = "pttypeid"
        Me.colPttypeid.Name = "colPttypeid"
        Me.colPttypeid.Visible = False
        Me.colPttypeid.Width = 15
        '
        'dgvPttype
        '
        Me.dgvPttype.AllowDrop = True
        Me.dgvPttype.AllowUserToAddRows = False
        Me.dgvPttype.AllowUserToDeleteRows = False
        Me.dgvPttype.AllowUserToOrderColumns = True
        Me.dgvPttype.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPttype.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPttype.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvPttype.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPttype.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPttype.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPttype.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colallpttypename, Me.Colallpttypeid})
        Me.dgvPttype.Location = New System.Drawing.Point(37, 22)
        Me.dgvPttype.MultiSelect = False
        Me.dgvPttype.Name = "dgvPttype"
        Me.dgvPttype.RowHeadersVisible = False
        Me.dgvPttype.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPttype.Size = New System.Drawing.Size(233, 269)
        Me.dgvPttype.TabIndex = 25
        '
        'Colallpttypename
        '
        Me.Colallpttypename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Colallpttypename.DefaultCellStyle = DataGridViewCellStyle6
        Me.Colallpttypename.HeaderText = "ชื่อ"
        Me.Colallpttypename.Name = "Colallpttypename"
        Me.Colallpttypename.ReadOnly = True
        '
        'Colallpttypeid
        '
        Me.Colallpttypeid.HeaderText = "ID"
        Me.Colallpttypeid.Name = "Colallpttypeid"
        Me.Colallpttypeid.Visible = False
        '
        'btnOutAll
        '
        Me.btnOutAll.BackgroundImage = My.Resources.Resources.Arrow2
        Me.btnOutAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOutAll.ImageIndex = 3
        Me.btnOutAll.Location = New System.Drawing.Point(280, 166)
        Me.btnOutAll.Name = "btnOutAll"
        Me.btnOutAll.Size = New System.Drawing.Size(30, 30)
        Me.btnOutAll.TabIndex = 19
        Me.btnOutAll.UseVisualStyleBackColor = True
        '
        'ImgArrow
        '
        Me.ImgArrow.ImageStream = CType(resources.GetObject("ImgArrow.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgArrow.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgArrow.Images.SetKeyName(0, "rightarrow1.png")
        Me.ImgArrow.Images.SetKeyName(1, "rightarrow2.png")
        Me.ImgArrow.Images.SetKeyName(2, "leftarrow1.png")
        Me.ImgArrow.Images.SetKeyName(3, "leftarrow2.png")
        '
        'btnOut
        '
        Me.btnOut.BackgroundImage = My.Resources.Resources.Arrow3
        Me.btnOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOut.ImageIndex = 2
        Me.btnOut.Location = New System.Drawing.Point(280, 135)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(30, 30)
        Me.btnOut.TabIndex = 18
        Me.btnOut.UseVisualStyleBackColor = True
        '
        'btnInAll
        '
        Me.btnInAll.BackgroundImage = My.Resources.Resources.Arrow5
        Me.btnInAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInAll.Location = New System.Drawing.Point(280, 73)
        Me.btnInAll.Name = "btnInAll"
        Me.btnInAll.Size = New System.Drawing.Size(30, 30)
        Me.btnInAll.TabIndex = 17
        Me.btnInAll.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(315, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "ประเภทสมาชิกที่ให้บริการ"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(34, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "ประเภทสมาชิกทั้งหมด"
        '
        'btnIn
        '
        Me.btnIn.BackgroundImage = My.Resources.Resources.Arrow4
        Me.btnIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIn.ImageIndex = 0
        Me.btnIn.Location = New System.Drawing.Point(280, 104)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(30, 30)
        Me.btnIn.TabIndex = 14
        Me.btnIn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblpttype)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(760, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblpttype
        '
        Me.lblpttype.AutoSize = True
        Me.lblpttype.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblpttype.Location = New System.Drawing.Point(23, 10)
        Me.lblpttype.Name = "lblpttype"
        Me.lblpttype.Size = New System.Drawing.Size(360, 16)
        Me.lblpttype.TabIndex = 2
        Me.lblpttype.Text = "ประเภทสมาชิกที่ให้บริการยืมทรัพยากรข้ามสาขา ทั้งหมด 0 รายการ"
        '
        'tpItemClass
        '
        Me.tpItemClass.Controls.Add(Me.dgvSelectedItemclass)
        Me.tpItemClass.Controls.Add(Me.dgvItemclass)
        Me.tpItemClass.Controls.Add(Me.Label11)
        Me.tpItemClass.Controls.Add(Me.Label12)
        Me.tpItemClass.Controls.Add(Me.Panel4)
        Me.tpItemClass.Controls.Add(Me.btnIOutAll)
        Me.tpItemClass.Controls.Add(Me.btnIOut)
        Me.tpItemClass.Controls.Add(Me.btnIInAll)
        Me.tpItemClass.Controls.Add(Me.btnIIn)
        Me.tpItemClass.Location = New System.Drawing.Point(4, 25)
        Me.tpItemClass.Name = "tpItemClass"
        Me.tpItemClass.Padding = New System.Windows.Forms.Padding(3)
        Me.tpItemClass.Size = New System.Drawing.Size(766, 374)
        Me.tpItemClass.TabIndex = 1
        Me.tpItemClass.Text = "ประเภททรัพยากร"
        Me.tpItemClass.UseVisualStyleBackColor = True
        '
        'dgvSelectedItemclass
        '
        Me.dgvSelectedItemclass.AllowDrop = True
        Me.dgvSelectedItemclass.AllowUserToAddRows = False
        Me.dgvSelectedItemclass.AllowUserToDeleteRows = False
        Me.dgvSelectedItemclass.AllowUserToOrderColumns = True
        Me.dgvSelectedItemclass.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectedItemclass.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvSelectedItemclass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvSelectedItemclass.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectedItemclass.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvSelectedItemclass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelectedItemclass.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colitemclassname, Me.colitemclassid})
        Me.dgvSelectedItemclass.Location = New System.Drawing.Point(321, 61)
        Me.dgvSelectedItemclass.MultiSelect = False
        Me.dgvSelectedItemclass.Name = "dgvSelectedItemclass"
        Me.dgvSelectedItemclass.RowHeadersVisible = False
        Me.dgvSelectedItemclass.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSelectedItemclass.Size = New System.Drawing.Size(240, 269)
        Me.dgvSelectedItemclass.TabIndex = 34
        '
        'colitemclassname
        '
        Me.colitemclassname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colitemclassname.DefaultCellStyle = DataGridViewCellStyle9
        Me.colitemclassname.HeaderText = "ชื่อ"
        Me.colitemclassname.Name = "colitemclassname"
        Me.colitemclassname.ReadOnly = True
        '
        'colitemclassid
        '
        Me.colitemclassid.HeaderText = "ID"
        Me.colitemclassid.Name = "colitemclassid"
        Me.colitemclassid.Visible = False
        '
        'dgvItemclass
        '
        Me.dgvItemclass.AllowDrop = True
        Me.dgvItemclass.AllowUserToAddRows = False
        Me.dgvItemclass.AllowUserToDeleteRows = False
        Me.dgvItemclass.AllowUserToOrderColumns = True
        Me.dgvItemclass.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemclass.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvItemclass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvItemclass.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemclass.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvItemclass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemclass.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colallitemclassname, Me.colallitemclassid})
        Me.dgvItemclass.Location = New System.Drawing.Point(40, 61)
        Me.dgvItemclass.MultiSelect = False
        Me.dgvItemclass.Name = "dgvItemclass"
        Me.dgvItemclass.RowHeadersVisible = False
        Me.dgvItemclass.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItemclass.Size = New System.Drawing.Size(233, 269)
        Me.dgvItemclass.TabIndex = 33
        '
        'colallitemclassname
        '
        Me.colallitemclassname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colallitemclassname.DefaultCellStyle = DataGridViewCellStyle12
        Me.colallitemclassname.HeaderText = "ชื่อ"
        Me.colallitemclassname.Name = "colallitemclassname"
        Me.colallitemclassname.ReadOnly = True
        '
        'colallitemclassid
        '
        Me.colallitemclassid.HeaderText = "ID"
        Me.colallitemclassid.Name = "colallitemclassid"
        Me.colallitemclassid.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(318, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(158, 16)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "ประเภททรัพยากรที่ให้บริการ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(37, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(140, 16)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "ประเภททรัพยากรทั้งหมด"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblItemclass)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(760, 36)
        Me.Panel4.TabIndex = 1
        '
        'lblItemclass
        '
        Me.lblItemclass.AutoSize = True
        Me.lblItemclass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblItemclass.Location = New System.Drawing.Point(23, 10)
        Me.lblItemclass.Name = "lblItemclass"
        Me.lblItemclass.Size = New System.Drawing.Size(374, 16)
        Me.lblItemclass.TabIndex = 3
        Me.lblItemclass.Text = "ประเภททรัพยากรที่ให้บริการยืมทรัพยากรข้ามสาขา ทั้งหมด 0 รายการ"
        '
        'btnIOutAll
        '
        Me.btnIOutAll.BackgroundImage = My.Resources.Resources.Arrow2
        Me.btnIOutAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIOutAll.ImageIndex = 3
        Me.btnIOutAll.Location = New System.Drawing.Point(283, 205)
        Me.btnIOutAll.Name = "btnIOutAll"
        Me.btnIOutAll.Size = New System.Drawing.Size(30, 30)
        Me.btnIOutAll.TabIndex = 32
        Me.btnIOutAll.UseVisualStyleBackColor = True
        '
        'btnIOut
        '
        Me.btnIOut.BackgroundImage = My.Resources.Resources.Arrow3
        Me.btnIOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIOut.ImageIndex = 2
        Me.btnIOut.Location = New System.Drawing.Point(283, 174)
        Me.btnIOut.Name = "btnIOut"
        Me.btnIOut.Size = New System.Drawing.Size(30, 30)
        Me.btnIOut.TabIndex = 31
        Me.btnIOut.UseVisualStyleBackColor = True
        '
        'btnIInAll
        '
        Me.btnIInAll.BackgroundImage = My.Resources.Resources.Arrow5
        Me.btnIInAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIInAll.ImageIndex = 1
        Me.btnIInAll.Location = New System.Drawing.Point(283, 112)
        Me.btnIInAll.Name = "btnIInAll"
        Me.btnIInAll.Size = New System.Drawing.Size(30, 30)
        Me.btnIInAll.TabIndex = 30
        Me.btnIInAll.UseVisualStyleBackColor = True
        '
        'btnIIn
        '
        Me.btnIIn.BackgroundImage = My.Resources.Resources.Arrow4
        Me.btnIIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIIn.ImageIndex = 0
        Me.btnIIn.Location = New System.Drawing.Point(283, 143)
        Me.btnIIn.Name = "btnIIn"
        Me.btnIIn.Size = New System.Drawing.Size(30, 30)
        Me.btnIIn.TabIndex = 27
        Me.btnIIn.UseVisualStyleBackColor = True
        '
        'UcCirBorOtherLocation
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.TabControl2)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Name = "UcCirBorOtherLocation"
        Me.Size = New System.Drawing.Size(774, 403)
        Me.TabControl2.ResumeLayout(False)
        Me.TpPTtype.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgvSelectedPttype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPttype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpItemClass.ResumeLayout(False)
        Me.tpItemClass.PerformLayout()
        CType(Me.dgvSelectedItemclass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemclass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TpPTtype As System.Windows.Forms.TabPage
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents dgvSelectedPttype As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPttype As System.Windows.Forms.DataGridView
    Friend WithEvents Colallpttypename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colallpttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOutAll As System.Windows.Forms.Button
    Friend WithEvents btnOut As System.Windows.Forms.Button
    Friend WithEvents btnInAll As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnIn As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblpttype As System.Windows.Forms.Label
    Friend WithEvents tpItemClass As System.Windows.Forms.TabPage
    Friend WithEvents dgvSelectedItemclass As System.Windows.Forms.DataGridView
    Friend WithEvents colitemclassname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemclassid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvItemclass As System.Windows.Forms.DataGridView
    Friend WithEvents colallitemclassname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colallitemclassid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblItemclass As System.Windows.Forms.Label
    Friend WithEvents btnIOutAll As System.Windows.Forms.Button
    Friend WithEvents btnIOut As System.Windows.Forms.Button
    Friend WithEvents btnIInAll As System.Windows.Forms.Button
    Friend WithEvents btnIIn As System.Windows.Forms.Button
    Friend WithEvents colPttypename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImgArrow As System.Windows.Forms.ImageList

End Class
