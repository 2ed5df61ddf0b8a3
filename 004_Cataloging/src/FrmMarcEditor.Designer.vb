Partial Public NotInheritable Class FrmMarcEditor
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfMarcEditor

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMarcEditor))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbLeader07 = New System.Windows.Forms.ComboBox()
        Me.lbl = New System.Windows.Forms.Label()
        Me.txtBibID = New System.Windows.Forms.TextBox()
        Me.chkOpac = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLeader = New System.Windows.Forms.TextBox()
        Me.cmbLeader06 = New System.Windows.Forms.ComboBox()
        Me.myContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiAddTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiRemTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiRepTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiSymbol = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmiSubfield = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.imlTemplate = New System.Windows.Forms.ImageList(Me.components)
        Me.myStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCreate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUpdate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblMatType = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmsTemplate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsExport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiMarc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiXml = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiMods = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiDtd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiCardView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiDCView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiRDAView = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsOpenFile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiOpenMarc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiOpenDc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiOpenMedia = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkIndex = New System.Windows.Forms.CheckBox()
        Me.chkDelete = New System.Windows.Forms.CheckBox()
        Me.chkUnion = New System.Windows.Forms.CheckBox()
        Me.chkRDA = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.bgwUnion = New System.ComponentModel.BackgroundWorker()
        Me.bgwIndex = New System.ComponentModel.BackgroundWorker()
        Me.bgwStatus = New System.ComponentModel.BackgroundWorker()
        Me.btnHide = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvWorkSheet = New System.Windows.Forms.DataGridView()
        Me.mnuEditor = New Cataloging.UscMarcEditorMenu()
        Me.ColTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.myContextMenuStrip.SuspendLayout()
        Me.myStatusStrip.SuspendLayout()
        Me.cmsExport.SuspendLayout()
        Me.cmsView.SuspendLayout()
        Me.cmsOpenFile.SuspendLayout()
        CType(Me.btnHide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvWorkSheet)
        Me.pnlBackground.Controls.Add(Me.myStatusStrip)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Controls.Add(Me.mnuEditor)
        Me.pnlBackground.Padding = New System.Windows.Forms.Padding(2, 4, 2, 2)
        Me.pnlBackground.Size = New System.Drawing.Size(1115, 575)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(858, 20)
        Me.lblTitle.Text = "ระเบียนบรรณานุกรม"
        '
        'cmbLeader07
        '
        Me.cmbLeader07.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmbLeader07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLeader07.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbLeader07.FormattingEnabled = True
        Me.cmbLeader07.Items.AddRange(New Object() {"a - Monographic component part", "b - Serial component part", "c - Collection", "d - Subunit", "i - Integrating resource", "m - Monograph/item", "s - Serial"})
        Me.cmbLeader07.Location = New System.Drawing.Point(557, 3)
        Me.cmbLeader07.Name = "cmbLeader07"
        Me.cmbLeader07.Size = New System.Drawing.Size(252, 24)
        Me.cmbLeader07.TabIndex = 32
        '
        'lbl
        '
        Me.lbl.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl.AutoSize = True
        Me.lbl.ForeColor = System.Drawing.Color.Black
        Me.lbl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl.Location = New System.Drawing.Point(3, 7)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(47, 16)
        Me.lbl.TabIndex = 36
        Me.lbl.Text = "Leader"
        '
        'txtBibID
        '
        Me.txtBibID.AccessibleName = "0"
        Me.txtBibID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBibID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBibID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBibID.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtBibID.Location = New System.Drawing.Point(56, 3)
        Me.txtBibID.Name = "txtBibID"
        Me.txtBibID.ReadOnly = True
        Me.txtBibID.Size = New System.Drawing.Size(116, 23)
        Me.txtBibID.TabIndex = 35
        Me.txtBibID.Text = "b########"
        '
        'chkOpac
        '
        Me.chkOpac.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkOpac.AutoSize = True
        Me.chkOpac.Checked = True
        Me.chkOpac.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpac.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkOpac.Location = New System.Drawing.Point(178, 4)
        Me.chkOpac.Name = "chkOpac"
        Me.chkOpac.Size = New System.Drawing.Size(109, 20)
        Me.chkOpac.TabIndex = 38
        Me.chkOpac.Text = "แสดงบน OPAC"
        Me.chkOpac.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Bib ID"
        '
        'txtLeader
        '
        Me.txtLeader.AccessibleName = "0"
        Me.txtLeader.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtLeader.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeader.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtLeader.Location = New System.Drawing.Point(56, 3)
        Me.txtLeader.Name = "txtLeader"
        Me.txtLeader.ReadOnly = True
        Me.txtLeader.Size = New System.Drawing.Size(235, 23)
        Me.txtLeader.TabIndex = 37
        Me.txtLeader.Text = "#####nam##22#####ua#4500"
        '
        'cmbLeader06
        '
        Me.cmbLeader06.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmbLeader06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLeader06.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbLeader06.FormattingEnabled = True
        Me.cmbLeader06.Items.AddRange(New Object() {"a - Language material", "c - Notated music", "d - Manuscript notated music", "e - Cartographic material", "f - Manuscript cartographic material", "g - Projected medium", "i - Nonmusical sound recording", "j - Musical sound recording", "k - Two-dimensional", "m - Computer file", "o - Kit", "p - Mixed material", "r - Three-dimensional artifact", "t - Manuscript language material"})
        Me.cmbLeader06.Location = New System.Drawing.Point(297, 3)
        Me.cmbLeader06.MaxDropDownItems = 14
        Me.cmbLeader06.Name = "cmbLeader06"
        Me.cmbLeader06.Size = New System.Drawing.Size(254, 24)
        Me.cmbLeader06.TabIndex = 31
        '
        'myContextMenuStrip
        '
        Me.myContextMenuStrip.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.myContextMenuStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.myContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiAddTag, Me.cmiRemTag, Me.cmiRepTag, Me.cmiSymbol, Me.ToolStripSeparator11, Me.cmiSubfield})
        Me.myContextMenuStrip.Name = "myContextMenuStrip"
        Me.myContextMenuStrip.Size = New System.Drawing.Size(211, 160)
        '
        'cmiAddTag
        '
        Me.cmiAddTag.Image = CType(resources.GetObject("cmiAddTag.Image"), System.Drawing.Image)
        Me.cmiAddTag.Name = "cmiAddTag"
        Me.cmiAddTag.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.cmiAddTag.Size = New System.Drawing.Size(210, 30)
        Me.cmiAddTag.Text = "เพิ่มเขตข้อมูล"
        '
        'cmiRemTag
        '
        Me.cmiRemTag.Image = CType(resources.GetObject("cmiRemTag.Image"), System.Drawing.Image)
        Me.cmiRemTag.Name = "cmiRemTag"
        Me.cmiRemTag.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.cmiRemTag.Size = New System.Drawing.Size(210, 30)
        Me.cmiRemTag.Text = "ลบเขตข้อมูล"
        '
        'cmiRepTag
        '
        Me.cmiRepTag.Image = CType(resources.GetObject("cmiRepTag.Image"), System.Drawing.Image)
        Me.cmiRepTag.Name = "cmiRepTag"
        Me.cmiRepTag.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.cmiRepTag.Size = New System.Drawing.Size(210, 30)
        Me.cmiRepTag.Text = "ทำซ้ำเขตข้อมูล"
        '
        'cmiSymbol
        '
        Me.cmiSymbol.Image = CType(resources.GetObject("cmiSymbol.Image"), System.Drawing.Image)
        Me.cmiSymbol.Name = "cmiSymbol"
        Me.cmiSymbol.Size = New System.Drawing.Size(210, 30)
        Me.cmiSymbol.Text = "แทรกสัญลักษณ์"
        Me.cmiSymbol.Visible = False
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(207, 6)
        Me.ToolStripSeparator11.Visible = False
        '
        'cmiSubfield
        '
        Me.cmiSubfield.Image = CType(resources.GetObject("cmiSubfield.Image"), System.Drawing.Image)
        Me.cmiSubfield.Name = "cmiSubfield"
        Me.cmiSubfield.Size = New System.Drawing.Size(210, 30)
        Me.cmiSubfield.Text = "เพิ่มเขตข้อมูลย่อย"
        Me.cmiSubfield.Visible = False
        '
        'mnuInd
        '
        Me.mnuInd.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.mnuInd.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mnuInd.Name = "MenuStripInd"
        Me.mnuInd.ShowImageMargin = False
        Me.mnuInd.Size = New System.Drawing.Size(36, 4)
        '
        'imlTemplate
        '
        Me.imlTemplate.ImageStream = CType(resources.GetObject("imlTemplate.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTemplate.TransparentColor = System.Drawing.Color.Transparent
        Me.imlTemplate.Images.SetKeyName(0, "Template.png")
        Me.imlTemplate.Images.SetKeyName(1, "Public template.png")
        Me.imlTemplate.Images.SetKeyName(2, "Share Template.png")
        Me.imlTemplate.Images.SetKeyName(3, "Template Default.png")
        Me.imlTemplate.Images.SetKeyName(4, "Public Template Default.png")
        Me.imlTemplate.Images.SetKeyName(5, "Share Template Default.png")
        '
        'myStatusStrip
        '
        Me.myStatusStrip.BackColor = System.Drawing.SystemColors.Control
        Me.myStatusStrip.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.myStatusStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.myStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMode, Me.lblCreate, Me.lblUpdate, Me.lblMatType})
        Me.myStatusStrip.Location = New System.Drawing.Point(2, 549)
        Me.myStatusStrip.Name = "myStatusStrip"
        Me.myStatusStrip.Size = New System.Drawing.Size(1111, 24)
        Me.myStatusStrip.SizingGrip = False
        Me.myStatusStrip.TabIndex = 25
        '
        'lblMode
        '
        Me.lblMode.AccessibleName = "0"
        Me.lblMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lblMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblMode.Margin = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(103, 20)
        Me.lblMode.Text = "โหมด : สร้างใหม่"
        '
        'lblCreate
        '
        Me.lblCreate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lblCreate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblCreate.Name = "lblCreate"
        Me.lblCreate.Size = New System.Drawing.Size(184, 20)
        Me.lblCreate.Text = "วันที่สร้าง :  --/--/---- 00:00:00"
        Me.lblCreate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUpdate
        '
        Me.lblUpdate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lblUpdate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(207, 20)
        Me.lblUpdate.Text = "ปรับปรุงล่าสุด :  --/--/---- 00:00:00"
        Me.lblUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMatType
        '
        Me.lblMatType.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lblMatType.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblMatType.Name = "lblMatType"
        Me.lblMatType.Size = New System.Drawing.Size(598, 20)
        Me.lblMatType.Spring = True
        '
        'cmsTemplate
        '
        Me.cmsTemplate.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsTemplate.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsTemplate.Name = "MenuStripInd"
        Me.cmsTemplate.ShowImageMargin = False
        Me.cmsTemplate.Size = New System.Drawing.Size(36, 4)
        '
        'cmsExport
        '
        Me.cmsExport.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsExport.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsExport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiMarc, Me.tmiXml, Me.tmiMods, Me.tmiDtd})
        Me.cmsExport.Name = "MenuStripInd"
        Me.cmsExport.ShowImageMargin = False
        Me.cmsExport.Size = New System.Drawing.Size(114, 92)
        '
        'tmiMarc
        '
        Me.tmiMarc.Name = "tmiMarc"
        Me.tmiMarc.Size = New System.Drawing.Size(113, 22)
        Me.tmiMarc.Text = "MARC"
        '
        'tmiXml
        '
        Me.tmiXml.Name = "tmiXml"
        Me.tmiXml.Size = New System.Drawing.Size(113, 22)
        Me.tmiXml.Text = "MARC XML"
        '
        'tmiMods
        '
        Me.tmiMods.Name = "tmiMods"
        Me.tmiMods.Size = New System.Drawing.Size(113, 22)
        Me.tmiMods.Text = "MODS"
        '
        'tmiDtd
        '
        Me.tmiDtd.Name = "tmiDtd"
        Me.tmiDtd.Size = New System.Drawing.Size(113, 22)
        Me.tmiDtd.Text = "MARC DTD"
        '
        'cmsView
        '
        Me.cmsView.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsView.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiCardView, Me.tmiDCView, Me.tmiRDAView})
        Me.cmsView.Name = "MenuStripInd"
        Me.cmsView.ShowImageMargin = False
        Me.cmsView.Size = New System.Drawing.Size(135, 70)
        '
        'tmiCardView
        '
        Me.tmiCardView.Name = "tmiCardView"
        Me.tmiCardView.Size = New System.Drawing.Size(134, 22)
        Me.tmiCardView.Text = "Card view"
        '
        'tmiDCView
        '
        Me.tmiDCView.Name = "tmiDCView"
        Me.tmiDCView.Size = New System.Drawing.Size(134, 22)
        Me.tmiDCView.Text = "Metadata view"
        '
        'tmiRDAView
        '
        Me.tmiRDAView.Name = "tmiRDAView"
        Me.tmiRDAView.Size = New System.Drawing.Size(134, 22)
        Me.tmiRDAView.Text = "RDA format"
        '
        'cmsOpenFile
        '
        Me.cmsOpenFile.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsOpenFile.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsOpenFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiOpenMarc, Me.tmiOpenDc, Me.tmiOpenMedia})
        Me.cmsOpenFile.Name = "MenuStripInd"
        Me.cmsOpenFile.ShowImageMargin = False
        Me.cmsOpenFile.Size = New System.Drawing.Size(161, 70)
        '
        'tmiOpenMarc
        '
        Me.tmiOpenMarc.Name = "tmiOpenMarc"
        Me.tmiOpenMarc.Size = New System.Drawing.Size(160, 22)
        Me.tmiOpenMarc.Text = "Open MARC file"
        '
        'tmiOpenDc
        '
        Me.tmiOpenDc.Name = "tmiOpenDc"
        Me.tmiOpenDc.Size = New System.Drawing.Size(160, 22)
        Me.tmiOpenDc.Text = "Open metadata file"
        '
        'tmiOpenMedia
        '
        Me.tmiOpenMedia.Name = "tmiOpenMedia"
        Me.tmiOpenMedia.Size = New System.Drawing.Size(160, 22)
        Me.tmiOpenMedia.Text = "Open media file"
        '
        'chkIndex
        '
        Me.chkIndex.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkIndex.AutoSize = True
        Me.chkIndex.Checked = True
        Me.chkIndex.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkIndex.Enabled = False
        Me.chkIndex.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkIndex.Location = New System.Drawing.Point(847, 4)
        Me.chkIndex.Name = "chkIndex"
        Me.chkIndex.Size = New System.Drawing.Size(125, 20)
        Me.chkIndex.TabIndex = 43
        Me.chkIndex.Text = "จัดทำดรรชนีสืบค้น"
        Me.chkIndex.ThreeState = True
        Me.chkIndex.UseVisualStyleBackColor = True
        '
        'chkDelete
        '
        Me.chkDelete.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkDelete.AutoSize = True
        Me.chkDelete.Checked = True
        Me.chkDelete.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkDelete.Enabled = False
        Me.chkDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkDelete.Location = New System.Drawing.Point(742, 4)
        Me.chkDelete.Name = "chkDelete"
        Me.chkDelete.Size = New System.Drawing.Size(99, 20)
        Me.chkDelete.TabIndex = 42
        Me.chkDelete.Text = "ถูกลบระเบียน"
        Me.chkDelete.ThreeState = True
        Me.chkDelete.UseVisualStyleBackColor = True
        '
        'chkUnion
        '
        Me.chkUnion.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkUnion.AutoSize = True
        Me.chkUnion.Checked = True
        Me.chkUnion.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkUnion.Enabled = False
        Me.chkUnion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkUnion.Location = New System.Drawing.Point(978, 4)
        Me.chkUnion.Name = "chkUnion"
        Me.chkUnion.Size = New System.Drawing.Size(106, 20)
        Me.chkUnion.TabIndex = 41
        Me.chkUnion.Text = "Union Catalog"
        Me.chkUnion.ThreeState = True
        Me.chkUnion.UseVisualStyleBackColor = True
        '
        'chkRDA
        '
        Me.chkRDA.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkRDA.AutoSize = True
        Me.chkRDA.Enabled = False
        Me.chkRDA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRDA.Location = New System.Drawing.Point(640, 4)
        Me.chkRDA.Name = "chkRDA"
        Me.chkRDA.Size = New System.Drawing.Size(96, 20)
        Me.chkRDA.TabIndex = 40
        Me.chkRDA.Text = "RDA Format"
        Me.chkRDA.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(590, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 16)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "สถานะ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'bgwUnion
        '
        Me.bgwUnion.WorkerSupportsCancellation = True
        '
        'bgwIndex
        '
        Me.bgwIndex.WorkerSupportsCancellation = True
        '
        'bgwStatus
        '
        Me.bgwStatus.WorkerSupportsCancellation = True
        '
        'btnHide
        '
        Me.btnHide.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnHide.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHide.Image = My.Resources.Resources.ToUp24
        Me.btnHide.Location = New System.Drawing.Point(1087, 2)
        Me.btnHide.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHide.Name = "btnHide"
        Me.btnHide.Size = New System.Drawing.Size(24, 24)
        Me.btnHide.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnHide.TabIndex = 40
        Me.btnHide.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.cmbLeader07, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbLeader06, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLeader, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 109)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1111, 30)
        Me.TableLayoutPanel1.TabIndex = 27
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 10
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.chkOpac, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkRDA, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkUnion, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkDelete, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkIndex, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBibID, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnHide, 9, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 80)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1111, 29)
        Me.TableLayoutPanel2.TabIndex = 28
        '
        'dgvWorkSheet
        '
        Me.dgvWorkSheet.AllowUserToAddRows = False
        Me.dgvWorkSheet.AllowUserToDeleteRows = False
        Me.dgvWorkSheet.AllowUserToResizeColumns = False
        Me.dgvWorkSheet.AllowUserToResizeRows = False
        Me.dgvWorkSheet.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvWorkSheet.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvWorkSheet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvWorkSheet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWorkSheet.ColumnHeadersVisible = False
        Me.dgvWorkSheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTag, Me.ColInd1, Me.ColInd2, Me.ColData, Me.ColAuth, Me.ColLine})
        Me.dgvWorkSheet.ContextMenuStrip = Me.myContextMenuStrip
        Me.dgvWorkSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvWorkSheet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvWorkSheet.Location = New System.Drawing.Point(2, 139)
        Me.dgvWorkSheet.Name = "dgvWorkSheet"
        Me.dgvWorkSheet.RowHeadersVisible = False
        Me.dgvWorkSheet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvWorkSheet.Size = New System.Drawing.Size(1111, 410)
        Me.dgvWorkSheet.TabIndex = 0
        '
        'mnuEditor
        '
        Me.mnuEditor.AutoSize = True
        Me.mnuEditor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.mnuEditor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.mnuEditor.BibID = Nothing
        Me.mnuEditor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mnuEditor.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnuEditor.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.mnuEditor.Location = New System.Drawing.Point(2, 4)
        Me.mnuEditor.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.mnuEditor.Name = "mnuEditor"
        Me.mnuEditor.Size = New System.Drawing.Size(1111, 76)
        Me.mnuEditor.TabIndex = 29
        '
        'ColTag
        '
        Me.ColTag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTag.HeaderText = "Tag"
        Me.ColTag.Name = "ColTag"
        Me.ColTag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColTag.Width = 5
        '
        'ColInd1
        '
        Me.ColInd1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColInd1.HeaderText = "Ind1"
        Me.ColInd1.Name = "ColInd1"
        Me.ColInd1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInd1.Width = 5
        '
        'ColInd2
        '
        Me.ColInd2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColInd2.HeaderText = "Ind2"
        Me.ColInd2.Name = "ColInd2"
        Me.ColInd2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColInd2.Width = 5
        '
        'ColData
        '
        Me.ColData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 0, 4, 0)
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColData.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColData.HeaderText = "Data"
        Me.ColData.Name = "ColData"
        Me.ColData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColAuth
        '
        Me.ColAuth.HeaderText = "AuthID"
        Me.ColAuth.Name = "ColAuth"
        Me.ColAuth.Visible = False
        '
        'ColLine
        '
        Me.ColLine.HeaderText = "Line"
        Me.ColLine.Name = "ColLine"
        Me.ColLine.Visible = False
        '
        'FrmMarcEditor
        '
        Me.ClientSize = New System.Drawing.Size(1119, 599)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmMarcEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ระเบียนบรรณานุกรม"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.myContextMenuStrip.ResumeLayout(False)
        Me.myStatusStrip.ResumeLayout(False)
        Me.myStatusStrip.PerformLayout()
        Me.cmsExport.ResumeLayout(False)
        Me.cmsView.ResumeLayout(False)
        Me.cmsOpenFile.ResumeLayout(False)
        CType(Me.btnHide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
