<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManage5XX2
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvHeading = New System.Windows.Forms.DataGridView()
        Me.HdTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GBDDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HdIndc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HdData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HdRealData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvBroader = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BtTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtIndc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtIndc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtAuthId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnDelCheckBroader = New System.Windows.Forms.Button()
        Me.btnAddBorader = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnDelAllBroader = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvNarrower = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NtTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NtIndc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NtIndc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NtContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NtAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnDelCheckNarrower = New System.Windows.Forms.Button()
        Me.btnAddNarrower = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDelAllNarrower = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvRelated = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.RtTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RtIndc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RtIndc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RtContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RtAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnDelCheckRelated = New System.Windows.Forms.Button()
        Me.btnAddRelated = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnDelAllRelate = New System.Windows.Forms.Button()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvHeading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvBroader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvNarrower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvRelated, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(719, 519)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(478, 20)
        Me.lblTitle.Text = "AuthFrmManage5XX2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(704, 44)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Main Heading"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvHeading)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(698, 22)
        Me.Panel1.TabIndex = 0
        '
        'dgvHeading
        '
        Me.dgvHeading.AllowUserToAddRows = False
        Me.dgvHeading.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeading.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHeading.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHeading.BackgroundColor = System.Drawing.Color.White
        Me.dgvHeading.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeading.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvHeading.ColumnHeadersVisible = False
        Me.dgvHeading.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HdTag, Me.GBDDetail, Me.HdIndc2, Me.HdData, Me.HdRealData})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeading.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvHeading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHeading.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHeading.Location = New System.Drawing.Point(0, 0)
        Me.dgvHeading.MultiSelect = False
        Me.dgvHeading.Name = "dgvHeading"
        Me.dgvHeading.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeading.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvHeading.RowHeadersVisible = False
        Me.dgvHeading.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvHeading.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeading.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvHeading.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHeading.Size = New System.Drawing.Size(698, 22)
        Me.dgvHeading.TabIndex = 24
        '
        'HdTag
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Blue
        Me.HdTag.DefaultCellStyle = DataGridViewCellStyle5
        Me.HdTag.HeaderText = ""
        Me.HdTag.Name = "HdTag"
        Me.HdTag.ReadOnly = True
        Me.HdTag.Width = 40
        '
        'GBDDetail
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GBDDetail.DefaultCellStyle = DataGridViewCellStyle6
        Me.GBDDetail.FillWeight = 27.34205!
        Me.GBDDetail.HeaderText = ""
        Me.GBDDetail.Name = "GBDDetail"
        Me.GBDDetail.ReadOnly = True
        Me.GBDDetail.Width = 20
        '
        'HdIndc2
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HdIndc2.DefaultCellStyle = DataGridViewCellStyle8
        Me.HdIndc2.HeaderText = ""
        Me.HdIndc2.Name = "HdIndc2"
        Me.HdIndc2.ReadOnly = True
        Me.HdIndc2.Width = 20
        '
        'HdData
        '
        Me.HdData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.HdData.FillWeight = 146.28!
        Me.HdData.HeaderText = ""
        Me.HdData.Name = "HdData"
        Me.HdData.ReadOnly = True
        '
        'HdRealData
        '
        Me.HdRealData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.HdRealData.FillWeight = 126.378!
        Me.HdRealData.HeaderText = ""
        Me.HdRealData.Name = "HdRealData"
        Me.HdRealData.ReadOnly = True
        Me.HdRealData.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(705, 414)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "See also from tracing fields"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(699, 392)
        Me.Panel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TabControl1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(699, 392)
        Me.Panel4.TabIndex = 26
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(699, 392)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvBroader)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(691, 363)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Broader term"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvBroader
        '
        Me.dgvBroader.AllowUserToAddRows = False
        Me.dgvBroader.AllowUserToDeleteRows = False
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBroader.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvBroader.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvBroader.BackgroundColor = System.Drawing.Color.White
        Me.dgvBroader.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBroader.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvBroader.ColumnHeadersVisible = False
        Me.dgvBroader.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3, Me.BtTag, Me.BtIndc1, Me.BtIndc2, Me.BtContent, Me.BtAuthId, Me.DataGridViewImageColumn2})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBroader.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvBroader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBroader.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvBroader.Location = New System.Drawing.Point(3, 68)
        Me.dgvBroader.MultiSelect = False
        Me.dgvBroader.Name = "dgvBroader"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBroader.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBroader.RowHeadersVisible = False
        Me.dgvBroader.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvBroader.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBroader.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvBroader.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBroader.Size = New System.Drawing.Size(685, 292)
        Me.dgvBroader.TabIndex = 63
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Column1"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Width = 20
        '
        'BtTag
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Blue
        Me.BtTag.DefaultCellStyle = DataGridViewCellStyle14
        Me.BtTag.HeaderText = ""
        Me.BtTag.Name = "BtTag"
        Me.BtTag.Width = 40
        '
        'BtIndc1
        '
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtIndc1.DefaultCellStyle = DataGridViewCellStyle16
        Me.BtIndc1.FillWeight = 27.34205!
        Me.BtIndc1.HeaderText = ""
        Me.BtIndc1.Name = "BtIndc1"
        Me.BtIndc1.Width = 20
        '
        'BtIndc2
        '
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtIndc2.DefaultCellStyle = DataGridViewCellStyle12
        Me.BtIndc2.HeaderText = ""
        Me.BtIndc2.Name = "BtIndc2"
        Me.BtIndc2.Width = 20
        '
        'BtContent
        '
        Me.BtContent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.BtContent.FillWeight = 146.28!
        Me.BtContent.HeaderText = ""
        Me.BtContent.Name = "BtContent"
        '
        'BtAuthId
        '
        Me.BtAuthId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.BtAuthId.FillWeight = 126.378!
        Me.BtAuthId.HeaderText = ""
        Me.BtAuthId.Name = "BtAuthId"
        Me.BtAuthId.Visible = False
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Width = 20
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.btnDelCheckBroader)
        Me.Panel3.Controls.Add(Me.btnAddBorader)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.btnDelAllBroader)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(685, 65)
        Me.Panel3.TabIndex = 59
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.Location = New System.Drawing.Point(2, 60)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(680, 1)
        Me.Label6.TabIndex = 59
        '
        'btnDelCheckBroader
        '
        Me.btnDelCheckBroader.BackColor = System.Drawing.Color.Transparent
        Me.btnDelCheckBroader.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelCheckBroader.FlatAppearance.BorderSize = 0
        Me.btnDelCheckBroader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelCheckBroader.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelCheckBroader.Image = My.Resources.Resources.DeleteCheck24
        Me.btnDelCheckBroader.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelCheckBroader.Location = New System.Drawing.Point(104, 1)
        Me.btnDelCheckBroader.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDelCheckBroader.Name = "btnDelCheckBroader"
        Me.btnDelCheckBroader.Size = New System.Drawing.Size(52, 56)
        Me.btnDelCheckBroader.TabIndex = 56
        Me.btnDelCheckBroader.Text = "Delete checked"
        Me.btnDelCheckBroader.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelCheckBroader.UseVisualStyleBackColor = False
        '
        'btnAddBorader
        '
        Me.btnAddBorader.BackColor = System.Drawing.Color.Transparent
        Me.btnAddBorader.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddBorader.FlatAppearance.BorderSize = 0
        Me.btnAddBorader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddBorader.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddBorader.Image = My.Resources.Resources.AddCrossRef24
        Me.btnAddBorader.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddBorader.Location = New System.Drawing.Point(1, 1)
        Me.btnAddBorader.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnAddBorader.Name = "btnAddBorader"
        Me.btnAddBorader.Size = New System.Drawing.Size(52, 56)
        Me.btnAddBorader.TabIndex = 51
        Me.btnAddBorader.Text = "Add cross ref"
        Me.btnAddBorader.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddBorader.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Location = New System.Drawing.Point(53, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 50)
        Me.Label4.TabIndex = 53
        '
        'btnDelAllBroader
        '
        Me.btnDelAllBroader.BackColor = System.Drawing.Color.Transparent
        Me.btnDelAllBroader.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelAllBroader.FlatAppearance.BorderSize = 0
        Me.btnDelAllBroader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelAllBroader.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAllBroader.Image = My.Resources.Resources.DeleteAll24
        Me.btnDelAllBroader.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelAllBroader.Location = New System.Drawing.Point(52, 1)
        Me.btnDelAllBroader.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDelAllBroader.Name = "btnDelAllBroader"
        Me.btnDelAllBroader.Size = New System.Drawing.Size(52, 56)
        Me.btnDelAllBroader.TabIndex = 55
        Me.btnDelAllBroader.Text = "Delete all record"
        Me.btnDelAllBroader.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelAllBroader.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvNarrower)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(363, 0)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Narrower term"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvNarrower
        '
        Me.dgvNarrower.AllowUserToAddRows = False
        Me.dgvNarrower.AllowUserToDeleteRows = False
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNarrower.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvNarrower.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvNarrower.BackgroundColor = System.Drawing.Color.White
        Me.dgvNarrower.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNarrower.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvNarrower.ColumnHeadersVisible = False
        Me.dgvNarrower.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.NtTag, Me.NtIndc1, Me.NtIndc2, Me.NtContent, Me.NtAuthID, Me.Column3})
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNarrower.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvNarrower.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvNarrower.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvNarrower.Location = New System.Drawing.Point(3, 68)
        Me.dgvNarrower.MultiSelect = False
        Me.dgvNarrower.Name = "dgvNarrower"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNarrower.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvNarrower.RowHeadersVisible = False
        Me.dgvNarrower.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvNarrower.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNarrower.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvNarrower.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNarrower.Size = New System.Drawing.Size(357, 0)
        Me.dgvNarrower.TabIndex = 62
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Column1"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 20
        '
        'NtTag
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Blue
        Me.NtTag.DefaultCellStyle = DataGridViewCellStyle20
        Me.NtTag.HeaderText = ""
        Me.NtTag.Name = "NtTag"
        Me.NtTag.Width = 40
        '
        'NtIndc1
        '
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NtIndc1.DefaultCellStyle = DataGridViewCellStyle21
        Me.NtIndc1.FillWeight = 27.34205!
        Me.NtIndc1.HeaderText = ""
        Me.NtIndc1.Name = "NtIndc1"
        Me.NtIndc1.Width = 20
        '
        'NtIndc2
        '
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NtIndc2.DefaultCellStyle = DataGridViewCellStyle22
        Me.NtIndc2.HeaderText = ""
        Me.NtIndc2.Name = "NtIndc2"
        Me.NtIndc2.Width = 20
        '
        'NtContent
        '
        Me.NtContent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NtContent.FillWeight = 146.28!
        Me.NtContent.HeaderText = ""
        Me.NtContent.Name = "NtContent"
        '
        'NtAuthID
        '
        Me.NtAuthID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NtAuthID.FillWeight = 126.378!
        Me.NtAuthID.HeaderText = ""
        Me.NtAuthID.Name = "NtAuthID"
        Me.NtAuthID.Visible = False
        '
        'Column3
        '
        Me.Column3.HeaderText = ""
        Me.Column3.Image = My.Resources.Resources.GridDelete16
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 20
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.btnDelCheckNarrower)
        Me.Panel5.Controls.Add(Me.btnAddNarrower)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.btnDelAllNarrower)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(357, 65)
        Me.Panel5.TabIndex = 61
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Location = New System.Drawing.Point(2, 60)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(352, 1)
        Me.Label5.TabIndex = 58
        '
        'btnDelCheckNarrower
        '
        Me.btnDelCheckNarrower.BackColor = System.Drawing.Color.Transparent
        Me.btnDelCheckNarrower.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelCheckNarrower.FlatAppearance.BorderSize = 0
        Me.btnDelCheckNarrower.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelCheckNarrower.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelCheckNarrower.Image = My.Resources.Resources.DeleteCheck24
        Me.btnDelCheckNarrower.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelCheckNarrower.Location = New System.Drawing.Point(104, 1)
        Me.btnDelCheckNarrower.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDelCheckNarrower.Name = "btnDelCheckNarrower"
        Me.btnDelCheckNarrower.Size = New System.Drawing.Size(52, 56)
        Me.btnDelCheckNarrower.TabIndex = 56
        Me.btnDelCheckNarrower.Text = "Delete checked"
        Me.btnDelCheckNarrower.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelCheckNarrower.UseVisualStyleBackColor = False
        '
        'btnAddNarrower
        '
        Me.btnAddNarrower.BackColor = System.Drawing.Color.Transparent
        Me.btnAddNarrower.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddNarrower.FlatAppearance.BorderSize = 0
        Me.btnAddNarrower.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddNarrower.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNarrower.Image = My.Resources.Resources.AddCrossRef24
        Me.btnAddNarrower.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddNarrower.Location = New System.Drawing.Point(1, 1)
        Me.btnAddNarrower.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnAddNarrower.Name = "btnAddNarrower"
        Me.btnAddNarrower.Size = New System.Drawing.Size(52, 56)
        Me.btnAddNarrower.TabIndex = 51
        Me.btnAddNarrower.Text = "Add cross ref"
        Me.btnAddNarrower.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddNarrower.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(53, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1, 50)
        Me.Label1.TabIndex = 53
        '
        'btnDelAllNarrower
        '
        Me.btnDelAllNarrower.BackColor = System.Drawing.Color.Transparent
        Me.btnDelAllNarrower.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelAllNarrower.FlatAppearance.BorderSize = 0
        Me.btnDelAllNarrower.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelAllNarrower.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAllNarrower.Image = My.Resources.Resources.DeleteAll24
        Me.btnDelAllNarrower.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelAllNarrower.Location = New System.Drawing.Point(52, 1)
        Me.btnDelAllNarrower.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDelAllNarrower.Name = "btnDelAllNarrower"
        Me.btnDelAllNarrower.Size = New System.Drawing.Size(52, 56)
        Me.btnDelAllNarrower.TabIndex = 55
        Me.btnDelAllNarrower.Text = "Delete all record"
        Me.btnDelAllNarrower.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelAllNarrower.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvRelated)
        Me.TabPage3.Controls.Add(Me.Panel6)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(363, 0)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Related term"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvRelated
        '
        Me.dgvRelated.AllowUserToAddRows = False
        Me.dgvRelated.AllowUserToDeleteRows = False
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRelated.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvRelated.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvRelated.BackgroundColor = System.Drawing.Color.White
        Me.dgvRelated.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRelated.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvRelated.ColumnHeadersVisible = False
        Me.dgvRelated.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.RtTag, Me.RtIndc1, Me.RtIndc2, Me.RtContent, Me.RtAuthID, Me.DataGridViewImageColumn1})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRelated.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvRelated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRelated.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvRelated.Location = New System.Drawing.Point(0, 64)
        Me.dgvRelated.MultiSelect = False
        Me.dgvRelated.Name = "dgvRelated"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRelated.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvRelated.RowHeadersVisible = False
        Me.dgvRelated.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvRelated.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRelated.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvRelated.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRelated.Size = New System.Drawing.Size(363, 0)
        Me.dgvRelated.TabIndex = 62
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Column1"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Width = 20
        '
        'RtTag
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Blue
        Me.RtTag.DefaultCellStyle = DataGridViewCellStyle26
        Me.RtTag.HeaderText = ""
        Me.RtTag.Name = "RtTag"
        Me.RtTag.Width = 40
        '
        'RtIndc1
        '
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RtIndc1.DefaultCellStyle = DataGridViewCellStyle27
        Me.RtIndc1.FillWeight = 27.34205!
        Me.RtIndc1.HeaderText = ""
        Me.RtIndc1.Name = "RtIndc1"
        Me.RtIndc1.Width = 20
        '
        'RtIndc2
        '
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RtIndc2.DefaultCellStyle = DataGridViewCellStyle28
        Me.RtIndc2.HeaderText = ""
        Me.RtIndc2.Name = "RtIndc2"
        Me.RtIndc2.ReadOnly = True
        Me.RtIndc2.Width = 20
        '
        'RtContent
        '
        Me.RtContent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RtContent.FillWeight = 146.28!
        Me.RtContent.HeaderText = ""
        Me.RtContent.Name = "RtContent"
        '
        'RtAuthID
        '
        Me.RtAuthID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RtAuthID.FillWeight = 126.378!
        Me.RtAuthID.HeaderText = ""
        Me.RtAuthID.Name = "RtAuthID"
        Me.RtAuthID.Visible = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 20
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.btnDelCheckRelated)
        Me.Panel6.Controls.Add(Me.btnAddRelated)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.btnDelAllRelate)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(363, 64)
        Me.Panel6.TabIndex = 63
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.Location = New System.Drawing.Point(4, 60)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(352, 1)
        Me.Label3.TabIndex = 57
        '
        'btnDelCheckRelated
        '
        Me.btnDelCheckRelated.BackColor = System.Drawing.Color.Transparent
        Me.btnDelCheckRelated.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelCheckRelated.FlatAppearance.BorderSize = 0
        Me.btnDelCheckRelated.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelCheckRelated.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelCheckRelated.Image = My.Resources.Resources.DeleteCheck24
        Me.btnDelCheckRelated.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelCheckRelated.Location = New System.Drawing.Point(109, 1)
        Me.btnDelCheckRelated.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDelCheckRelated.Name = "btnDelCheckRelated"
        Me.btnDelCheckRelated.Size = New System.Drawing.Size(52, 56)
        Me.btnDelCheckRelated.TabIndex = 56
        Me.btnDelCheckRelated.Text = "Delete checked"
        Me.btnDelCheckRelated.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelCheckRelated.UseVisualStyleBackColor = False
        '
        'btnAddRelated
        '
        Me.btnAddRelated.BackColor = System.Drawing.Color.Transparent
        Me.btnAddRelated.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddRelated.FlatAppearance.BorderSize = 0
        Me.btnAddRelated.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddRelated.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddRelated.Image = My.Resources.Resources.AddCrossRef24
        Me.btnAddRelated.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddRelated.Location = New System.Drawing.Point(1, 1)
        Me.btnAddRelated.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnAddRelated.Name = "btnAddRelated"
        Me.btnAddRelated.Size = New System.Drawing.Size(52, 56)
        Me.btnAddRelated.TabIndex = 51
        Me.btnAddRelated.Text = "Add Creoo ref"
        Me.btnAddRelated.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddRelated.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Location = New System.Drawing.Point(56, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1, 50)
        Me.Label2.TabIndex = 53
        '
        'btnDelAllRelate
        '
        Me.btnDelAllRelate.BackColor = System.Drawing.Color.Transparent
        Me.btnDelAllRelate.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelAllRelate.FlatAppearance.BorderSize = 0
        Me.btnDelAllRelate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelAllRelate.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAllRelate.Image = My.Resources.Resources.DeleteAll24
        Me.btnDelAllRelate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelAllRelate.Location = New System.Drawing.Point(57, 1)
        Me.btnDelAllRelate.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDelAllRelate.Name = "btnDelAllRelate"
        Me.btnDelAllRelate.Size = New System.Drawing.Size(52, 56)
        Me.btnDelAllRelate.TabIndex = 55
        Me.btnDelAllRelate.Text = "Delete all record"
        Me.btnDelAllRelate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelAllRelate.UseVisualStyleBackColor = False
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(640, 484)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 28)
        Me.btnCancle.TabIndex = 30
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(572, 484)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 28)
        Me.btnOK.TabIndex = 29
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'mnuInd
        '
        Me.mnuInd.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mnuInd.Name = "mnuInd"
        Me.mnuInd.Size = New System.Drawing.Size(61, 4)
        '
        'AuthFrmManage5XX2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 543)
        Me.Name = "AuthFrmManage5XX2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmManage5XX2"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvHeading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvBroader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvNarrower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvRelated, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvHeading As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnDelCheckBroader As System.Windows.Forms.Button
    Friend WithEvents btnDelAllBroader As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAddBorader As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvNarrower As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnDelCheckNarrower As System.Windows.Forms.Button
    Friend WithEvents btnAddNarrower As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDelAllNarrower As System.Windows.Forms.Button
    Friend WithEvents dgvRelated As System.Windows.Forms.DataGridView
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnDelCheckRelated As System.Windows.Forms.Button
    Friend WithEvents btnAddRelated As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDelAllRelate As System.Windows.Forms.Button
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NtTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NtIndc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NtIndc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NtContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NtAuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents HdTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GBDDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HdIndc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HdData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HdRealData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents RtTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RtIndc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RtIndc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RtContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RtAuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mnuInd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dgvBroader As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BtTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtIndc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtIndc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtAuthId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
End Class
