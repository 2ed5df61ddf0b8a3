<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHelpMarc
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHelpMarc))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvMT = New System.Windows.Forms.DataGridView()
        Me.ColMTName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMTDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.dgvMI = New System.Windows.Forms.DataGridView()
        Me.ColMIPos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMICode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMIDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgvMS = New System.Windows.Forms.DataGridView()
        Me.ColMSName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMSDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMSRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.dgvME = New System.Windows.Forms.DataGridView()
        Me.ColMEList = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tstTag = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbTag = New System.Windows.Forms.ToolStripButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvPub = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tstPub = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPub = New System.Windows.Forms.ToolStripButton()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tstLang = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbLang = New System.Windows.Forms.ToolStripButton()
        Me.dgvLang = New System.Windows.Forms.DataGridView()
        Me.ColLCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLTh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLEn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPTh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPEn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvMT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvMI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgvME, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvPub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.dgvLang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Size = New System.Drawing.Size(668, 384)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(576, 20)
        Me.lblTitle.Text = "คู่มือ MARC"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(664, 380)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(656, 351)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "MARC"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 27)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(656, 324)
        Me.TabControl2.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvMT)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(648, 295)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "เขตข้อมูล"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvMT
        '
        Me.dgvMT.AllowUserToAddRows = False
        Me.dgvMT.AllowUserToDeleteRows = False
        Me.dgvMT.AllowUserToResizeColumns = False
        Me.dgvMT.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvMT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMT.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvMT.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvMT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMT.ColumnHeadersVisible = False
        Me.dgvMT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMTName, Me.ColMTDesc})
        Me.dgvMT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvMT.Location = New System.Drawing.Point(0, 0)
        Me.dgvMT.Name = "dgvMT"
        Me.dgvMT.RowHeadersVisible = False
        Me.dgvMT.Size = New System.Drawing.Size(648, 295)
        Me.dgvMT.TabIndex = 0
        '
        'ColMTName
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColMTName.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColMTName.HeaderText = ""
        Me.ColMTName.Name = "ColMTName"
        Me.ColMTName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColMTDesc
        '
        Me.ColMTDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMTDesc.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColMTDesc.HeaderText = ""
        Me.ColMTDesc.Name = "ColMTDesc"
        Me.ColMTDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgvMI)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(648, 298)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "ตัวบ่งชี้"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgvMI
        '
        Me.dgvMI.AllowUserToAddRows = False
        Me.dgvMI.AllowUserToDeleteRows = False
        Me.dgvMI.AllowUserToResizeColumns = False
        Me.dgvMI.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvMI.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMI.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvMI.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvMI.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvMI.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvMI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMI.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMIPos, Me.ColMICode, Me.ColMIDesc})
        Me.dgvMI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMI.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvMI.Location = New System.Drawing.Point(0, 0)
        Me.dgvMI.Name = "dgvMI"
        Me.dgvMI.RowHeadersVisible = False
        Me.dgvMI.Size = New System.Drawing.Size(648, 298)
        Me.dgvMI.TabIndex = 2
        '
        'ColMIPos
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColMIPos.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColMIPos.HeaderText = "No"
        Me.ColMIPos.Name = "ColMIPos"
        Me.ColMIPos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColMIPos.Width = 50
        '
        'ColMICode
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColMICode.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColMICode.HeaderText = "Code"
        Me.ColMICode.Name = "ColMICode"
        Me.ColMICode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColMICode.Width = 50
        '
        'ColMIDesc
        '
        Me.ColMIDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMIDesc.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColMIDesc.HeaderText = "Description"
        Me.ColMIDesc.Name = "ColMIDesc"
        Me.ColMIDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvMS)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(648, 298)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "เขตข้อมูลย่อย"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvMS
        '
        Me.dgvMS.AllowUserToAddRows = False
        Me.dgvMS.AllowUserToDeleteRows = False
        Me.dgvMS.AllowUserToResizeColumns = False
        Me.dgvMS.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvMS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvMS.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvMS.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvMS.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvMS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMSName, Me.ColMSDesc, Me.ColMSRepeat})
        Me.dgvMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvMS.Location = New System.Drawing.Point(0, 0)
        Me.dgvMS.Name = "dgvMS"
        Me.dgvMS.RowHeadersVisible = False
        Me.dgvMS.Size = New System.Drawing.Size(648, 298)
        Me.dgvMS.TabIndex = 1
        '
        'ColMSName
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColMSName.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColMSName.HeaderText = "Code"
        Me.ColMSName.Name = "ColMSName"
        Me.ColMSName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColMSName.Width = 50
        '
        'ColMSDesc
        '
        Me.ColMSDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMSDesc.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColMSDesc.HeaderText = "Description"
        Me.ColMSDesc.Name = "ColMSDesc"
        Me.ColMSDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColMSRepeat
        '
        Me.ColMSRepeat.HeaderText = "Repeat"
        Me.ColMSRepeat.Name = "ColMSRepeat"
        Me.ColMSRepeat.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColMSRepeat.Width = 60
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.dgvME)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(648, 298)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "ตัวอย่าง"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'dgvME
        '
        Me.dgvME.AllowUserToAddRows = False
        Me.dgvME.AllowUserToDeleteRows = False
        Me.dgvME.AllowUserToResizeColumns = False
        Me.dgvME.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvME.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvME.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvME.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvME.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvME.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvME.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvME.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMEList})
        Me.dgvME.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvME.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvME.Location = New System.Drawing.Point(0, 0)
        Me.dgvME.Name = "dgvME"
        Me.dgvME.RowHeadersVisible = False
        Me.dgvME.Size = New System.Drawing.Size(648, 298)
        Me.dgvME.TabIndex = 2
        '
        'ColMEList
        '
        Me.ColMEList.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMEList.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColMEList.HeaderText = "Description"
        Me.ColMEList.Name = "ColMEList"
        Me.ColMEList.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tstTag, Me.tsbTag})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(656, 27)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(60, 24)
        Me.ToolStripLabel1.Text = "เขตข้อมูล"
        '
        'tstTag
        '
        Me.tstTag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstTag.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tstTag.MaxLength = 3
        Me.tstTag.Name = "tstTag"
        Me.tstTag.Size = New System.Drawing.Size(100, 27)
        Me.tstTag.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsbTag
        '
        Me.tsbTag.Image = CType(resources.GetObject("tsbTag.Image"), System.Drawing.Image)
        Me.tsbTag.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTag.Name = "tsbTag"
        Me.tsbTag.Size = New System.Drawing.Size(62, 24)
        Me.tsbTag.Text = "ค้นหา"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvPub)
        Me.TabPage2.Controls.Add(Me.ToolStrip2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(656, 351)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "สถานที่พิมพ์"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvPub
        '
        Me.dgvPub.AllowUserToAddRows = False
        Me.dgvPub.AllowUserToDeleteRows = False
        Me.dgvPub.AllowUserToResizeColumns = False
        Me.dgvPub.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPub.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvPub.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvPub.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvPub.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvPub.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvPub.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPub.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPCode, Me.ColPTh, Me.ColPEn})
        Me.dgvPub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPub.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvPub.Location = New System.Drawing.Point(0, 27)
        Me.dgvPub.Name = "dgvPub"
        Me.dgvPub.RowHeadersVisible = False
        Me.dgvPub.Size = New System.Drawing.Size(656, 324)
        Me.dgvPub.TabIndex = 2
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tstPub, Me.tsbPub})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(656, 27)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(108, 24)
        Me.ToolStripLabel2.Text = "สถานที่พิมพ์ (Eng)"
        '
        'tstPub
        '
        Me.tstPub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstPub.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tstPub.Name = "tstPub"
        Me.tstPub.Size = New System.Drawing.Size(100, 27)
        Me.tstPub.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsbPub
        '
        Me.tsbPub.Image = CType(resources.GetObject("tsbPub.Image"), System.Drawing.Image)
        Me.tsbPub.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPub.Name = "tsbPub"
        Me.tsbPub.Size = New System.Drawing.Size(62, 24)
        Me.tsbPub.Text = "ค้นหา"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.dgvLang)
        Me.TabPage7.Controls.Add(Me.ToolStrip3)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(656, 351)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "ภาษา"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.tstLang, Me.tsbLang})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(656, 27)
        Me.ToolStrip3.TabIndex = 2
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(89, 24)
        Me.ToolStripLabel3.Text = "ชื่อภาษา (Eng)"
        '
        'tstLang
        '
        Me.tstLang.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstLang.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tstLang.Name = "tstLang"
        Me.tstLang.Size = New System.Drawing.Size(100, 27)
        Me.tstLang.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsbLang
        '
        Me.tsbLang.Image = CType(resources.GetObject("tsbLang.Image"), System.Drawing.Image)
        Me.tsbLang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLang.Name = "tsbLang"
        Me.tsbLang.Size = New System.Drawing.Size(62, 24)
        Me.tsbLang.Text = "ค้นหา"
        '
        'dgvLang
        '
        Me.dgvLang.AllowUserToAddRows = False
        Me.dgvLang.AllowUserToDeleteRows = False
        Me.dgvLang.AllowUserToResizeColumns = False
        Me.dgvLang.AllowUserToResizeRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLang.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvLang.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvLang.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLang.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvLang.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvLang.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLang.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColLCode, Me.ColLTh, Me.ColLEn})
        Me.dgvLang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLang.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvLang.Location = New System.Drawing.Point(0, 27)
        Me.dgvLang.Name = "dgvLang"
        Me.dgvLang.RowHeadersVisible = False
        Me.dgvLang.Size = New System.Drawing.Size(656, 324)
        Me.dgvLang.TabIndex = 3
        '
        'ColLCode
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColLCode.DefaultCellStyle = DataGridViewCellStyle20
        Me.ColLCode.HeaderText = "Code"
        Me.ColLCode.Name = "ColLCode"
        Me.ColLCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColLCode.Width = 60
        '
        'ColLTh
        '
        Me.ColLTh.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLTh.DefaultCellStyle = DataGridViewCellStyle21
        Me.ColLTh.HeaderText = "Name-Thai"
        Me.ColLTh.Name = "ColLTh"
        Me.ColLTh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColLEn
        '
        Me.ColLEn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLEn.DefaultCellStyle = DataGridViewCellStyle22
        Me.ColLEn.HeaderText = "Name-Eng"
        Me.ColLEn.Name = "ColLEn"
        Me.ColLEn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColPCode
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColPCode.DefaultCellStyle = DataGridViewCellStyle23
        Me.ColPCode.HeaderText = "Code"
        Me.ColPCode.Name = "ColPCode"
        Me.ColPCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColPCode.Width = 60
        '
        'ColPTh
        '
        Me.ColPTh.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPTh.DefaultCellStyle = DataGridViewCellStyle24
        Me.ColPTh.HeaderText = "Name-Thai"
        Me.ColPTh.Name = "ColPTh"
        Me.ColPTh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColPEn
        '
        Me.ColPEn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPEn.DefaultCellStyle = DataGridViewCellStyle25
        Me.ColPEn.HeaderText = "Name-Eng"
        Me.ColPEn.Name = "ColPEn"
        Me.ColPEn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FrmHelpMarc
        '
        Me.ClientSize = New System.Drawing.Size(672, 408)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHelpMarc"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "คู่มือ MARC"
        Me.pnlBackground.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvMT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgvMI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.dgvME, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvPub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.dgvLang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstTag As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbTag As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents dgvMT As System.Windows.Forms.DataGridView
    Friend WithEvents ColMTName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMTDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMS As System.Windows.Forms.DataGridView
    Friend WithEvents ColMSName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMSDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMSRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMI As System.Windows.Forms.DataGridView
    Friend WithEvents ColMIPos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMICode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMIDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvME As System.Windows.Forms.DataGridView
    Friend WithEvents ColMEList As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPub As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPub As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvPub As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents dgvLang As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstLang As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbLang As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColLCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLTh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLEn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPTh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPEn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
