<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgWebSuggestion
    Inherits BelsaVik._inheritForm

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbNote = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbType = New System.Windows.Forms.ToolStripButton()
        Me.tsblanguage = New System.Windows.Forms.ToolStripButton()
        Me.tsbLocation = New System.Windows.Forms.ToolStripButton()
        Me.tsbbudget = New System.Windows.Forms.ToolStripButton()
        Me.tsbCreate = New System.Windows.Forms.ToolStripButton()
        Me.tsbReject = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbAll = New System.Windows.Forms.CheckBox()
        Me.dgvWebsuggest = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRecTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSACQID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCompleteFlagPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCompleteFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDuplicateDBPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDuplicateFlagDB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDuplicateACQPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDuplicateFlagACQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrio_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CoSTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLangcode_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLanguage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPublisher_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPublisher = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocation_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReason = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVendor_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVendor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCoverPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNetPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudget_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudget = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnitID_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnitName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUserID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSuggestionPerson = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvWebsuggest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(1071, 576)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(807, 20)
        Me.lblTitle.Text = "รายการทรัพยากรผ่านเว็บไซต์"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lbNote, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1067, 572)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lbNote
        '
        Me.lbNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbNote.ForeColor = System.Drawing.Color.Blue
        Me.lbNote.Location = New System.Drawing.Point(823, 553)
        Me.lbNote.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.lbNote.Name = "lbNote"
        Me.lbNote.Size = New System.Drawing.Size(241, 19)
        Me.lbNote.TabIndex = 44
        Me.lbNote.Text = "ดับเบิ้ลคลิกเพื่อแก้ไข"
        Me.lbNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefresh, Me.ToolStripSeparator2, Me.tsbSearch, Me.tsbType, Me.tsblanguage, Me.tsbLocation, Me.tsbbudget, Me.tsbCreate, Me.tsbReject})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 10)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1067, 46)
        Me.ToolStrip1.TabIndex = 15
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = My.Resources.Refresh32
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(39, 43)
        Me.tsbRefresh.Text = "รีเฟรช"
        Me.tsbRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 46)
        '
        'tsbSearch
        '
        Me.tsbSearch.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSearch.Image = My.Resources.Search32
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(39, 43)
        Me.tsbSearch.Text = "สืบค้น"
        Me.tsbSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbType
        '
        Me.tsbType.ForeColor = System.Drawing.Color.DimGray
        Me.tsbType.Image = My.Resources.CrossRef32
        Me.tsbType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbType.Name = "tsbType"
        Me.tsbType.Size = New System.Drawing.Size(54, 43)
        Me.tsbType.Text = "Set Type"
        Me.tsbType.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbType.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsblanguage
        '
        Me.tsblanguage.ForeColor = System.Drawing.Color.DimGray
        Me.tsblanguage.Image = My.Resources.LinkLanguage32
        Me.tsblanguage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsblanguage.Name = "tsblanguage"
        Me.tsblanguage.Size = New System.Drawing.Size(63, 43)
        Me.tsblanguage.Text = "Language"
        Me.tsblanguage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsblanguage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbLocation
        '
        Me.tsbLocation.ForeColor = System.Drawing.Color.DimGray
        Me.tsbLocation.Image = My.Resources.Library32
        Me.tsbLocation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLocation.Name = "tsbLocation"
        Me.tsbLocation.Size = New System.Drawing.Size(57, 43)
        Me.tsbLocation.Text = "Location"
        Me.tsbLocation.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbLocation.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbbudget
        '
        Me.tsbbudget.ForeColor = System.Drawing.Color.DimGray
        Me.tsbbudget.Image = My.Resources.Fine32
        Me.tsbbudget.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbbudget.Name = "tsbbudget"
        Me.tsbbudget.Size = New System.Drawing.Size(49, 43)
        Me.tsbbudget.Text = "Budget"
        Me.tsbbudget.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbbudget.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCreate
        '
        Me.tsbCreate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbCreate.ForeColor = System.Drawing.Color.DimGray
        Me.tsbCreate.Image = My.Resources.Add32
        Me.tsbCreate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCreate.Name = "tsbCreate"
        Me.tsbCreate.Size = New System.Drawing.Size(45, 43)
        Me.tsbCreate.Text = "Create"
        Me.tsbCreate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbReject
        '
        Me.tsbReject.ForeColor = System.Drawing.Color.DimGray
        Me.tsbReject.Image = My.Resources.Delete32
        Me.tsbReject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReject.Name = "tsbReject"
        Me.tsbReject.Size = New System.Drawing.Size(43, 43)
        Me.tsbReject.Text = "Reject"
        Me.tsbReject.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbAll)
        Me.Panel1.Controls.Add(Me.dgvWebsuggest)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1061, 486)
        Me.Panel1.TabIndex = 18
        '
        'cbAll
        '
        Me.cbAll.AutoSize = True
        Me.cbAll.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cbAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbAll.Location = New System.Drawing.Point(9, 14)
        Me.cbAll.Name = "cbAll"
        Me.cbAll.Size = New System.Drawing.Size(15, 14)
        Me.cbAll.TabIndex = 60
        Me.cbAll.UseVisualStyleBackColor = False
        '
        'dgvWebsuggest
        '
        Me.dgvWebsuggest.AllowUserToAddRows = False
        Me.dgvWebsuggest.AllowUserToDeleteRows = False
        Me.dgvWebsuggest.AllowUserToResizeRows = False
        Me.dgvWebsuggest.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWebsuggest.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvWebsuggest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWebsuggest.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.RecTypeID, Me.ColRecTypeName, Me.ColSACQID, Me.ColCompleteFlagPic, Me.ColCompleteFlag, Me.ColDuplicateDBPic, Me.ColDuplicateFlagDB, Me.ColDuplicateACQPic, Me.ColDuplicateFlagACQ, Me.ColPrio_ID, Me.ColPrio, Me.ColSDate, Me.CoSTime, Me.ColTitle, Me.ColAuthor, Me.ColISN, Me.ColLangcode_ID, Me.ColLanguage, Me.ColPublisher_ID, Me.ColPublisher, Me.ColYear, Me.ColEdition, Me.ColUnit, Me.ColLocation_ID, Me.ColLocation, Me.ColReason, Me.ColVendor_ID, Me.ColVendor, Me.ColCoverPrice, Me.ColNetPrice, Me.ColQuantity, Me.ColBudget_ID, Me.ColBudget, Me.ColUnitID_ID, Me.ColUnitName, Me.ColNote, Me.ColUserID, Me.ColSuggestionPerson})
        Me.dgvWebsuggest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvWebsuggest.Location = New System.Drawing.Point(0, 0)
        Me.dgvWebsuggest.MultiSelect = False
        Me.dgvWebsuggest.Name = "dgvWebsuggest"
        Me.dgvWebsuggest.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWebsuggest.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvWebsuggest.RowHeadersVisible = False
        Me.dgvWebsuggest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvWebsuggest.Size = New System.Drawing.Size(1061, 486)
        Me.dgvWebsuggest.TabIndex = 17
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.MinimumWidth = 30
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        Me.ColCheck.Width = 30
        '
        'ColNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColNo.HeaderText = "No"
        Me.ColNo.MinimumWidth = 30
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 30
        '
        'RecTypeID
        '
        Me.RecTypeID.HeaderText = "RecType"
        Me.RecTypeID.Name = "RecTypeID"
        Me.RecTypeID.ReadOnly = True
        Me.RecTypeID.Visible = False
        Me.RecTypeID.Width = 5
        '
        'ColRecTypeName
        '
        Me.ColRecTypeName.HeaderText = "TypeName"
        Me.ColRecTypeName.MinimumWidth = 50
        Me.ColRecTypeName.Name = "ColRecTypeName"
        Me.ColRecTypeName.ReadOnly = True
        '
        'ColSACQID
        '
        Me.ColSACQID.HeaderText = "ACQSID"
        Me.ColSACQID.Name = "ColSACQID"
        Me.ColSACQID.ReadOnly = True
        Me.ColSACQID.Visible = False
        Me.ColSACQID.Width = 5
        '
        'ColCompleteFlagPic
        '
        Me.ColCompleteFlagPic.HeaderText = "Com plete"
        Me.ColCompleteFlagPic.MinimumWidth = 40
        Me.ColCompleteFlagPic.Name = "ColCompleteFlagPic"
        Me.ColCompleteFlagPic.ReadOnly = True
        Me.ColCompleteFlagPic.Width = 40
        '
        'ColCompleteFlag
        '
        Me.ColCompleteFlag.HeaderText = "CompleteFlag"
        Me.ColCompleteFlag.Name = "ColCompleteFlag"
        Me.ColCompleteFlag.ReadOnly = True
        Me.ColCompleteFlag.Visible = False
        '
        'ColDuplicateDBPic
        '
        Me.ColDuplicateDBPic.HeaderText = "Dup. DB"
        Me.ColDuplicateDBPic.MinimumWidth = 40
        Me.ColDuplicateDBPic.Name = "ColDuplicateDBPic"
        Me.ColDuplicateDBPic.ReadOnly = True
        Me.ColDuplicateDBPic.Width = 40
        '
        'ColDuplicateFlagDB
        '
        Me.ColDuplicateFlagDB.HeaderText = "DuplicateFlagDB"
        Me.ColDuplicateFlagDB.Name = "ColDuplicateFlagDB"
        Me.ColDuplicateFlagDB.ReadOnly = True
        Me.ColDuplicateFlagDB.Visible = False
        '
        'ColDuplicateACQPic
        '
        Me.ColDuplicateACQPic.HeaderText = "Dup. ACQ"
        Me.ColDuplicateACQPic.MinimumWidth = 40
        Me.ColDuplicateACQPic.Name = "ColDuplicateACQPic"
        Me.ColDuplicateACQPic.ReadOnly = True
        Me.ColDuplicateACQPic.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDuplicateACQPic.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColDuplicateACQPic.Width = 40
        '
        'ColDuplicateFlagACQ
        '
        Me.ColDuplicateFlagACQ.HeaderText = "DuplicateFlagACQ"
        Me.ColDuplicateFlagACQ.Name = "ColDuplicateFlagACQ"
        Me.ColDuplicateFlagACQ.ReadOnly = True
        Me.ColDuplicateFlagACQ.Visible = False
        '
        'ColPrio_ID
        '
        Me.ColPrio_ID.HeaderText = "PRIO_ID"
        Me.ColPrio_ID.Name = "ColPrio_ID"
        Me.ColPrio_ID.ReadOnly = True
        Me.ColPrio_ID.Visible = False
        '
        'ColPrio
        '
        Me.ColPrio.HeaderText = "PRIO"
        Me.ColPrio.MinimumWidth = 50
        Me.ColPrio.Name = "ColPrio"
        Me.ColPrio.ReadOnly = True
        Me.ColPrio.Visible = False
        Me.ColPrio.Width = 50
        '
        'ColSDate
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColSDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColSDate.HeaderText = "Suggest Date"
        Me.ColSDate.MinimumWidth = 85
        Me.ColSDate.Name = "ColSDate"
        Me.ColSDate.ReadOnly = True
        Me.ColSDate.Width = 85
        '
        'CoSTime
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CoSTime.DefaultCellStyle = DataGridViewCellStyle5
        Me.CoSTime.HeaderText = "Suggest Time"
        Me.CoSTime.MinimumWidth = 75
        Me.CoSTime.Name = "CoSTime"
        Me.CoSTime.ReadOnly = True
        Me.CoSTime.Width = 75
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColTitle.HeaderText = "Name"
        Me.ColTitle.MinimumWidth = 100
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        '
        'ColAuthor
        '
        Me.ColAuthor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColAuthor.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColAuthor.HeaderText = "Author"
        Me.ColAuthor.MinimumWidth = 100
        Me.ColAuthor.Name = "ColAuthor"
        Me.ColAuthor.ReadOnly = True
        '
        'ColISN
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColISN.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColISN.HeaderText = "ISBN"
        Me.ColISN.Name = "ColISN"
        Me.ColISN.ReadOnly = True
        '
        'ColLangcode_ID
        '
        Me.ColLangcode_ID.HeaderText = "Langcode_ID"
        Me.ColLangcode_ID.Name = "ColLangcode_ID"
        Me.ColLangcode_ID.ReadOnly = True
        Me.ColLangcode_ID.Visible = False
        Me.ColLangcode_ID.Width = 5
        '
        'ColLanguage
        '
        Me.ColLanguage.HeaderText = "Language"
        Me.ColLanguage.Name = "ColLanguage"
        Me.ColLanguage.ReadOnly = True
        Me.ColLanguage.Width = 70
        '
        'ColPublisher_ID
        '
        Me.ColPublisher_ID.HeaderText = "Publisher_ID"
        Me.ColPublisher_ID.Name = "ColPublisher_ID"
        Me.ColPublisher_ID.ReadOnly = True
        Me.ColPublisher_ID.Visible = False
        Me.ColPublisher_ID.Width = 5
        '
        'ColPublisher
        '
        Me.ColPublisher.HeaderText = "Publisher"
        Me.ColPublisher.Name = "ColPublisher"
        Me.ColPublisher.ReadOnly = True
        Me.ColPublisher.Visible = False
        '
        'ColYear
        '
        Me.ColYear.HeaderText = "Year"
        Me.ColYear.Name = "ColYear"
        Me.ColYear.ReadOnly = True
        Me.ColYear.Width = 50
        '
        'ColEdition
        '
        Me.ColEdition.HeaderText = "Edition"
        Me.ColEdition.MinimumWidth = 30
        Me.ColEdition.Name = "ColEdition"
        Me.ColEdition.ReadOnly = True
        '
        'ColUnit
        '
        Me.ColUnit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColUnit.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColUnit.HeaderText = "Unit"
        Me.ColUnit.Name = "ColUnit"
        Me.ColUnit.ReadOnly = True
        Me.ColUnit.Width = 40
        '
        'ColLocation_ID
        '
        Me.ColLocation_ID.HeaderText = "LocationID"
        Me.ColLocation_ID.Name = "ColLocation_ID"
        Me.ColLocation_ID.ReadOnly = True
        Me.ColLocation_ID.Visible = False
        Me.ColLocation_ID.Width = 5
        '
        'ColLocation
        '
        Me.ColLocation.HeaderText = "Location"
        Me.ColLocation.Name = "ColLocation"
        Me.ColLocation.ReadOnly = True
        '
        'ColReason
        '
        Me.ColReason.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColReason.HeaderText = "Reason"
        Me.ColReason.MinimumWidth = 50
        Me.ColReason.Name = "ColReason"
        Me.ColReason.ReadOnly = True
        '
        'ColVendor_ID
        '
        Me.ColVendor_ID.HeaderText = "Vendor_ID"
        Me.ColVendor_ID.Name = "ColVendor_ID"
        Me.ColVendor_ID.ReadOnly = True
        Me.ColVendor_ID.Visible = False
        Me.ColVendor_ID.Width = 5
        '
        'ColVendor
        '
        Me.ColVendor.HeaderText = "Vendor"
        Me.ColVendor.Name = "ColVendor"
        Me.ColVendor.ReadOnly = True
        Me.ColVendor.Visible = False
        '
        'ColCoverPrice
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCoverPrice.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColCoverPrice.HeaderText = "Price"
        Me.ColCoverPrice.Name = "ColCoverPrice"
        Me.ColCoverPrice.ReadOnly = True
        Me.ColCoverPrice.Width = 70
        '
        'ColNetPrice
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNetPrice.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColNetPrice.HeaderText = "Net price"
        Me.ColNetPrice.Name = "ColNetPrice"
        Me.ColNetPrice.ReadOnly = True
        Me.ColNetPrice.Width = 70
        '
        'ColQuantity
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColQuantity.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColQuantity.HeaderText = "Quantity"
        Me.ColQuantity.MinimumWidth = 60
        Me.ColQuantity.Name = "ColQuantity"
        Me.ColQuantity.ReadOnly = True
        Me.ColQuantity.Width = 60
        '
        'ColBudget_ID
        '
        Me.ColBudget_ID.HeaderText = "Budget_ID"
        Me.ColBudget_ID.Name = "ColBudget_ID"
        Me.ColBudget_ID.ReadOnly = True
        Me.ColBudget_ID.Visible = False
        Me.ColBudget_ID.Width = 5
        '
        'ColBudget
        '
        Me.ColBudget.HeaderText = "Budget"
        Me.ColBudget.MinimumWidth = 60
        Me.ColBudget.Name = "ColBudget"
        Me.ColBudget.ReadOnly = True
        Me.ColBudget.Width = 60
        '
        'ColUnitID_ID
        '
        Me.ColUnitID_ID.HeaderText = "UnitID_ID"
        Me.ColUnitID_ID.Name = "ColUnitID_ID"
        Me.ColUnitID_ID.ReadOnly = True
        Me.ColUnitID_ID.Visible = False
        Me.ColUnitID_ID.Width = 5
        '
        'ColUnitName
        '
        Me.ColUnitName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColUnitName.HeaderText = "Budget Unit"
        Me.ColUnitName.MinimumWidth = 50
        Me.ColUnitName.Name = "ColUnitName"
        Me.ColUnitName.ReadOnly = True
        '
        'ColNote
        '
        Me.ColNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColNote.HeaderText = "Note"
        Me.ColNote.MinimumWidth = 50
        Me.ColNote.Name = "ColNote"
        Me.ColNote.ReadOnly = True
        '
        'ColUserID
        '
        Me.ColUserID.HeaderText = "UserID (Suggest)"
        Me.ColUserID.Name = "ColUserID"
        Me.ColUserID.ReadOnly = True
        Me.ColUserID.Visible = False
        Me.ColUserID.Width = 5
        '
        'ColSuggestionPerson
        '
        Me.ColSuggestionPerson.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSuggestionPerson.HeaderText = "Suggestion Person"
        Me.ColSuggestionPerson.MinimumWidth = 70
        Me.ColSuggestionPerson.Name = "ColSuggestionPerson"
        Me.ColSuggestionPerson.ReadOnly = True
        '
        'DlgWebSuggestion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1075, 600)
        Me.Name = "DlgWebSuggestion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รายการทรัพยากรผ่านเว็บไซต์"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvWebsuggest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReject As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsblanguage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbbudget As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCreate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLocation As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbType As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvWebsuggest As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbAll As System.Windows.Forms.CheckBox
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRecTypeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSACQID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCompleteFlagPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCompleteFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDuplicateDBPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDuplicateFlagDB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDuplicateACQPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDuplicateFlagACQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPrio_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPrio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CoSTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLangcode_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLanguage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPublisher_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPublisher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocation_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReason As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVendor_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVendor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCoverPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNetPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQuantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBudget_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBudget As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnitID_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnitName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUserID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSuggestionPerson As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbNote As System.Windows.Forms.Label

End Class
