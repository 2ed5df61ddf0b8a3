Partial Class DlgImportFile
    Inherits BelsaVik._inheritForm

    'หมายเหตุ: ขั้นตอนต่อไปนี้เป็นสิ่งจำเป็นสำหรับ Windows Form Designer
    'สามารถแก้ไขได้โดยใช้ Windows Form Designer  
    'ไม่ต้องแก้ไขทีหลัง โดยใช้ตัวแก้ไซส์
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.plHeader = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbType = New System.Windows.Forms.ToolStripButton()
        Me.tsbBrowse = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbLanguage = New System.Windows.Forms.ToolStripButton()
        Me.tsbLocation = New System.Windows.Forms.ToolStripButton()
        Me.tsbBudget = New System.Windows.Forms.ToolStripButton()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.plControl = New System.Windows.Forms.Panel()
        Me.lbNote = New System.Windows.Forms.Label()
        Me.lInfo = New System.Windows.Forms.Label()
        Me.pldgvImportData = New System.Windows.Forms.Panel()
        Me.cbAll = New System.Windows.Forms.CheckBox()
        Me.dgvResource = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.btAll = New System.Windows.Forms.Button()
        Me.btPassed = New System.Windows.Forms.Button()
        Me.btBlock = New System.Windows.Forms.Button()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SeeFileTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeeRecTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeeDBTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeeALLTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.BgWorkerRecord = New System.ComponentModel.BackgroundWorker()
        Me.ColCheckBox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColnCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColState = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColStateFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFileDup = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFileDupFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDBDup = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDBDupFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CoACQDup = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ACQCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQDupFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLangCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLanguage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCopy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExpireDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocationID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReason = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCoverPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNetPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudgetID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudget = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnitNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVendorID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVendor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSetType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.plHeader.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.plControl.SuspendLayout()
        Me.pldgvImportData.SuspendLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.CMS.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pldgvImportData)
        Me.pnlBackground.Controls.Add(Me.plControl)
        Me.pnlBackground.Controls.Add(Me.plHeader)
        Me.pnlBackground.Size = New System.Drawing.Size(1122, 575)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(865, 20)
        Me.lblTitle.Text = "นำเข้าข้อมูลทรัพยากร"
        '
        'plHeader
        '
        Me.plHeader.BackColor = System.Drawing.Color.Gainsboro
        Me.plHeader.Controls.Add(Me.ToolStrip1)
        Me.plHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.plHeader.Location = New System.Drawing.Point(2, 2)
        Me.plHeader.Name = "plHeader"
        Me.plHeader.Size = New System.Drawing.Size(1118, 74)
        Me.plHeader.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbType, Me.tsbBrowse, Me.ToolStripSeparator1, Me.tsbLanguage, Me.tsbLocation, Me.tsbBudget, Me.tsbImport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(10, 0, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1118, 74)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbType
        '
        Me.tsbType.Image = Global.Acquisition.My.Resources.Resources.CrossRef32
        Me.tsbType.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbType.Name = "tsbType"
        Me.tsbType.Size = New System.Drawing.Size(54, 71)
        Me.tsbType.Text = "Set Type"
        Me.tsbType.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbType.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbBrowse
        '
        Me.tsbBrowse.Enabled = False
        Me.tsbBrowse.Image = Global.Acquisition.My.Resources.Resources.OpenFile32_2
        Me.tsbBrowse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbBrowse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBrowse.Name = "tsbBrowse"
        Me.tsbBrowse.Size = New System.Drawing.Size(70, 71)
        Me.tsbBrowse.Text = "Browse File"
        Me.tsbBrowse.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 74)
        '
        'tsbLanguage
        '
        Me.tsbLanguage.Enabled = False
        Me.tsbLanguage.Image = Global.Acquisition.My.Resources.Resources.LinkLanguage32
        Me.tsbLanguage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLanguage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLanguage.Name = "tsbLanguage"
        Me.tsbLanguage.Size = New System.Drawing.Size(82, 71)
        Me.tsbLanguage.Text = "Set Language"
        Me.tsbLanguage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbLanguage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbLocation
        '
        Me.tsbLocation.Enabled = False
        Me.tsbLocation.Image = Global.Acquisition.My.Resources.Resources.Library32
        Me.tsbLocation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLocation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLocation.Name = "tsbLocation"
        Me.tsbLocation.Size = New System.Drawing.Size(76, 71)
        Me.tsbLocation.Text = "Set Location"
        Me.tsbLocation.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbLocation.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbBudget
        '
        Me.tsbBudget.Enabled = False
        Me.tsbBudget.Image = Global.Acquisition.My.Resources.Resources.Fine32
        Me.tsbBudget.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbBudget.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBudget.Name = "tsbBudget"
        Me.tsbBudget.Size = New System.Drawing.Size(68, 71)
        Me.tsbBudget.Text = "Set Budget"
        Me.tsbBudget.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbBudget.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbImport
        '
        Me.tsbImport.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbImport.Enabled = False
        Me.tsbImport.Image = Global.Acquisition.My.Resources.Resources.AddTag32
        Me.tsbImport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(47, 71)
        Me.tsbImport.Text = "Import"
        Me.tsbImport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'plControl
        '
        Me.plControl.BackColor = System.Drawing.Color.Gainsboro
        Me.plControl.Controls.Add(Me.lbNote)
        Me.plControl.Controls.Add(Me.lInfo)
        Me.plControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.plControl.Location = New System.Drawing.Point(2, 534)
        Me.plControl.Name = "plControl"
        Me.plControl.Size = New System.Drawing.Size(1118, 39)
        Me.plControl.TabIndex = 1
        '
        'lbNote
        '
        Me.lbNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbNote.ForeColor = System.Drawing.Color.Blue
        Me.lbNote.Location = New System.Drawing.Point(868, 12)
        Me.lbNote.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.lbNote.Name = "lbNote"
        Me.lbNote.Size = New System.Drawing.Size(241, 19)
        Me.lbNote.TabIndex = 43
        Me.lbNote.Text = "ดับเบิ้ลคลิกเพื่อแก้ไข"
        Me.lbNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lInfo
        '
        Me.lInfo.AutoSize = True
        Me.lInfo.Location = New System.Drawing.Point(8, 12)
        Me.lInfo.Name = "lInfo"
        Me.lInfo.Size = New System.Drawing.Size(0, 16)
        Me.lInfo.TabIndex = 0
        '
        'pldgvImportData
        '
        Me.pldgvImportData.BackColor = System.Drawing.Color.White
        Me.pldgvImportData.Controls.Add(Me.cbAll)
        Me.pldgvImportData.Controls.Add(Me.dgvResource)
        Me.pldgvImportData.Controls.Add(Me.Panel1)
        Me.pldgvImportData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pldgvImportData.Location = New System.Drawing.Point(2, 76)
        Me.pldgvImportData.Name = "pldgvImportData"
        Me.pldgvImportData.Size = New System.Drawing.Size(1118, 458)
        Me.pldgvImportData.TabIndex = 2
        '
        'cbAll
        '
        Me.cbAll.AutoSize = True
        Me.cbAll.Enabled = False
        Me.cbAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbAll.Location = New System.Drawing.Point(10, 54)
        Me.cbAll.Name = "cbAll"
        Me.cbAll.Size = New System.Drawing.Size(15, 14)
        Me.cbAll.TabIndex = 60
        Me.cbAll.UseVisualStyleBackColor = False
        '
        'dgvResource
        '
        Me.dgvResource.AllowUserToAddRows = False
        Me.dgvResource.AllowUserToDeleteRows = False
        Me.dgvResource.AllowUserToResizeRows = False
        Me.dgvResource.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvResource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheckBox, Me.ColnCount, Me.ColState, Me.ColStateFlag, Me.ColFileDup, Me.ColFileDupFlag, Me.ColDBDup, Me.ColDBDupFlag, Me.CoACQDup, Me.ACQCODE, Me.ColACQDupFlag, Me.ColTitle, Me.ColAuthor, Me.ColISN, Me.ColLangCode, Me.ColLanguage, Me.ColYear, Me.ColEdition, Me.ColUnit, Me.ColCopy, Me.ColExpireDate, Me.ColLocationID, Me.ColLocation, Me.ColReason, Me.ColCoverPrice, Me.ColNetPrice, Me.ColQuantity, Me.ColBudgetID, Me.ColBudget, Me.ColUnitID, Me.ColUnitNAME, Me.ColVendorID, Me.ColVendor, Me.ColNote, Me.ColSetType})
        Me.dgvResource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResource.Enabled = False
        Me.dgvResource.Location = New System.Drawing.Point(0, 39)
        Me.dgvResource.MultiSelect = False
        Me.dgvResource.Name = "dgvResource"
        Me.dgvResource.ReadOnly = True
        Me.dgvResource.RowHeadersVisible = False
        Me.dgvResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvResource.Size = New System.Drawing.Size(1118, 419)
        Me.dgvResource.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnDownload)
        Me.Panel1.Controls.Add(Me.btAll)
        Me.Panel1.Controls.Add(Me.btPassed)
        Me.Panel1.Controls.Add(Me.btBlock)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1118, 39)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(887, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 16)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "ดาวน์โหลดแบบฟอร์มนำเข้าข้อมูล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDownload
        '
        Me.btnDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownload.Image = Global.Acquisition.My.Resources.Resources.Download24
        Me.btnDownload.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDownload.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDownload.Location = New System.Drawing.Point(1079, 5)
        Me.btnDownload.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(30, 28)
        Me.btnDownload.TabIndex = 41
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'btAll
        '
        Me.btAll.AutoSize = True
        Me.btAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btAll.FlatAppearance.BorderSize = 0
        Me.btAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAll.Location = New System.Drawing.Point(4, 5)
        Me.btAll.Name = "btAll"
        Me.btAll.Size = New System.Drawing.Size(92, 28)
        Me.btAll.TabIndex = 0
        Me.btAll.Text = "All {Count}"
        Me.btAll.UseVisualStyleBackColor = False
        Me.btAll.Visible = False
        '
        'btPassed
        '
        Me.btPassed.AutoSize = True
        Me.btPassed.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btPassed.FlatAppearance.BorderSize = 0
        Me.btPassed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPassed.Location = New System.Drawing.Point(102, 5)
        Me.btPassed.Name = "btPassed"
        Me.btPassed.Size = New System.Drawing.Size(111, 28)
        Me.btPassed.TabIndex = 0
        Me.btPassed.Text = "Passed {Count}"
        Me.btPassed.UseVisualStyleBackColor = False
        Me.btPassed.Visible = False
        '
        'btBlock
        '
        Me.btBlock.AutoSize = True
        Me.btBlock.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btBlock.FlatAppearance.BorderSize = 0
        Me.btBlock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btBlock.Location = New System.Drawing.Point(219, 5)
        Me.btBlock.Name = "btBlock"
        Me.btBlock.Size = New System.Drawing.Size(111, 28)
        Me.btBlock.TabIndex = 0
        Me.btBlock.Text = "Block {Count}"
        Me.btBlock.UseVisualStyleBackColor = False
        Me.btBlock.Visible = False
        '
        'CMS
        '
        Me.CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeeFileTSM, Me.SeeRecTSM, Me.SeeDBTSM, Me.SeeALLTSM})
        Me.CMS.Name = "CMS"
        Me.CMS.Size = New System.Drawing.Size(262, 92)
        '
        'SeeFileTSM
        '
        Me.SeeFileTSM.Image = Global.Acquisition.My.Resources.Resources.DuplicateCheck24
        Me.SeeFileTSM.Name = "SeeFileTSM"
        Me.SeeFileTSM.Size = New System.Drawing.Size(261, 22)
        Me.SeeFileTSM.Text = "See Duplicate in ImportFile"
        '
        'SeeRecTSM
        '
        Me.SeeRecTSM.Image = Global.Acquisition.My.Resources.Resources.DuplicateCheck24
        Me.SeeRecTSM.Name = "SeeRecTSM"
        Me.SeeRecTSM.Size = New System.Drawing.Size(261, 22)
        Me.SeeRecTSM.Text = "See Duplicate in Acquisition Record"
        '
        'SeeDBTSM
        '
        Me.SeeDBTSM.Image = Global.Acquisition.My.Resources.Resources.DuplicateCheck24
        Me.SeeDBTSM.Name = "SeeDBTSM"
        Me.SeeDBTSM.Size = New System.Drawing.Size(261, 22)
        Me.SeeDBTSM.Text = "See Duplicate Bibliographic"
        '
        'SeeALLTSM
        '
        Me.SeeALLTSM.Image = Global.Acquisition.My.Resources.Resources.DuplicateCheck24
        Me.SeeALLTSM.Name = "SeeALLTSM"
        Me.SeeALLTSM.Size = New System.Drawing.Size(261, 22)
        Me.SeeALLTSM.Text = "See Duplicate All"
        '
        'dlgBrowse
        '
        Me.dlgBrowse.ShowNewFolderButton = False
        '
        'BgWorkerRecord
        '
        Me.BgWorkerRecord.WorkerReportsProgress = True
        Me.BgWorkerRecord.WorkerSupportsCancellation = True
        '
        'ColCheckBox
        '
        Me.ColCheckBox.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColCheckBox.Frozen = True
        Me.ColCheckBox.HeaderText = ""
        Me.ColCheckBox.Name = "ColCheckBox"
        Me.ColCheckBox.ReadOnly = True
        Me.ColCheckBox.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCheckBox.Width = 30
        '
        'ColnCount
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColnCount.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColnCount.HeaderText = "No"
        Me.ColnCount.MinimumWidth = 40
        Me.ColnCount.Name = "ColnCount"
        Me.ColnCount.ReadOnly = True
        Me.ColnCount.Width = 40
        '
        'ColState
        '
        Me.ColState.HeaderText = "Com plete"
        Me.ColState.Name = "ColState"
        Me.ColState.ReadOnly = True
        Me.ColState.Width = 40
        '
        'ColStateFlag
        '
        Me.ColStateFlag.HeaderText = "State Flag"
        Me.ColStateFlag.Name = "ColStateFlag"
        Me.ColStateFlag.ReadOnly = True
        Me.ColStateFlag.Visible = False
        '
        'ColFileDup
        '
        Me.ColFileDup.HeaderText = "Dup. File"
        Me.ColFileDup.Name = "ColFileDup"
        Me.ColFileDup.ReadOnly = True
        Me.ColFileDup.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColFileDup.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColFileDup.Width = 40
        '
        'ColFileDupFlag
        '
        Me.ColFileDupFlag.HeaderText = "FileDupFlag"
        Me.ColFileDupFlag.Name = "ColFileDupFlag"
        Me.ColFileDupFlag.ReadOnly = True
        Me.ColFileDupFlag.Visible = False
        '
        'ColDBDup
        '
        Me.ColDBDup.HeaderText = "Dup. DB"
        Me.ColDBDup.Name = "ColDBDup"
        Me.ColDBDup.ReadOnly = True
        Me.ColDBDup.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDBDup.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColDBDup.Width = 40
        '
        'ColDBDupFlag
        '
        Me.ColDBDupFlag.HeaderText = "DBDupFlag"
        Me.ColDBDupFlag.Name = "ColDBDupFlag"
        Me.ColDBDupFlag.ReadOnly = True
        Me.ColDBDupFlag.Visible = False
        '
        'CoACQDup
        '
        Me.CoACQDup.HeaderText = "Dup. ACQ"
        Me.CoACQDup.Name = "CoACQDup"
        Me.CoACQDup.ReadOnly = True
        Me.CoACQDup.Width = 40
        '
        'ACQCODE
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ACQCODE.DefaultCellStyle = DataGridViewCellStyle3
        Me.ACQCODE.HeaderText = "ACQCODE"
        Me.ACQCODE.Name = "ACQCODE"
        Me.ACQCODE.ReadOnly = True
        '
        'ColACQDupFlag
        '
        Me.ColACQDupFlag.HeaderText = "ACQDupFlag"
        Me.ColACQDupFlag.Name = "ColACQDupFlag"
        Me.ColACQDupFlag.ReadOnly = True
        Me.ColACQDupFlag.Visible = False
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColTitle.HeaderText = "Name"
        Me.ColTitle.MinimumWidth = 150
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        Me.ColTitle.Width = 300
        '
        'ColAuthor
        '
        Me.ColAuthor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColAuthor.HeaderText = "Author"
        Me.ColAuthor.MinimumWidth = 100
        Me.ColAuthor.Name = "ColAuthor"
        Me.ColAuthor.ReadOnly = True
        Me.ColAuthor.Width = 200
        '
        'ColISN
        '
        Me.ColISN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColISN.HeaderText = "ISN"
        Me.ColISN.MinimumWidth = 100
        Me.ColISN.Name = "ColISN"
        Me.ColISN.ReadOnly = True
        Me.ColISN.Width = 130
        '
        'ColLangCode
        '
        Me.ColLangCode.HeaderText = "LangCode"
        Me.ColLangCode.Name = "ColLangCode"
        Me.ColLangCode.ReadOnly = True
        Me.ColLangCode.Visible = False
        Me.ColLangCode.Width = 70
        '
        'ColLanguage
        '
        Me.ColLanguage.HeaderText = "Language"
        Me.ColLanguage.MinimumWidth = 50
        Me.ColLanguage.Name = "ColLanguage"
        Me.ColLanguage.ReadOnly = True
        Me.ColLanguage.Width = 70
        '
        'ColYear
        '
        Me.ColYear.HeaderText = "Year"
        Me.ColYear.MinimumWidth = 50
        Me.ColYear.Name = "ColYear"
        Me.ColYear.ReadOnly = True
        Me.ColYear.Width = 50
        '
        'ColEdition
        '
        Me.ColEdition.HeaderText = "Edition"
        Me.ColEdition.MinimumWidth = 70
        Me.ColEdition.Name = "ColEdition"
        Me.ColEdition.ReadOnly = True
        '
        'ColUnit
        '
        Me.ColUnit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColUnit.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColUnit.HeaderText = "Unit"
        Me.ColUnit.MinimumWidth = 30
        Me.ColUnit.Name = "ColUnit"
        Me.ColUnit.ReadOnly = True
        Me.ColUnit.Width = 50
        '
        'ColCopy
        '
        Me.ColCopy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCopy.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColCopy.HeaderText = "Copy"
        Me.ColCopy.MinimumWidth = 50
        Me.ColCopy.Name = "ColCopy"
        Me.ColCopy.ReadOnly = True
        Me.ColCopy.Visible = False
        Me.ColCopy.Width = 70
        '
        'ColExpireDate
        '
        Me.ColExpireDate.HeaderText = "Expire Date"
        Me.ColExpireDate.MinimumWidth = 50
        Me.ColExpireDate.Name = "ColExpireDate"
        Me.ColExpireDate.ReadOnly = True
        '
        'ColLocationID
        '
        Me.ColLocationID.HeaderText = "LocationID"
        Me.ColLocationID.Name = "ColLocationID"
        Me.ColLocationID.ReadOnly = True
        Me.ColLocationID.Visible = False
        '
        'ColLocation
        '
        Me.ColLocation.HeaderText = "Location"
        Me.ColLocation.MinimumWidth = 100
        Me.ColLocation.Name = "ColLocation"
        Me.ColLocation.ReadOnly = True
        Me.ColLocation.Width = 150
        '
        'ColReason
        '
        Me.ColReason.HeaderText = "Reason"
        Me.ColReason.MinimumWidth = 150
        Me.ColReason.Name = "ColReason"
        Me.ColReason.ReadOnly = True
        Me.ColReason.Width = 200
        '
        'ColCoverPrice
        '
        Me.ColCoverPrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCoverPrice.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColCoverPrice.HeaderText = "Price"
        Me.ColCoverPrice.MinimumWidth = 70
        Me.ColCoverPrice.Name = "ColCoverPrice"
        Me.ColCoverPrice.ReadOnly = True
        '
        'ColNetPrice
        '
        Me.ColNetPrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNetPrice.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColNetPrice.HeaderText = "Net Price"
        Me.ColNetPrice.MinimumWidth = 70
        Me.ColNetPrice.Name = "ColNetPrice"
        Me.ColNetPrice.ReadOnly = True
        Me.ColNetPrice.Width = 110
        '
        'ColQuantity
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColQuantity.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColQuantity.HeaderText = "Quantity"
        Me.ColQuantity.MinimumWidth = 50
        Me.ColQuantity.Name = "ColQuantity"
        Me.ColQuantity.ReadOnly = True
        Me.ColQuantity.Width = 70
        '
        'ColBudgetID
        '
        Me.ColBudgetID.HeaderText = "BudgetID"
        Me.ColBudgetID.MinimumWidth = 70
        Me.ColBudgetID.Name = "ColBudgetID"
        Me.ColBudgetID.ReadOnly = True
        Me.ColBudgetID.Visible = False
        '
        'ColBudget
        '
        Me.ColBudget.HeaderText = "Budget Name"
        Me.ColBudget.MinimumWidth = 80
        Me.ColBudget.Name = "ColBudget"
        Me.ColBudget.ReadOnly = True
        Me.ColBudget.Visible = False
        Me.ColBudget.Width = 110
        '
        'ColUnitID
        '
        Me.ColUnitID.HeaderText = "UnitID"
        Me.ColUnitID.MinimumWidth = 70
        Me.ColUnitID.Name = "ColUnitID"
        Me.ColUnitID.ReadOnly = True
        Me.ColUnitID.Visible = False
        '
        'ColUnitNAME
        '
        Me.ColUnitNAME.HeaderText = "Unit Name"
        Me.ColUnitNAME.MinimumWidth = 70
        Me.ColUnitNAME.Name = "ColUnitNAME"
        Me.ColUnitNAME.ReadOnly = True
        Me.ColUnitNAME.Visible = False
        '
        'ColVendorID
        '
        Me.ColVendorID.HeaderText = "VendorID"
        Me.ColVendorID.Name = "ColVendorID"
        Me.ColVendorID.ReadOnly = True
        Me.ColVendorID.Visible = False
        '
        'ColVendor
        '
        Me.ColVendor.HeaderText = "Vendor Name"
        Me.ColVendor.MinimumWidth = 100
        Me.ColVendor.Name = "ColVendor"
        Me.ColVendor.ReadOnly = True
        Me.ColVendor.Width = 130
        '
        'ColNote
        '
        Me.ColNote.HeaderText = "Note"
        Me.ColNote.MinimumWidth = 150
        Me.ColNote.Name = "ColNote"
        Me.ColNote.ReadOnly = True
        Me.ColNote.Width = 250
        '
        'ColSetType
        '
        Me.ColSetType.HeaderText = "Set Type"
        Me.ColSetType.Name = "ColSetType"
        Me.ColSetType.ReadOnly = True
        Me.ColSetType.Visible = False
        '
        'DlgImportFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1126, 599)
        Me.MinimizeBox = False
        Me.Name = "DlgImportFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "นำเข้าข้อมูลทรัพยากร"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.plHeader.ResumeLayout(False)
        Me.plHeader.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.plControl.ResumeLayout(False)
        Me.plControl.PerformLayout()
        Me.pldgvImportData.ResumeLayout(False)
        Me.pldgvImportData.PerformLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.CMS.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
