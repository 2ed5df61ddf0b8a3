<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManage4xx2
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvSee = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SeeTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SeeIndc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SeeIndc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SeeContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SeeAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dell = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAddSeeHeading = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtAddSee = New System.Windows.Forms.TextBox()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvHeading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvSee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(680, 371)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(360, 20)
        Me.lblTitle.Text = "AuthFrmManage4xx2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(668, 44)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Main Heading"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvHeading)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(662, 14)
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeading.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHeading.ColumnHeadersVisible = False
        Me.dgvHeading.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HdTag, Me.GBDDetail, Me.HdIndc2, Me.HdData, Me.HdRealData})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeading.DefaultCellStyle = DataGridViewCellStyle3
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
        Me.dgvHeading.Size = New System.Drawing.Size(662, 14)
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
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.GBDDetail.DefaultCellStyle = DataGridViewCellStyle6
        Me.GBDDetail.FillWeight = 27.34205!
        Me.GBDDetail.HeaderText = ""
        Me.GBDDetail.Name = "GBDDetail"
        Me.GBDDetail.ReadOnly = True
        Me.GBDDetail.Width = 20
        '
        'HdIndc2
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.HdIndc2.DefaultCellStyle = DataGridViewCellStyle7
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
        Me.GroupBox2.Location = New System.Drawing.Point(4, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(668, 265)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "See from tracing fields"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel2.Location = New System.Drawing.Point(3, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(662, 235)
        Me.Panel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(662, 235)
        Me.Panel4.TabIndex = 26
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvSee)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(662, 235)
        Me.Panel3.TabIndex = 1
        '
        'dgvSee
        '
        Me.dgvSee.AllowUserToAddRows = False
        Me.dgvSee.AllowUserToDeleteRows = False
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSee.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvSee.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvSee.BackgroundColor = System.Drawing.Color.White
        Me.dgvSee.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSee.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvSee.ColumnHeadersVisible = False
        Me.dgvSee.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.SeeTag, Me.SeeIndc1, Me.SeeIndc2, Me.SeeContent, Me.SeeAuthID, Me.Dell})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSee.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvSee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSee.Location = New System.Drawing.Point(0, 36)
        Me.dgvSee.MultiSelect = False
        Me.dgvSee.Name = "dgvSee"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSee.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvSee.RowHeadersVisible = False
        Me.dgvSee.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSee.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSee.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSee.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSee.Size = New System.Drawing.Size(662, 199)
        Me.dgvSee.TabIndex = 61
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        Me.Column1.Width = 20
        '
        'SeeTag
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Blue
        Me.SeeTag.DefaultCellStyle = DataGridViewCellStyle12
        Me.SeeTag.HeaderText = ""
        Me.SeeTag.Name = "SeeTag"
        Me.SeeTag.Width = 40
        '
        'SeeIndc1
        '
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.SeeIndc1.DefaultCellStyle = DataGridViewCellStyle13
        Me.SeeIndc1.FillWeight = 27.34205!
        Me.SeeIndc1.HeaderText = ""
        Me.SeeIndc1.Name = "SeeIndc1"
        Me.SeeIndc1.Width = 20
        '
        'SeeIndc2
        '
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.SeeIndc2.DefaultCellStyle = DataGridViewCellStyle14
        Me.SeeIndc2.HeaderText = ""
        Me.SeeIndc2.Name = "SeeIndc2"
        Me.SeeIndc2.Width = 20
        '
        'SeeContent
        '
        Me.SeeContent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SeeContent.FillWeight = 146.28!
        Me.SeeContent.HeaderText = ""
        Me.SeeContent.Name = "SeeContent"
        '
        'SeeAuthID
        '
        Me.SeeAuthID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SeeAuthID.FillWeight = 126.378!
        Me.SeeAuthID.HeaderText = ""
        Me.SeeAuthID.Name = "SeeAuthID"
        Me.SeeAuthID.Visible = False
        '
        'Dell
        '
        Me.Dell.HeaderText = ""
        Me.Dell.Image = My.Resources.Resources.GridDelete16
        Me.Dell.Name = "Dell"
        Me.Dell.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dell.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Dell.Width = 20
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(662, 36)
        Me.Panel5.TabIndex = 38
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.24493!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 76.75507!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblAddSeeHeading, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAddSee, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(660, 32)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblAddSeeHeading
        '
        Me.lblAddSeeHeading.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAddSeeHeading.AutoSize = True
        Me.lblAddSeeHeading.Location = New System.Drawing.Point(3, 0)
        Me.lblAddSeeHeading.Name = "lblAddSeeHeading"
        Me.lblAddSeeHeading.Size = New System.Drawing.Size(133, 32)
        Me.lblAddSeeHeading.TabIndex = 39
        Me.lblAddSeeHeading.Text = "Add undefine heading"
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.FormAdd1
        Me.Button1.Location = New System.Drawing.Point(615, 0)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 28)
        Me.Button1.TabIndex = 37
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtAddSee
        '
        Me.txtAddSee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddSee.Location = New System.Drawing.Point(146, 3)
        Me.txtAddSee.Name = "txtAddSee"
        Me.txtAddSee.Size = New System.Drawing.Size(466, 31)
        Me.txtAddSee.TabIndex = 0
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(595, 335)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 28)
        Me.btnCancle.TabIndex = 32
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(527, 335)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 28)
        Me.btnOK.TabIndex = 31
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'AuthFrmManage4xx2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 395)
        Me.Name = "AuthFrmManage4xx2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmManage4xx2"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvHeading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvSee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvHeading As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtAddSee As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAddSeeHeading As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dgvSee As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents HdTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GBDDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HdIndc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HdData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HdRealData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SeeTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SeeIndc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SeeIndc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SeeContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SeeAuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dell As System.Windows.Forms.DataGridViewImageColumn
End Class
