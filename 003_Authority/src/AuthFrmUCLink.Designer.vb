Partial Class AuthFrmUCLink
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthFrmUCLink))
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtMarcHeading = New System.Windows.Forms.TextBox()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvSearchAuth = New System.Windows.Forms.DataGridView()
        Me.PicHeading = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAuthNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPicSt = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAuthDisplay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRealContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthRelation = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAuthStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeAlsoStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRealCat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRealOPAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRealAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthIndc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthIndc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AuthLang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colEditAuth = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblCountResult = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbMARC = New System.Windows.Forms.CheckBox()
        Me.cbLCSH = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSource = New System.Windows.Forms.ToolStripComboBox()
        Me.tspSubjectType = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtSearchAuth = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CompleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncompleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MergedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MainHeadingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndefinedHeadingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSearchAuth1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddAuth1 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvHeadingView = New System.Windows.Forms.DataGridView()
        Me.Ref_blank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ref_symbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ref_heading = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ref_catalog = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ref_authid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ref_seeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHeadingMain = New System.Windows.Forms.DataGridView()
        Me.Heading_Main = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Heading_Catalog = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Heading_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.tsbSearchList = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbBack = New System.Windows.Forms.ToolStripButton()
        Me.tsbForward = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewLinkColumn1 = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewLinkColumn2 = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DataGridViewImageColumn5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn6 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvHeadingView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvHeadingMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        'pnlBackground
        Me.pnlBackground.Controls.Add(Me.Panel5)
        Me.pnlBackground.Controls.Add(Me.Panel6)
        Me.pnlBackground.Controls.Add(Me.Panel7)
        Me.pnlBackground.Controls.Add(Me.TextBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(704, 494)
        'lblTitle
        Me.lblTitle.Size = New System.Drawing.Size(440, 20)
        Me.lblTitle.Text = "AuthFrmUCLink"
        'GroupBox1
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtMarcHeading)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(694, 46)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Marc 21 data"
        'txtMarcHeading
        Me.txtMarcHeading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMarcHeading.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtMarcHeading.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarcHeading.Location = New System.Drawing.Point(6, 18)
        Me.txtMarcHeading.Name = "txtMarcHeading"
        Me.txtMarcHeading.Size = New System.Drawing.Size(686, 23)
        Me.txtMarcHeading.TabIndex = 10
        'btnCancle
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.AutoSize = True
        Me.btnCancle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancle.Location = New System.Drawing.Point(611, 6)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(78, 34)
        Me.btnCancle.TabIndex = 23
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        'btnOK
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(527, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 34)
        Me.btnOK.TabIndex = 22
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        'SplitContainer2
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        'SplitContainer2.Panel1
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ToolStrip1)
        'SplitContainer2.Panel2
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox5)
        Me.SplitContainer2.Size = New System.Drawing.Size(694, 391)
        Me.SplitContainer2.SplitterDistance = 552
        Me.SplitContainer2.TabIndex = 0
        'Panel1
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(552, 360)
        Me.Panel1.TabIndex = 46
        'GroupBox3
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(546, 360)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Search result"
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.dgvSearchAuth)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(3, 53)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(540, 304)
        Me.Panel3.TabIndex = 0
        'dgvSearchAuth
        Me.dgvSearchAuth.AllowUserToAddRows = False
        Me.dgvSearchAuth.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSearchAuth.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSearchAuth.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchAuth.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearchAuth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchAuth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PicHeading, Me.ColAuthNum, Me.ColAuthType, Me.ColAuthTag, Me.ColAuthID, Me.ColPicSt, Me.ColAuthDisplay, Me.ColRealContent, Me.ColAuthRelation, Me.ColAuthStatus, Me.ColSeeStatus, Me.ColSeeID, Me.ColSeeAlsoStatus, Me.ColRealCat, Me.ColRealOPAC, Me.ColRealAuthID, Me.ColAuthIndc1, Me.ColAuthIndc2, Me.AuthLang, Me.Column1, Me.colEditAuth})
        Me.dgvSearchAuth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSearchAuth.Location = New System.Drawing.Point(0, 0)
        Me.dgvSearchAuth.Name = "dgvSearchAuth"
        Me.dgvSearchAuth.ReadOnly = True
        Me.dgvSearchAuth.RowHeadersVisible = False
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        Me.dgvSearchAuth.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvSearchAuth.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchAuth.Size = New System.Drawing.Size(540, 304)
        Me.dgvSearchAuth.TabIndex = 15
        'PicHeading
        Me.PicHeading.HeaderText = ""
        Me.PicHeading.Name = "PicHeading"
        Me.PicHeading.ReadOnly = True
        Me.PicHeading.Width = 40
        'ColAuthNum
        Me.ColAuthNum.HeaderText = ""
        Me.ColAuthNum.Name = "ColAuthNum"
        Me.ColAuthNum.ReadOnly = True
        Me.ColAuthNum.Visible = False
        Me.ColAuthNum.Width = 50
        'ColAuthType
        Me.ColAuthType.HeaderText = "ประเภท"
        Me.ColAuthType.Name = "ColAuthType"
        Me.ColAuthType.ReadOnly = True
        Me.ColAuthType.Visible = False
        Me.ColAuthType.Width = 70
        'ColAuthTag
        Me.ColAuthTag.HeaderText = "เขตข้อมูล"
        Me.ColAuthTag.Name = "ColAuthTag"
        Me.ColAuthTag.ReadOnly = True
        Me.ColAuthTag.Visible = False
        Me.ColAuthTag.Width = 50
        'ColAuthID
        Me.ColAuthID.HeaderText = "หมายเลขระเบียน"
        Me.ColAuthID.Name = "ColAuthID"
        Me.ColAuthID.ReadOnly = True
        Me.ColAuthID.Visible = False
        Me.ColAuthID.Width = 85
        'ColPicSt
        Me.ColPicSt.HeaderText = ""
        Me.ColPicSt.Name = "ColPicSt"
        Me.ColPicSt.ReadOnly = True
        Me.ColPicSt.Width = 20
        'ColAuthDisplay
        Me.ColAuthDisplay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        Me.ColAuthDisplay.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColAuthDisplay.HeaderText = "LCSH view"
        Me.ColAuthDisplay.Name = "ColAuthDisplay"
        Me.ColAuthDisplay.ReadOnly = True
        'ColRealContent
        Me.ColRealContent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.ColRealContent.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColRealContent.HeaderText = "MARC 21 view"
        Me.ColRealContent.Name = "ColRealContent"
        Me.ColRealContent.ReadOnly = True
        'ColAuthRelation
        Me.ColAuthRelation.HeaderText = ""
        Me.ColAuthRelation.Name = "ColAuthRelation"
        Me.ColAuthRelation.ReadOnly = True
        Me.ColAuthRelation.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAuthRelation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAuthRelation.Width = 42
        'ColAuthStatus
        Me.ColAuthStatus.HeaderText = "สถานะ"
        Me.ColAuthStatus.Name = "ColAuthStatus"
        Me.ColAuthStatus.ReadOnly = True
        Me.ColAuthStatus.Visible = False
        Me.ColAuthStatus.Width = 50
        'ColSeeStatus
        Me.ColSeeStatus.HeaderText = "SeeStatus"
        Me.ColSeeStatus.Name = "ColSeeStatus"
        Me.ColSeeStatus.ReadOnly = True
        Me.ColSeeStatus.Visible = False
        Me.ColSeeStatus.Width = 50
        'ColSeeID
        Me.ColSeeID.HeaderText = "SeeID"
        Me.ColSeeID.Name = "ColSeeID"
        Me.ColSeeID.ReadOnly = True
        Me.ColSeeID.Visible = False
        Me.ColSeeID.Width = 50
        'ColSeeAlsoStatus
        Me.ColSeeAlsoStatus.HeaderText = "SeeAlsoStatus"
        Me.ColSeeAlsoStatus.Name = "ColSeeAlsoStatus"
        Me.ColSeeAlsoStatus.ReadOnly = True
        Me.ColSeeAlsoStatus.Visible = False
        Me.ColSeeAlsoStatus.Width = 25
        'ColRealCat
        Me.ColRealCat.HeaderText = "RealCat"
        Me.ColRealCat.Name = "ColRealCat"
        Me.ColRealCat.ReadOnly = True
        Me.ColRealCat.Visible = False
        'ColRealOPAC
        Me.ColRealOPAC.HeaderText = "RealOPAC"
        Me.ColRealOPAC.Name = "ColRealOPAC"
        Me.ColRealOPAC.ReadOnly = True
        Me.ColRealOPAC.Visible = False
        'ColRealAuthID
        Me.ColRealAuthID.HeaderText = "RealID"
        Me.ColRealAuthID.Name = "ColRealAuthID"
        Me.ColRealAuthID.ReadOnly = True
        Me.ColRealAuthID.Visible = False
        'ColAuthIndc1
        Me.ColAuthIndc1.HeaderText = "Indc1"
        Me.ColAuthIndc1.Name = "ColAuthIndc1"
        Me.ColAuthIndc1.ReadOnly = True
        Me.ColAuthIndc1.Visible = False
        Me.ColAuthIndc1.Width = 20
        'ColAuthIndc2
        Me.ColAuthIndc2.HeaderText = "Indc2"
        Me.ColAuthIndc2.Name = "ColAuthIndc2"
        Me.ColAuthIndc2.ReadOnly = True
        Me.ColAuthIndc2.Visible = False
        Me.ColAuthIndc2.Width = 20
        'AuthLang
        Me.AuthLang.HeaderText = "Lang"
        Me.AuthLang.Name = "AuthLang"
        Me.AuthLang.ReadOnly = True
        Me.AuthLang.Visible = False
        'Column1
        Me.Column1.HeaderText = ""
        Me.Column1.Image = My.Resources.Resources.Authority16
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 42
        'colEditAuth
        Me.colEditAuth.HeaderText = ""
        Me.colEditAuth.Image = My.Resources.Resources.GridEdit16
        Me.colEditAuth.Name = "colEditAuth"
        Me.colEditAuth.ReadOnly = True
        Me.colEditAuth.Width = 42
        'Panel2
        Me.Panel2.Controls.Add(Me.lblCountResult)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cbMARC)
        Me.Panel2.Controls.Add(Me.cbLCSH)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(540, 34)
        Me.Panel2.TabIndex = 46
        'lblCountResult
        Me.lblCountResult.AutoSize = True
        Me.lblCountResult.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountResult.Location = New System.Drawing.Point(6, 8)
        Me.lblCountResult.Name = "lblCountResult"
        Me.lblCountResult.Size = New System.Drawing.Size(40, 16)
        Me.lblCountResult.TabIndex = 45
        Me.lblCountResult.Text = "found"
        'Label2
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(310, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "View |"
        'cbMARC
        Me.cbMARC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbMARC.AutoSize = True
        Me.cbMARC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cbMARC.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMARC.Location = New System.Drawing.Point(458, 7)
        Me.cbMARC.Name = "cbMARC"
        Me.cbMARC.Size = New System.Drawing.Size(79, 20)
        Me.cbMARC.TabIndex = 18
        Me.cbMARC.Text = "MARC 21"
        Me.cbMARC.UseVisualStyleBackColor = False
        'cbLCSH
        Me.cbLCSH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLCSH.AutoSize = True
        Me.cbLCSH.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cbLCSH.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLCSH.Location = New System.Drawing.Point(357, 7)
        Me.cbLCSH.Name = "cbLCSH"
        Me.cbLCSH.Size = New System.Drawing.Size(95, 20)
        Me.cbLCSH.TabIndex = 17
        Me.cbLCSH.Text = "LCSH String"
        Me.cbLCSH.UseVisualStyleBackColor = False
        'ToolStrip1
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSource, Me.tspSubjectType, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.txtSearchAuth, Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripSeparator1, Me.tsbSearchAuth1, Me.tsbAddAuth1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(552, 31)
        Me.ToolStrip1.TabIndex = 45
        Me.ToolStrip1.Text = "ToolStrip1"
        'ToolStripSource
        Me.ToolStripSource.Enabled = False
        Me.ToolStripSource.Items.AddRange(New Object() {"Local library", "UC-TAL"})
        Me.ToolStripSource.Name = "ToolStripSource"
        Me.ToolStripSource.Size = New System.Drawing.Size(105, 31)
        Me.ToolStripSource.Text = "Source"
        'tspSubjectType
        Me.tspSubjectType.Items.AddRange(New Object() {"Personal Name", "Corporate Name", "Meeting Name", "Uniform Title", "Chronological Term", "Topical Term", "Geographic Name", "Genre/Form"})
        Me.tspSubjectType.Name = "tspSubjectType"
        Me.tspSubjectType.Size = New System.Drawing.Size(121, 31)
        Me.tspSubjectType.Text = "Select subject type"
        Me.tspSubjectType.Visible = False
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        'ToolStripLabel1
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 28)
        Me.ToolStripLabel1.Text = "Search"
        'txtSearchAuth
        Me.txtSearchAuth.Name = "txtSearchAuth"
        Me.txtSearchAuth.Size = New System.Drawing.Size(230, 31)
        ' Mono sizes a toolbar text box to its text (an empty one to nothing); its box keeps this width.
        Me.txtSearchAuth.TextBox.MinimumSize = New System.Drawing.Size(Me.txtSearchAuth.Width, 0)
        'ToolStripDropDownButton1
        Me.ToolStripDropDownButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompleteToolStripMenuItem, Me.IncompleteToolStripMenuItem, Me.DeletedToolStripMenuItem, Me.MergedToolStripMenuItem})
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(91, 28)
        Me.ToolStripDropDownButton1.Text = "Record status"
        'CompleteToolStripMenuItem
        Me.CompleteToolStripMenuItem.Image = My.Resources.Resources.Complete16
        Me.CompleteToolStripMenuItem.Name = "CompleteToolStripMenuItem"
        Me.CompleteToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CompleteToolStripMenuItem.Text = "Complete"
        'IncompleteToolStripMenuItem
        Me.IncompleteToolStripMenuItem.Image = My.Resources.Resources.Incomplete16
        Me.IncompleteToolStripMenuItem.Name = "IncompleteToolStripMenuItem"
        Me.IncompleteToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.IncompleteToolStripMenuItem.Text = "Incomplete"
        'DeletedToolStripMenuItem
        Me.DeletedToolStripMenuItem.Image = My.Resources.Resources.Deleted
        Me.DeletedToolStripMenuItem.Name = "DeletedToolStripMenuItem"
        Me.DeletedToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.DeletedToolStripMenuItem.Text = "Deleted"
        'MergedToolStripMenuItem
        Me.MergedToolStripMenuItem.Image = My.Resources.Resources.Merged16
        Me.MergedToolStripMenuItem.Name = "MergedToolStripMenuItem"
        Me.MergedToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.MergedToolStripMenuItem.Text = "Merged"
        'ToolStripDropDownButton2
        Me.ToolStripDropDownButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainHeadingToolStripMenuItem, Me.UndefinedHeadingToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(99, 19)
        Me.ToolStripDropDownButton2.Text = "Heading status"
        'MainHeadingToolStripMenuItem
        Me.MainHeadingToolStripMenuItem.Image = My.Resources.Resources.MainHeading1
        Me.MainHeadingToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MainHeadingToolStripMenuItem.Name = "MainHeadingToolStripMenuItem"
        Me.MainHeadingToolStripMenuItem.Size = New System.Drawing.Size(189, 26)
        Me.MainHeadingToolStripMenuItem.Text = "Main Heading"
        'UndefinedHeadingToolStripMenuItem
        Me.UndefinedHeadingToolStripMenuItem.Image = My.Resources.Resources.UndefineHeading
        Me.UndefinedHeadingToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UndefinedHeadingToolStripMenuItem.Name = "UndefinedHeadingToolStripMenuItem"
        Me.UndefinedHeadingToolStripMenuItem.Size = New System.Drawing.Size(189, 26)
        Me.UndefinedHeadingToolStripMenuItem.Text = "Undefined heading"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        'tsbSearchAuth1
        Me.tsbSearchAuth1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchAuth1.Image = My.Resources.Resources.FormSearch24
        Me.tsbSearchAuth1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSearchAuth1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchAuth1.Name = "tsbSearchAuth1"
        Me.tsbSearchAuth1.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearchAuth1.Text = "ToolStripButton1"
        Me.tsbSearchAuth1.ToolTipText = "Delete Category"
        'tsbAddAuth1
        Me.tsbAddAuth1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddAuth1.Image = My.Resources.Resources.FormAdd24
        Me.tsbAddAuth1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAddAuth1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddAuth1.Name = "tsbAddAuth1"
        Me.tsbAddAuth1.Size = New System.Drawing.Size(28, 28)
        Me.tsbAddAuth1.Text = "ToolStripButton1"
        Me.tsbAddAuth1.ToolTipText = "Add new authority"
        'GroupBox5
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Panel4)
        Me.GroupBox5.Controls.Add(Me.ToolStrip4)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(133, 391)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Reference view"
        'Panel4
        Me.Panel4.Controls.Add(Me.dgvHeadingView)
        Me.Panel4.Controls.Add(Me.dgvHeadingMain)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 50)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(127, 338)
        Me.Panel4.TabIndex = 40
        'dgvHeadingView
        Me.dgvHeadingView.AllowUserToAddRows = False
        Me.dgvHeadingView.AllowUserToDeleteRows = False
        Me.dgvHeadingView.AllowUserToResizeColumns = False
        Me.dgvHeadingView.AllowUserToResizeRows = False
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvHeadingView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHeadingView.BackgroundColor = System.Drawing.Color.White
        Me.dgvHeadingView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvHeadingView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHeadingView.ColumnHeadersVisible = False
        Me.dgvHeadingView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ref_blank, Me.Ref_symbol, Me.Ref_heading, Me.Ref_catalog, Me.Ref_authid, Me.Ref_seeid})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHeadingView.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvHeadingView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHeadingView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHeadingView.Location = New System.Drawing.Point(0, 21)
        Me.dgvHeadingView.MultiSelect = False
        Me.dgvHeadingView.Name = "dgvHeadingView"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.dgvHeadingView.RowHeadersVisible = False
        Me.dgvHeadingView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvHeadingView.RowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvHeadingView.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHeadingView.Size = New System.Drawing.Size(127, 317)
        Me.dgvHeadingView.TabIndex = 24
        'Ref_blank
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Black
        Me.Ref_blank.DefaultCellStyle = DataGridViewCellStyle26
        Me.Ref_blank.HeaderText = "blank"
        Me.Ref_blank.Name = "Ref_blank"
        Me.Ref_blank.Width = 20
        'Ref_symbol
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Black
        Me.Ref_symbol.DefaultCellStyle = DataGridViewCellStyle27
        Me.Ref_symbol.HeaderText = "symbol"
        Me.Ref_symbol.Name = "Ref_symbol"
        Me.Ref_symbol.Width = 50
        'Ref_heading
        Me.Ref_heading.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.Black
        Me.Ref_heading.DefaultCellStyle = DataGridViewCellStyle28
        Me.Ref_heading.HeaderText = "heading"
        Me.Ref_heading.Name = "Ref_heading"
        'Ref_catalog
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.Color.Black
        Me.Ref_catalog.DefaultCellStyle = DataGridViewCellStyle29
        Me.Ref_catalog.HeaderText = "catalog"
        Me.Ref_catalog.Name = "Ref_catalog"
        Me.Ref_catalog.Visible = False
        'Ref_authid
        Me.Ref_authid.HeaderText = "authid"
        Me.Ref_authid.Name = "Ref_authid"
        Me.Ref_authid.Visible = False
        'Ref_seeid
        Me.Ref_seeid.HeaderText = "seeid"
        Me.Ref_seeid.Name = "Ref_seeid"
        Me.Ref_seeid.Visible = False
        'dgvHeadingMain
        Me.dgvHeadingMain.AllowUserToAddRows = False
        Me.dgvHeadingMain.AllowUserToDeleteRows = False
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvHeadingMain.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHeadingMain.BackgroundColor = System.Drawing.Color.White
        Me.dgvHeadingMain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvHeadingMain.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvHeadingMain.ColumnHeadersVisible = False
        Me.dgvHeadingMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Heading_Main, Me.Heading_Catalog, Me.Heading_ID})
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingMain.DefaultCellStyle = DataGridViewCellStyle32
        Me.dgvHeadingMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvHeadingMain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHeadingMain.Location = New System.Drawing.Point(0, 0)
        Me.dgvHeadingMain.MultiSelect = False
        Me.dgvHeadingMain.Name = "dgvHeadingMain"
        Me.dgvHeadingMain.ReadOnly = True
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.dgvHeadingMain.RowHeadersVisible = False
        Me.dgvHeadingMain.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvHeadingMain.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingMain.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvHeadingMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHeadingMain.Size = New System.Drawing.Size(127, 21)
        Me.dgvHeadingMain.TabIndex = 25
        'Heading_Main
        Me.Heading_Main.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Heading_Main.DefaultCellStyle = DataGridViewCellStyle34
        Me.Heading_Main.HeaderText = "Column2"
        Me.Heading_Main.Name = "Heading_Main"
        Me.Heading_Main.ReadOnly = True
        'Heading_Catalog
        Me.Heading_Catalog.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Heading_Catalog.HeaderText = "Column1"
        Me.Heading_Catalog.Name = "Heading_Catalog"
        Me.Heading_Catalog.ReadOnly = True
        Me.Heading_Catalog.Visible = False
        'Heading_ID
        Me.Heading_ID.HeaderText = "Column2"
        Me.Heading_ID.Name = "Heading_ID"
        Me.Heading_ID.ReadOnly = True
        Me.Heading_ID.Visible = False
        'ToolStrip4
        Me.ToolStrip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearchList, Me.ToolStripSeparator2, Me.tsbBack, Me.tsbForward})
        Me.ToolStrip4.Location = New System.Drawing.Point(3, 19)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(127, 31)
        Me.ToolStrip4.TabIndex = 39
        'tsbSearchList
        Me.tsbSearchList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchList.Image = My.Resources.Resources.Search24
        Me.tsbSearchList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchList.Name = "tsbSearchList"
        Me.tsbSearchList.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearchList.Text = "ToolStripButton3"
        Me.tsbSearchList.ToolTipText = "Go to search result"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        'tsbBack
        Me.tsbBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbBack.Image = My.Resources.Resources.Arrow3_24
        Me.tsbBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBack.Name = "tsbBack"
        Me.tsbBack.Size = New System.Drawing.Size(28, 28)
        Me.tsbBack.Text = "Back"
        'tsbForward
        Me.tsbForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbForward.Image = My.Resources.Resources.Arrow4_24
        Me.tsbForward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbForward.Name = "tsbForward"
        Me.tsbForward.Size = New System.Drawing.Size(28, 28)
        Me.tsbForward.Text = "Forward"
        'DataGridViewImageColumn1
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 20
        'DataGridViewLinkColumn1
        Me.DataGridViewLinkColumn1.HeaderText = ""
        Me.DataGridViewLinkColumn1.Name = "DataGridViewLinkColumn1"
        Me.DataGridViewLinkColumn1.ReadOnly = True
        Me.DataGridViewLinkColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLinkColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewLinkColumn1.Width = 50
        'DataGridViewImageColumn2
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = CType(resources.GetObject("DataGridViewImageColumn2.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Visible = False
        Me.DataGridViewImageColumn2.Width = 30
        'DataGridViewImageColumn3
        Me.DataGridViewImageColumn3.HeaderText = ""
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Visible = False
        Me.DataGridViewImageColumn3.Width = 30
        'DataGridViewImageColumn4
        Me.DataGridViewImageColumn4.HeaderText = ""
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.ReadOnly = True
        Me.DataGridViewImageColumn4.Width = 20
        'DataGridViewLinkColumn2
        Me.DataGridViewLinkColumn2.HeaderText = ""
        Me.DataGridViewLinkColumn2.Name = "DataGridViewLinkColumn2"
        Me.DataGridViewLinkColumn2.ReadOnly = True
        Me.DataGridViewLinkColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLinkColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewLinkColumn2.Width = 50
        'DataGridViewImageColumn5
        Me.DataGridViewImageColumn5.HeaderText = ""
        Me.DataGridViewImageColumn5.Image = CType(resources.GetObject("DataGridViewImageColumn5.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn5.Name = "DataGridViewImageColumn5"
        Me.DataGridViewImageColumn5.ReadOnly = True
        Me.DataGridViewImageColumn5.Visible = False
        Me.DataGridViewImageColumn5.Width = 30
        'DataGridViewImageColumn6
        Me.DataGridViewImageColumn6.HeaderText = ""
        Me.DataGridViewImageColumn6.Name = "DataGridViewImageColumn6"
        Me.DataGridViewImageColumn6.ReadOnly = True
        Me.DataGridViewImageColumn6.Visible = False
        Me.DataGridViewImageColumn6.Width = 30
        'TextBox1
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(-2, 540)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(319, 23)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.Visible = False
        'Button1
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = True
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(393, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 34)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "ตกลง"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        'Panel5
        Me.Panel5.Controls.Add(Me.SplitContainer2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(2, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(700, 391)
        Me.Panel5.TabIndex = 26
        'Panel6
        Me.Panel6.Controls.Add(Me.GroupBox1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(2, 393)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(700, 53)
        Me.Panel6.TabIndex = 27
        'Panel7
        Me.Panel7.Controls.Add(Me.btnCancle)
        Me.Panel7.Controls.Add(Me.btnOK)
        Me.Panel7.Controls.Add(Me.Button1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(2, 446)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(700, 46)
        Me.Panel7.TabIndex = 28
        'DataGridViewTextBoxColumn1
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 50
        'DataGridViewTextBoxColumn2
        Me.DataGridViewTextBoxColumn2.HeaderText = "ประเภท"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 70
        'DataGridViewTextBoxColumn3
        Me.DataGridViewTextBoxColumn3.HeaderText = "เขตข้อมูล"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 50
        'DataGridViewTextBoxColumn4
        Me.DataGridViewTextBoxColumn4.HeaderText = "หมายเลขระเบียน"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 85
        'DataGridViewTextBoxColumn5
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn5.HeaderText = "รายการ"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        'DataGridViewTextBoxColumn6
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn6.HeaderText = "สถานะ"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        'DataGridViewTextBoxColumn7
        Me.DataGridViewTextBoxColumn7.HeaderText = "SeeStatus"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 50
        'DataGridViewTextBoxColumn8
        Me.DataGridViewTextBoxColumn8.HeaderText = "SeeID"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 50
        'DataGridViewTextBoxColumn9
        Me.DataGridViewTextBoxColumn9.HeaderText = "SeeAlsoStatus"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 50
        'DataGridViewTextBoxColumn10
        Me.DataGridViewTextBoxColumn10.HeaderText = "RealContent"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 50
        'DataGridViewTextBoxColumn11
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn11.HeaderText = ""
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        'DataGridViewTextBoxColumn12
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn12.HeaderText = "ประเภท"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        'DataGridViewTextBoxColumn13
        Me.DataGridViewTextBoxColumn13.HeaderText = "เขตข้อมูล"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 50
        'DataGridViewTextBoxColumn14
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewTextBoxColumn14.HeaderText = "หมายเลขระเบียน"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 85
        'DataGridViewTextBoxColumn15
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewTextBoxColumn15.HeaderText = "รายการ"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Visible = False
        'DataGridViewTextBoxColumn16
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewTextBoxColumn16.HeaderText = "สถานะ"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Visible = False
        'DataGridViewTextBoxColumn17
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn17.HeaderText = "SeeStatus"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Visible = False
        Me.DataGridViewTextBoxColumn17.Width = 50
        'DataGridViewTextBoxColumn18
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn18.HeaderText = "SeeID"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Visible = False
        'DataGridViewTextBoxColumn19
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn19.HeaderText = "SeeAlsoStatus"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Visible = False
        'DataGridViewTextBoxColumn20
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewTextBoxColumn20.HeaderText = "RealContent"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Visible = False
        'DataGridViewTextBoxColumn21
        Me.DataGridViewTextBoxColumn21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewTextBoxColumn21.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Visible = False
        'DataGridViewTextBoxColumn22
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewTextBoxColumn22.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Visible = False
        'DataGridViewTextBoxColumn23
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle47
        Me.DataGridViewTextBoxColumn23.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Visible = False
        'DataGridViewTextBoxColumn24
        Me.DataGridViewTextBoxColumn24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridViewTextBoxColumn24.HeaderText = "blank"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Visible = False
        'DataGridViewTextBoxColumn25
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle49
        Me.DataGridViewTextBoxColumn25.HeaderText = "symbol"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Visible = False
        Me.DataGridViewTextBoxColumn25.Width = 50
        'DataGridViewTextBoxColumn26
        Me.DataGridViewTextBoxColumn26.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle50
        Me.DataGridViewTextBoxColumn26.HeaderText = "heading"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        'DataGridViewTextBoxColumn27
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle51
        Me.DataGridViewTextBoxColumn27.HeaderText = "catalog"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Visible = False
        'DataGridViewTextBoxColumn28
        Me.DataGridViewTextBoxColumn28.HeaderText = "authid"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Visible = False
        'DataGridViewTextBoxColumn29
        Me.DataGridViewTextBoxColumn29.HeaderText = "seeid"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Visible = False
        'AuthFrmUCLink
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(708, 518)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "AuthFrmUCLink"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmUCLink"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvHeadingView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvHeadingMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
