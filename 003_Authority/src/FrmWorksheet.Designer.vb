Partial Class FrmWorksheet
    Inherits BelsaVik._inheritForm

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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWorksheet))
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ControlBibID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlTool = New System.Windows.Forms.Panel()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnMergeAuthRec = New System.Windows.Forms.Button()
        Me.btnShowSim = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnNewRec = New System.Windows.Forms.Button()
        Me.btnLinkLang = New System.Windows.Forms.Button()
        Me.btnHistory = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.btnBackgroundColor = New System.Windows.Forms.Button()
        Me.btnSetFont = New System.Windows.Forms.Button()
        Me.btnPrintPreview = New System.Windows.Forms.Button()
        Me.btnLCSH = New System.Windows.Forms.Button()
        Me.btnAuthControl = New System.Windows.Forms.Button()
        Me.btnViewOPAC = New System.Windows.Forms.Button()
        Me.btnArticleControl = New System.Windows.Forms.Button()
        Me.btnBibControl = New System.Windows.Forms.Button()
        Me.btnOpenMarcFile = New System.Windows.Forms.Button()
        Me.btnAuthTemplate = New System.Windows.Forms.Button()
        Me.btnRepeatTag = New System.Windows.Forms.Button()
        Me.btnRemoveTag = New System.Windows.Forms.Button()
        Me.btnInsertTag = New System.Windows.Forms.Button()
        Me.btnDeleteRecord = New System.Windows.Forms.Button()
        Me.btnExportMARC = New System.Windows.Forms.Button()
        Me.btnSaveRecord = New System.Windows.Forms.Button()
        Me.OpenFile_marcfile = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.myColorDialog = New System.Windows.Forms.ColorDialog()
        Me.myFontDialog = New System.Windows.Forms.FontDialog()
        Me.myStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCreate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUpdate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblMatType = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmsTemplate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.imlTemplate = New System.Windows.Forms.ImageList(Me.components)
        Me.myContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiAddTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiRemTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiRepTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiSymbol = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmiSubfield = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tslStatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHeadingSt = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslType = New System.Windows.Forms.ToolStripLabel()
        Me.tscType = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslTag = New System.Windows.Forms.ToolStripLabel()
        Me.tscTag = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslLanguage = New System.Windows.Forms.ToolStripLabel()
        Me.tscLanguage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tstLeader = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbHideMenu = New System.Windows.Forms.ToolStripButton()
        Me.SplitMain = New System.Windows.Forms.SplitContainer()
        Me.splitTopDown = New System.Windows.Forms.SplitContainer()
        Me.dgvWorkSheet = New System.Windows.Forms.DataGridView()
        Me.TagID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Content = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RealContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LineNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FillSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvErrorList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Line = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Detail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAllError = New System.Windows.Forms.ToolStripButton()
        Me.tsbShowError = New System.Windows.Forms.ToolStripButton()
        Me.tsbShowWarining = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.tcMainControl = New System.Windows.Forms.TabControl()
        Me.MainTabControlList = New System.Windows.Forms.TabPage()
        Me.tbcListControl = New System.Windows.Forms.TabControl()
        Me.tpListAuth = New System.Windows.Forms.TabPage()
        Me.dgvLinkAuth = New System.Windows.Forms.DataGridView()
        Me.LinkAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LinkAuthHeading = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LinkAuthCatalog = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LinkAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpListBib = New System.Windows.Forms.TabPage()
        Me.dgvLinkBIB = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpListArticle = New System.Windows.Forms.TabPage()
        Me.dgvLinkArticle = New System.Windows.Forms.DataGridView()
        Me.ArticleID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArticleTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainTabHeading = New System.Windows.Forms.TabPage()
        Me.dgvHeadingView = New System.Windows.Forms.DataGridView()
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BgwDownload = New System.ComponentModel.BackgroundWorker()
        Me.pnlBackground.SuspendLayout()
        Me.pnlTool.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.myStatusStrip.SuspendLayout()
        Me.myContextMenuStrip.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.SplitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitMain.Panel1.SuspendLayout()
        Me.SplitMain.Panel2.SuspendLayout()
        Me.SplitMain.SuspendLayout()
        CType(Me.splitTopDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitTopDown.Panel1.SuspendLayout()
        Me.splitTopDown.Panel2.SuspendLayout()
        Me.splitTopDown.SuspendLayout()
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvErrorList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.tcMainControl.SuspendLayout()
        Me.MainTabControlList.SuspendLayout()
        Me.tbcListControl.SuspendLayout()
        Me.tpListAuth.SuspendLayout()
        CType(Me.dgvLinkAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpListBib.SuspendLayout()
        CType(Me.dgvLinkBIB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpListArticle.SuspendLayout()
        CType(Me.dgvLinkArticle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabHeading.SuspendLayout()
        CType(Me.dgvHeadingView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(1004, 569)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(747, 20)
        Me.lblTitle.Text = "FrmWorksheet"
        '
        'mnuInd
        '
        Me.mnuInd.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mnuInd.Name = "mnuInd"
        Me.mnuInd.Size = New System.Drawing.Size(61, 4)
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "INDICATOR1"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "INDICATOR2"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn3.HeaderText = "Article"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "SUBFIELD"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.HeaderText = "Bibbliographic Record"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "LINENUMBER"
        Me.DataGridViewTextBoxColumn5.HeaderText = "LineNumber"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 30
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "TAGID"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Blue
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn9.Frozen = True
        Me.DataGridViewTextBoxColumn9.HeaderText = "BibID"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 40
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "INDICATOR1"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn10.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 1
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 30
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "INDICATOR2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn11.HeaderText = ""
        Me.DataGridViewTextBoxColumn11.MaxInputLength = 1
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Width = 15
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "SUBFIELD"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn12.HeaderText = "Data"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn13.HeaderText = "Realtopic"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "LINENUMBER"
        Me.DataGridViewTextBoxColumn14.HeaderText = "LineNumber"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Subfield"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "บรรทัด"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 50
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "tag"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn18.HeaderText = "รายละเอียดข้อผิดพลาด"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn19.HeaderText = "Bibbliographic Record"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.[ReadOnly] = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn20.HeaderText = "BibID"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn21.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn22.HeaderText = "Article"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Visible = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn23.HeaderText = "BibID"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn24.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn24.Visible = False
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn25.HeaderText = "Authority Record"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.[ReadOnly] = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn26.HeaderText = "AuthID"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn26.Visible = False
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn27.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.[ReadOnly] = True
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn28.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn28.Visible = False
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn29.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn29.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn29.Visible = False
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn30.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn30.Visible = False
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn31.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn31.Visible = False
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn32.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn32.Visible = False
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn33.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn33.HeaderText = ""
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.Visible = False
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn34.HeaderText = "Bibbliographic Record"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn34.Visible = False
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "BibID"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.Visible = False
        Me.DataGridViewTextBoxColumn35.Width = 50
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn36.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn36.Visible = False
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn37.HeaderText = "Authority Record"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn37.Visible = False
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "AuthID"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Visible = False
        Me.DataGridViewTextBoxColumn38.Width = 50
        '
        'ControlBibID
        '
        Me.ControlBibID.HeaderText = "BibID"
        Me.ControlBibID.Name = "ControlBibID"
        Me.ControlBibID.Visible = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 25
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = "Column2"
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Warning
        Me.DataGridViewImageColumn2.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Width = 20
        '
        'pnlTool
        '
        Me.pnlTool.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTool.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlTool.Controls.Add(Me.btnRefresh)
        Me.pnlTool.Controls.Add(Me.Button3)
        Me.pnlTool.Controls.Add(Me.Button2)
        Me.pnlTool.Controls.Add(Me.Label8)
        Me.pnlTool.Controls.Add(Me.btnMergeAuthRec)
        Me.pnlTool.Controls.Add(Me.btnShowSim)
        Me.pnlTool.Controls.Add(Me.Label7)
        Me.pnlTool.Controls.Add(Me.Label5)
        Me.pnlTool.Controls.Add(Me.Label4)
        Me.pnlTool.Controls.Add(Me.Label3)
        Me.pnlTool.Controls.Add(Me.Label2)
        Me.pnlTool.Controls.Add(Me.Label1)
        Me.pnlTool.Controls.Add(Me.Label6)
        Me.pnlTool.Controls.Add(Me.btnNewRec)
        Me.pnlTool.Controls.Add(Me.btnLinkLang)
        Me.pnlTool.Controls.Add(Me.btnHistory)
        Me.pnlTool.Controls.Add(Me.Button31)
        Me.pnlTool.Controls.Add(Me.Panel14)
        Me.pnlTool.Controls.Add(Me.btnPrintPreview)
        Me.pnlTool.Controls.Add(Me.btnLCSH)
        Me.pnlTool.Controls.Add(Me.btnAuthControl)
        Me.pnlTool.Controls.Add(Me.btnViewOPAC)
        Me.pnlTool.Controls.Add(Me.btnArticleControl)
        Me.pnlTool.Controls.Add(Me.btnBibControl)
        Me.pnlTool.Controls.Add(Me.btnOpenMarcFile)
        Me.pnlTool.Controls.Add(Me.btnAuthTemplate)
        Me.pnlTool.Controls.Add(Me.btnRepeatTag)
        Me.pnlTool.Controls.Add(Me.btnRemoveTag)
        Me.pnlTool.Controls.Add(Me.btnInsertTag)
        Me.pnlTool.Controls.Add(Me.btnDeleteRecord)
        Me.pnlTool.Controls.Add(Me.btnExportMARC)
        Me.pnlTool.Controls.Add(Me.btnSaveRecord)
        Me.pnlTool.Location = New System.Drawing.Point(0, 0)
        Me.pnlTool.Name = "pnlTool"
        Me.pnlTool.Size = New System.Drawing.Size(999, 80)
        Me.pnlTool.TabIndex = 41
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Image = My.Resources.Resources.Refresh32
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefresh.Location = New System.Drawing.Point(876, 2)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(54, 72)
        Me.btnRefresh.TabIndex = 51
        Me.btnRefresh.Text = "Refresh record"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = My.Resources.Resources.SeeAlso
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.Location = New System.Drawing.Point(424, 36)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(56, 40)
        Me.Button3.TabIndex = 50
        Me.Button3.Text = "See also"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = My.Resources.Resources.See
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(424, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(56, 28)
        Me.Button2.TabIndex = 49
        Me.Button2.Text = "See"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gainsboro
        Me.Label8.Location = New System.Drawing.Point(540, 4)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1, 70)
        Me.Label8.TabIndex = 47
        '
        'btnMergeAuthRec
        '
        Me.btnMergeAuthRec.BackColor = System.Drawing.Color.Transparent
        Me.btnMergeAuthRec.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnMergeAuthRec.FlatAppearance.BorderSize = 0
        Me.btnMergeAuthRec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMergeAuthRec.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMergeAuthRec.Image = My.Resources.Resources.Merge32
        Me.btnMergeAuthRec.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMergeAuthRec.Location = New System.Drawing.Point(656, 4)
        Me.btnMergeAuthRec.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnMergeAuthRec.Name = "btnMergeAuthRec"
        Me.btnMergeAuthRec.Size = New System.Drawing.Size(52, 72)
        Me.btnMergeAuthRec.TabIndex = 44
        Me.btnMergeAuthRec.Text = "Merge records"
        Me.btnMergeAuthRec.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMergeAuthRec.UseVisualStyleBackColor = False
        '
        'btnShowSim
        '
        Me.btnShowSim.BackColor = System.Drawing.Color.Transparent
        Me.btnShowSim.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnShowSim.FlatAppearance.BorderSize = 0
        Me.btnShowSim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowSim.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowSim.Image = My.Resources.Resources.Similarity20
        Me.btnShowSim.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowSim.Location = New System.Drawing.Point(708, 4)
        Me.btnShowSim.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnShowSim.Name = "btnShowSim"
        Me.btnShowSim.Size = New System.Drawing.Size(80, 36)
        Me.btnShowSim.TabIndex = 43
        Me.btnShowSim.Text = "Similarity records"
        Me.btnShowSim.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnShowSim.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.Location = New System.Drawing.Point(652, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1, 70)
        Me.Label7.TabIndex = 42
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Location = New System.Drawing.Point(324, 4)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1, 70)
        Me.Label5.TabIndex = 41
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Location = New System.Drawing.Point(788, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 70)
        Me.Label4.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.Location = New System.Drawing.Point(480, 4)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1, 70)
        Me.Label3.TabIndex = 39
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Location = New System.Drawing.Point(260, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1, 70)
        Me.Label2.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(420, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1, 70)
        Me.Label1.TabIndex = 37
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.Location = New System.Drawing.Point(116, 4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1, 70)
        Me.Label6.TabIndex = 36
        '
        'btnNewRec
        '
        Me.btnNewRec.FlatAppearance.BorderSize = 0
        Me.btnNewRec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewRec.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewRec.Image = My.Resources.Resources.Add16
        Me.btnNewRec.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnNewRec.Location = New System.Drawing.Point(52, 28)
        Me.btnNewRec.Name = "btnNewRec"
        Me.btnNewRec.Size = New System.Drawing.Size(64, 21)
        Me.btnNewRec.TabIndex = 35
        Me.btnNewRec.Text = "New"
        Me.btnNewRec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNewRec.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNewRec.UseVisualStyleBackColor = True
        '
        'btnLinkLang
        '
        Me.btnLinkLang.BackColor = System.Drawing.Color.Transparent
        Me.btnLinkLang.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnLinkLang.FlatAppearance.BorderSize = 0
        Me.btnLinkLang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLinkLang.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinkLang.Image = CType(resources.GetObject("btnLinkLang.Image"), System.Drawing.Image)
        Me.btnLinkLang.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLinkLang.Location = New System.Drawing.Point(480, 4)
        Me.btnLinkLang.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnLinkLang.Name = "btnLinkLang"
        Me.btnLinkLang.Size = New System.Drawing.Size(64, 72)
        Me.btnLinkLang.TabIndex = 34
        Me.btnLinkLang.Text = "Language variants"
        Me.btnLinkLang.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLinkLang.UseVisualStyleBackColor = False
        '
        'btnHistory
        '
        Me.btnHistory.FlatAppearance.BorderSize = 0
        Me.btnHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHistory.Image = CType(resources.GetObject("btnHistory.Image"), System.Drawing.Image)
        Me.btnHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHistory.Location = New System.Drawing.Point(792, 40)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(80, 35)
        Me.btnHistory.TabIndex = 33
        Me.btnHistory.Text = "History"
        Me.btnHistory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHistory.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHistory.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.FlatAppearance.BorderSize = 0
        Me.Button31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Image = CType(resources.GetObject("Button31.Image"), System.Drawing.Image)
        Me.Button31.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button31.Location = New System.Drawing.Point(788, 4)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(84, 35)
        Me.Button31.TabIndex = 32
        Me.Button31.Text = "MARC21 manual"
        Me.Button31.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button31.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel14.Controls.Add(Me.Button1)
        Me.Panel14.Controls.Add(Me.Panel16)
        Me.Panel14.Controls.Add(Me.btnBackgroundColor)
        Me.Panel14.Controls.Add(Me.btnSetFont)
        Me.Panel14.Location = New System.Drawing.Point(966, 1)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(33, 79)
        Me.Panel14.TabIndex = 31
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.ShowLine16
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(4, 52)
        Me.Button1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 25)
        Me.Button1.TabIndex = 51
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel16.Location = New System.Drawing.Point(2, 7)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(2, 67)
        Me.Panel16.TabIndex = 25
        '
        'btnBackgroundColor
        '
        Me.btnBackgroundColor.BackColor = System.Drawing.Color.Transparent
        Me.btnBackgroundColor.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnBackgroundColor.FlatAppearance.BorderSize = 0
        Me.btnBackgroundColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackgroundColor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackgroundColor.Image = CType(resources.GetObject("btnBackgroundColor.Image"), System.Drawing.Image)
        Me.btnBackgroundColor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBackgroundColor.Location = New System.Drawing.Point(2, 24)
        Me.btnBackgroundColor.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnBackgroundColor.Name = "btnBackgroundColor"
        Me.btnBackgroundColor.Size = New System.Drawing.Size(25, 25)
        Me.btnBackgroundColor.TabIndex = 33
        Me.btnBackgroundColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBackgroundColor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBackgroundColor.UseVisualStyleBackColor = False
        '
        'btnSetFont
        '
        Me.btnSetFont.BackColor = System.Drawing.Color.Transparent
        Me.btnSetFont.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetFont.FlatAppearance.BorderSize = 0
        Me.btnSetFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetFont.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetFont.Image = CType(resources.GetObject("btnSetFont.Image"), System.Drawing.Image)
        Me.btnSetFont.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSetFont.Location = New System.Drawing.Point(2, 0)
        Me.btnSetFont.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnSetFont.Name = "btnSetFont"
        Me.btnSetFont.Size = New System.Drawing.Size(25, 25)
        Me.btnSetFont.TabIndex = 32
        Me.btnSetFont.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSetFont.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSetFont.UseVisualStyleBackColor = False
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.FlatAppearance.BorderSize = 0
        Me.btnPrintPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintPreview.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintPreview.Image = CType(resources.GetObject("btnPrintPreview.Image"), System.Drawing.Image)
        Me.btnPrintPreview.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrintPreview.Location = New System.Drawing.Point(588, 40)
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(64, 33)
        Me.btnPrintPreview.TabIndex = 28
        Me.btnPrintPreview.Text = "Print"
        Me.btnPrintPreview.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrintPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrintPreview.UseVisualStyleBackColor = True
        '
        'btnLCSH
        '
        Me.btnLCSH.FlatAppearance.BorderSize = 0
        Me.btnLCSH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLCSH.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLCSH.Image = CType(resources.GetObject("btnLCSH.Image"), System.Drawing.Image)
        Me.btnLCSH.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLCSH.Location = New System.Drawing.Point(588, 4)
        Me.btnLCSH.Name = "btnLCSH"
        Me.btnLCSH.Size = New System.Drawing.Size(64, 33)
        Me.btnLCSH.TabIndex = 27
        Me.btnLCSH.Text = "LCSH"
        Me.btnLCSH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLCSH.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLCSH.UseVisualStyleBackColor = True
        '
        'btnAuthControl
        '
        Me.btnAuthControl.FlatAppearance.BorderSize = 0
        Me.btnAuthControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAuthControl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuthControl.Image = CType(resources.GetObject("btnAuthControl.Image"), System.Drawing.Image)
        Me.btnAuthControl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAuthControl.Location = New System.Drawing.Point(328, 4)
        Me.btnAuthControl.Name = "btnAuthControl"
        Me.btnAuthControl.Size = New System.Drawing.Size(90, 23)
        Me.btnAuthControl.TabIndex = 26
        Me.btnAuthControl.Text = "Authority"
        Me.btnAuthControl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAuthControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAuthControl.UseVisualStyleBackColor = True
        '
        'btnViewOPAC
        '
        Me.btnViewOPAC.BackColor = System.Drawing.Color.Transparent
        Me.btnViewOPAC.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnViewOPAC.FlatAppearance.BorderSize = 0
        Me.btnViewOPAC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewOPAC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewOPAC.Image = CType(resources.GetObject("btnViewOPAC.Image"), System.Drawing.Image)
        Me.btnViewOPAC.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnViewOPAC.Location = New System.Drawing.Point(540, 4)
        Me.btnViewOPAC.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnViewOPAC.Name = "btnViewOPAC"
        Me.btnViewOPAC.Size = New System.Drawing.Size(48, 72)
        Me.btnViewOPAC.TabIndex = 25
        Me.btnViewOPAC.Text = "View opac"
        Me.btnViewOPAC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewOPAC.UseVisualStyleBackColor = False
        '
        'btnArticleControl
        '
        Me.btnArticleControl.FlatAppearance.BorderSize = 0
        Me.btnArticleControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArticleControl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArticleControl.Image = CType(resources.GetObject("btnArticleControl.Image"), System.Drawing.Image)
        Me.btnArticleControl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnArticleControl.Location = New System.Drawing.Point(328, 52)
        Me.btnArticleControl.Name = "btnArticleControl"
        Me.btnArticleControl.Size = New System.Drawing.Size(90, 23)
        Me.btnArticleControl.TabIndex = 24
        Me.btnArticleControl.Text = "Article"
        Me.btnArticleControl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnArticleControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnArticleControl.UseVisualStyleBackColor = True
        '
        'btnBibControl
        '
        Me.btnBibControl.FlatAppearance.BorderSize = 0
        Me.btnBibControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBibControl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBibControl.Image = CType(resources.GetObject("btnBibControl.Image"), System.Drawing.Image)
        Me.btnBibControl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBibControl.Location = New System.Drawing.Point(328, 28)
        Me.btnBibControl.Name = "btnBibControl"
        Me.btnBibControl.Size = New System.Drawing.Size(90, 23)
        Me.btnBibControl.TabIndex = 23
        Me.btnBibControl.Text = "Bibliographic"
        Me.btnBibControl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBibControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBibControl.UseVisualStyleBackColor = True
        '
        'btnOpenMarcFile
        '
        Me.btnOpenMarcFile.BackColor = System.Drawing.Color.Transparent
        Me.btnOpenMarcFile.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnOpenMarcFile.FlatAppearance.BorderSize = 0
        Me.btnOpenMarcFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenMarcFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenMarcFile.Image = My.Resources.Resources.OpenMarcFile321
        Me.btnOpenMarcFile.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOpenMarcFile.Location = New System.Drawing.Point(260, 4)
        Me.btnOpenMarcFile.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnOpenMarcFile.Name = "btnOpenMarcFile"
        Me.btnOpenMarcFile.Size = New System.Drawing.Size(64, 72)
        Me.btnOpenMarcFile.TabIndex = 14
        Me.btnOpenMarcFile.Text = "Open MARC file"
        Me.btnOpenMarcFile.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOpenMarcFile.UseVisualStyleBackColor = False
        '
        'btnAuthTemplate
        '
        Me.btnAuthTemplate.FlatAppearance.BorderSize = 0
        Me.btnAuthTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAuthTemplate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuthTemplate.Image = CType(resources.GetObject("btnAuthTemplate.Image"), System.Drawing.Image)
        Me.btnAuthTemplate.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAuthTemplate.Location = New System.Drawing.Point(116, 4)
        Me.btnAuthTemplate.Name = "btnAuthTemplate"
        Me.btnAuthTemplate.Size = New System.Drawing.Size(140, 21)
        Me.btnAuthTemplate.TabIndex = 12
        Me.btnAuthTemplate.Text = "Authority template"
        Me.btnAuthTemplate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAuthTemplate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAuthTemplate.UseVisualStyleBackColor = True
        '
        'btnRepeatTag
        '
        Me.btnRepeatTag.BackColor = System.Drawing.Color.Transparent
        Me.btnRepeatTag.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnRepeatTag.FlatAppearance.BorderSize = 0
        Me.btnRepeatTag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRepeatTag.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRepeatTag.Image = CType(resources.GetObject("btnRepeatTag.Image"), System.Drawing.Image)
        Me.btnRepeatTag.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRepeatTag.Location = New System.Drawing.Point(208, 28)
        Me.btnRepeatTag.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnRepeatTag.Name = "btnRepeatTag"
        Me.btnRepeatTag.Size = New System.Drawing.Size(48, 48)
        Me.btnRepeatTag.TabIndex = 11
        Me.btnRepeatTag.Text = "Repeat tag"
        Me.btnRepeatTag.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRepeatTag.UseVisualStyleBackColor = False
        '
        'btnRemoveTag
        '
        Me.btnRemoveTag.BackColor = System.Drawing.Color.Transparent
        Me.btnRemoveTag.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnRemoveTag.FlatAppearance.BorderSize = 0
        Me.btnRemoveTag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveTag.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveTag.Image = CType(resources.GetObject("btnRemoveTag.Image"), System.Drawing.Image)
        Me.btnRemoveTag.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRemoveTag.Location = New System.Drawing.Point(164, 28)
        Me.btnRemoveTag.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRemoveTag.Name = "btnRemoveTag"
        Me.btnRemoveTag.Size = New System.Drawing.Size(48, 48)
        Me.btnRemoveTag.TabIndex = 10
        Me.btnRemoveTag.Text = "Remove tag"
        Me.btnRemoveTag.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemoveTag.UseVisualStyleBackColor = False
        '
        'btnInsertTag
        '
        Me.btnInsertTag.BackColor = System.Drawing.Color.Transparent
        Me.btnInsertTag.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnInsertTag.FlatAppearance.BorderSize = 0
        Me.btnInsertTag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInsertTag.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInsertTag.Image = CType(resources.GetObject("btnInsertTag.Image"), System.Drawing.Image)
        Me.btnInsertTag.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnInsertTag.Location = New System.Drawing.Point(116, 28)
        Me.btnInsertTag.Margin = New System.Windows.Forms.Padding(1)
        Me.btnInsertTag.Name = "btnInsertTag"
        Me.btnInsertTag.Size = New System.Drawing.Size(48, 48)
        Me.btnInsertTag.TabIndex = 9
        Me.btnInsertTag.Text = "Insert tag"
        Me.btnInsertTag.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnInsertTag.UseVisualStyleBackColor = False
        '
        'btnDeleteRecord
        '
        Me.btnDeleteRecord.FlatAppearance.BorderSize = 0
        Me.btnDeleteRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteRecord.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteRecord.Image = CType(resources.GetObject("btnDeleteRecord.Image"), System.Drawing.Image)
        Me.btnDeleteRecord.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnDeleteRecord.Location = New System.Drawing.Point(52, 52)
        Me.btnDeleteRecord.Name = "btnDeleteRecord"
        Me.btnDeleteRecord.Size = New System.Drawing.Size(64, 21)
        Me.btnDeleteRecord.TabIndex = 8
        Me.btnDeleteRecord.Text = "Delete"
        Me.btnDeleteRecord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteRecord.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDeleteRecord.UseVisualStyleBackColor = True
        '
        'btnExportMARC
        '
        Me.btnExportMARC.FlatAppearance.BorderSize = 0
        Me.btnExportMARC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportMARC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportMARC.Image = CType(resources.GetObject("btnExportMARC.Image"), System.Drawing.Image)
        Me.btnExportMARC.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnExportMARC.Location = New System.Drawing.Point(52, 4)
        Me.btnExportMARC.Name = "btnExportMARC"
        Me.btnExportMARC.Size = New System.Drawing.Size(64, 21)
        Me.btnExportMARC.TabIndex = 6
        Me.btnExportMARC.Text = "Export"
        Me.btnExportMARC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportMARC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportMARC.UseVisualStyleBackColor = True
        '
        'btnSaveRecord
        '
        Me.btnSaveRecord.BackColor = System.Drawing.Color.Transparent
        Me.btnSaveRecord.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSaveRecord.FlatAppearance.BorderSize = 0
        Me.btnSaveRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveRecord.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveRecord.Image = CType(resources.GetObject("btnSaveRecord.Image"), System.Drawing.Image)
        Me.btnSaveRecord.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSaveRecord.Location = New System.Drawing.Point(3, 3)
        Me.btnSaveRecord.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnSaveRecord.Name = "btnSaveRecord"
        Me.btnSaveRecord.Size = New System.Drawing.Size(49, 73)
        Me.btnSaveRecord.TabIndex = 5
        Me.btnSaveRecord.Text = "Save record"
        Me.btnSaveRecord.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSaveRecord.UseVisualStyleBackColor = False
        '
        'OpenFile_marcfile
        '
        Me.OpenFile_marcfile.Filter = "All file|*.*|txt files|*.txt|Out file|*.out|Marc file|*.mrc"
        Me.OpenFile_marcfile.Multiselect = True
        Me.OpenFile_marcfile.SupportMultiDottedExtensions = True
        '
        'dlgSaveFile
        '
        Me.dlgSaveFile.RestoreDirectory = True
        Me.dlgSaveFile.SupportMultiDottedExtensions = True
        '
        'myStatusStrip
        '
        Me.myStatusStrip.BackColor = System.Drawing.SystemColors.Control
        Me.myStatusStrip.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.myStatusStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.myStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMode, Me.lblCreate, Me.lblUpdate, Me.lblMatType})
        Me.myStatusStrip.Location = New System.Drawing.Point(2, 591)
        Me.myStatusStrip.Name = "myStatusStrip"
        Me.myStatusStrip.Size = New System.Drawing.Size(1004, 24)
        Me.myStatusStrip.SizingGrip = False
        Me.myStatusStrip.TabIndex = 26
        '
        'lblMode
        '
        Me.lblMode.AccessibleName = "0"
        Me.lblMode.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblMode.Margin = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(103, 20)
        Me.lblMode.Text = "โหมด : สร้างใหม่"
        '
        'lblCreate
        '
        Me.lblCreate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblCreate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblCreate.Name = "lblCreate"
        Me.lblCreate.Size = New System.Drawing.Size(184, 20)
        Me.lblCreate.Text = "วันที่สร้าง :  --/--/---- 00:00:00"
        Me.lblCreate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUpdate
        '
        Me.lblUpdate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblUpdate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(207, 20)
        Me.lblUpdate.Text = "ปรับปรุงล่าสุด :  --/--/---- 00:00:00"
        Me.lblUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMatType
        '
        Me.lblMatType.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblMatType.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblMatType.Name = "lblMatType"
        Me.lblMatType.Size = New System.Drawing.Size(491, 20)
        Me.lblMatType.Spring = True
        Me.lblMatType.Text = "Authority: subject"
        '
        'cmsTemplate
        '
        Me.cmsTemplate.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsTemplate.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsTemplate.Name = "MenuStripInd"
        Me.cmsTemplate.ShowImageMargin = False
        Me.cmsTemplate.Size = New System.Drawing.Size(36, 4)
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
        '
        'cmiSubfield
        '
        Me.cmiSubfield.Image = CType(resources.GetObject("cmiSubfield.Image"), System.Drawing.Image)
        Me.cmiSubfield.Name = "cmiSubfield"
        Me.cmiSubfield.Size = New System.Drawing.Size(210, 30)
        Me.cmiSubfield.Text = "เพิ่มเขตข้อมูลย่อย"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlTool)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitMain)
        Me.SplitContainer1.Size = New System.Drawing.Size(1000, 565)
        Me.SplitContainer1.SplitterDistance = 73
        Me.SplitContainer1.TabIndex = 43
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.Location = New System.Drawing.Point(-4, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1004, 2)
        Me.Panel8.TabIndex = 43
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Controls.Add(Me.ToolStrip2)
        Me.Panel6.Location = New System.Drawing.Point(0, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(999, 28)
        Me.Panel6.TabIndex = 40
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslStatus, Me.ToolStripSeparator2, Me.tsbHeadingSt, Me.ToolStripSeparator4, Me.tslType, Me.tscType, Me.ToolStripSeparator6, Me.tslTag, Me.tscTag, Me.ToolStripSeparator7, Me.tslLanguage, Me.tscLanguage, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tstLeader, Me.tsbHideMenu})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(999, 27)
        Me.ToolStrip2.TabIndex = 19
        '
        'tslStatus
        '
        Me.tslStatus.AccessibleName = ""
        Me.tslStatus.Image = My.Resources.Resources.auth_complete16x161
        Me.tslStatus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tslStatus.Name = "tslStatus"
        Me.tslStatus.Size = New System.Drawing.Size(70, 24)
        Me.tslStatus.Text = "สืบค้น : "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'tsbHeadingSt
        '
        Me.tsbHeadingSt.AccessibleName = ""
        Me.tsbHeadingSt.Image = My.Resources.Resources.MainHeading1
        Me.tsbHeadingSt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbHeadingSt.Name = "tsbHeadingSt"
        Me.tsbHeadingSt.Size = New System.Drawing.Size(30, 24)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.AutoSize = False
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
        '
        'tslType
        '
        Me.tslType.Name = "tslType"
        Me.tslType.Size = New System.Drawing.Size(38, 24)
        Me.tslType.Text = "แสดง"
        '
        'tscType
        '
        Me.tscType.AutoSize = False
        Me.tscType.BackColor = System.Drawing.SystemColors.Window
        Me.tscType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscType.Name = "tscType"
        Me.tscType.Size = New System.Drawing.Size(140, 22)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.AutoSize = False
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 27)
        '
        'tslTag
        '
        Me.tslTag.Name = "tslTag"
        Me.tslTag.Size = New System.Drawing.Size(60, 24)
        Me.tslTag.Text = "เขตข้อมูล"
        '
        'tscTag
        '
        Me.tscTag.AutoSize = False
        Me.tscTag.BackColor = System.Drawing.SystemColors.Window
        Me.tscTag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscTag.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscTag.Name = "tscTag"
        Me.tscTag.Size = New System.Drawing.Size(150, 22)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.AutoSize = False
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 27)
        '
        'tslLanguage
        '
        Me.tslLanguage.Name = "tslLanguage"
        Me.tslLanguage.Size = New System.Drawing.Size(38, 24)
        Me.tslLanguage.Text = "ภาษา"
        '
        'tscLanguage
        '
        Me.tscLanguage.AutoSize = False
        Me.tscLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscLanguage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscLanguage.Name = "tscLanguage"
        Me.tscLanguage.Size = New System.Drawing.Size(120, 22)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(47, 24)
        Me.ToolStripLabel1.Text = "Leader"
        '
        'tstLeader
        '
        Me.tstLeader.AccessibleName = "0"
        Me.tstLeader.BackColor = System.Drawing.Color.White
        Me.tstLeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstLeader.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.tstLeader.Name = "tstLeader"
        Me.tstLeader.[ReadOnly] = True
        Me.tstLeader.Size = New System.Drawing.Size(200, 27)
        Me.tstLeader.Text = "#####nz##a22#####o##4500"
        Me.tstLeader.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tsbHideMenu
        '
        Me.tsbHideMenu.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbHideMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHideMenu.Image = My.Resources.Resources.ToUp24
        Me.tsbHideMenu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbHideMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHideMenu.Name = "tsbHideMenu"
        Me.tsbHideMenu.Size = New System.Drawing.Size(24, 24)
        Me.tsbHideMenu.Text = "หน้าสุดท้าย"
        '
        'SplitMain
        '
        Me.SplitMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitMain.Location = New System.Drawing.Point(0, 32)
        Me.SplitMain.Name = "SplitMain"
        '
        'SplitMain.Panel1
        '
        Me.SplitMain.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitMain.Panel1.Controls.Add(Me.splitTopDown)
        '
        'SplitMain.Panel2
        '
        Me.SplitMain.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitMain.Panel2.Controls.Add(Me.Panel2)
        Me.SplitMain.Size = New System.Drawing.Size(1003, 456)
        Me.SplitMain.SplitterDistance = 622
        Me.SplitMain.SplitterWidth = 5
        Me.SplitMain.TabIndex = 39
        '
        'splitTopDown
        '
        Me.splitTopDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.splitTopDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitTopDown.Location = New System.Drawing.Point(0, 0)
        Me.splitTopDown.Name = "splitTopDown"
        Me.splitTopDown.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitTopDown.Panel1
        '
        Me.splitTopDown.Panel1.Controls.Add(Me.dgvWorkSheet)
        '
        'splitTopDown.Panel2
        '
        Me.splitTopDown.Panel2.BackColor = System.Drawing.Color.White
        Me.splitTopDown.Panel2.Controls.Add(Me.dgvErrorList)
        Me.splitTopDown.Panel2.Controls.Add(Me.Panel3)
        Me.splitTopDown.Size = New System.Drawing.Size(622, 456)
        Me.splitTopDown.SplitterDistance = 348
        Me.splitTopDown.TabIndex = 2
        '
        'dgvWorkSheet
        '
        Me.dgvWorkSheet.AllowUserToAddRows = False
        Me.dgvWorkSheet.AllowUserToDeleteRows = False
        Me.dgvWorkSheet.AllowUserToResizeColumns = False
        Me.dgvWorkSheet.AllowUserToResizeRows = False
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWorkSheet.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvWorkSheet.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvWorkSheet.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvWorkSheet.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWorkSheet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvWorkSheet.ColumnHeadersVisible = False
        Me.dgvWorkSheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TagID, Me.Indc1, Me.Indc2, Me.Content, Me.RealContent, Me.LineNumber, Me.FillSubfield})
        Me.dgvWorkSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvWorkSheet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvWorkSheet.Location = New System.Drawing.Point(0, 0)
        Me.dgvWorkSheet.MultiSelect = False
        Me.dgvWorkSheet.ContextMenuStrip = Me.myContextMenuStrip
        Me.dgvWorkSheet.Name = "dgvWorkSheet"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWorkSheet.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvWorkSheet.RowHeadersVisible = False
        Me.dgvWorkSheet.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvWorkSheet.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWorkSheet.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvWorkSheet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvWorkSheet.Size = New System.Drawing.Size(622, 348)
        Me.dgvWorkSheet.TabIndex = 21
        '
        'TagID
        '
        Me.TagID.DataPropertyName = "TAGID"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Blue
        Me.TagID.DefaultCellStyle = DataGridViewCellStyle18
        Me.TagID.Frozen = True
        Me.TagID.HeaderText = "Tag"
        Me.TagID.MaxInputLength = 3
        Me.TagID.Name = "TagID"
        Me.TagID.[ReadOnly] = True
        Me.TagID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TagID.Width = 40
        '
        'Indc1
        '
        Me.Indc1.DataPropertyName = "INDICATOR1"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Indc1.DefaultCellStyle = DataGridViewCellStyle19
        Me.Indc1.HeaderText = ""
        Me.Indc1.MaxInputLength = 1
        Me.Indc1.Name = "Indc1"
        Me.Indc1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Indc1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Indc1.Width = 20
        '
        'Indc2
        '
        Me.Indc2.DataPropertyName = "INDICATOR2"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Indc2.DefaultCellStyle = DataGridViewCellStyle20
        Me.Indc2.HeaderText = ""
        Me.Indc2.MaxInputLength = 1
        Me.Indc2.Name = "Indc2"
        Me.Indc2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Indc2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Indc2.Width = 20
        '
        'Content
        '
        Me.Content.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Content.DataPropertyName = "SUBFIELD"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Content.DefaultCellStyle = DataGridViewCellStyle21
        Me.Content.HeaderText = "Data"
        Me.Content.Name = "Content"
        Me.Content.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RealContent
        '
        Me.RealContent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RealContent.HeaderText = "Realtopic"
        Me.RealContent.Name = "RealContent"
        Me.RealContent.Visible = False
        '
        'LineNumber
        '
        Me.LineNumber.DataPropertyName = "LINENUMBER"
        Me.LineNumber.HeaderText = "LineNumber"
        Me.LineNumber.Name = "LineNumber"
        Me.LineNumber.Visible = False
        '
        'FillSubfield
        '
        Me.FillSubfield.HeaderText = "Subfield"
        Me.FillSubfield.Name = "FillSubfield"
        Me.FillSubfield.Visible = False
        '
        'dgvErrorList
        '
        Me.dgvErrorList.AllowUserToAddRows = False
        Me.dgvErrorList.AllowUserToDeleteRows = False
        Me.dgvErrorList.AllowUserToResizeColumns = False
        Me.dgvErrorList.AllowUserToResizeRows = False
        Me.dgvErrorList.BackgroundColor = System.Drawing.Color.White
        Me.dgvErrorList.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvErrorList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvErrorList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvErrorList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Line, Me.Tag, Me.Detail, Me.ErrorID, Me.ErrorStatus, Me.ErrorCode})
        Me.dgvErrorList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvErrorList.Location = New System.Drawing.Point(0, 28)
        Me.dgvErrorList.Name = "dgvErrorList"
        Me.dgvErrorList.RowHeadersVisible = False
        Me.dgvErrorList.Size = New System.Drawing.Size(622, 76)
        Me.dgvErrorList.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Image = My.Resources.Resources.Delete16x16
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 25
        '
        'Line
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Line.DefaultCellStyle = DataGridViewCellStyle23
        Me.Line.HeaderText = "บรรทัด"
        Me.Line.Name = "Line"
        Me.Line.Width = 50
        '
        'Tag
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tag.DefaultCellStyle = DataGridViewCellStyle24
        Me.Tag.HeaderText = "tag"
        Me.Tag.Name = "Tag"
        Me.Tag.Width = 50
        '
        'Detail
        '
        Me.Detail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Detail.HeaderText = "รายละเอียดข้อผิดพลาด"
        Me.Detail.Name = "Detail"
        '
        'ErrorID
        '
        Me.ErrorID.HeaderText = "Column2"
        Me.ErrorID.Name = "ErrorID"
        Me.ErrorID.Visible = False
        '
        'ErrorStatus
        '
        Me.ErrorStatus.HeaderText = "Column2"
        Me.ErrorStatus.Name = "ErrorStatus"
        Me.ErrorStatus.Visible = False
        '
        'ErrorCode
        '
        Me.ErrorCode.HeaderText = "ErrorCode"
        Me.ErrorCode.Name = "ErrorCode"
        Me.ErrorCode.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(622, 28)
        Me.Panel3.TabIndex = 21
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAllError, Me.tsbShowError, Me.tsbShowWarining, Me.ToolStripButton1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(622, 27)
        Me.ToolStrip1.TabIndex = 20
        '
        'tsbAllError
        '
        Me.tsbAllError.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAllError.Image = CType(resources.GetObject("tsbAllError.Image"), System.Drawing.Image)
        Me.tsbAllError.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAllError.Name = "tsbAllError"
        Me.tsbAllError.Size = New System.Drawing.Size(47, 24)
        Me.tsbAllError.Text = "All (6)"
        '
        'tsbShowError
        '
        Me.tsbShowError.Image = My.Resources.Resources.GridError161
        Me.tsbShowError.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowError.Name = "tsbShowError"
        Me.tsbShowError.Size = New System.Drawing.Size(82, 24)
        Me.tsbShowError.Text = "Error (2)"
        '
        'tsbShowWarining
        '
        Me.tsbShowWarining.Image = My.Resources.Resources.GridWarning16
        Me.tsbShowWarining.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowWarining.Name = "tsbShowWarining"
        Me.tsbShowWarining.Size = New System.Drawing.Size(101, 24)
        Me.tsbShowWarining.Text = "Warning (4)"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.ToDown241
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton1.Text = "หน้าสุดท้าย"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(344, 456)
        Me.Panel2.TabIndex = 5
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.tcMainControl)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(344, 456)
        Me.Panel5.TabIndex = 5
        '
        'tcMainControl
        '
        Me.tcMainControl.Controls.Add(Me.MainTabControlList)
        Me.tcMainControl.Controls.Add(Me.MainTabHeading)
        Me.tcMainControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMainControl.Location = New System.Drawing.Point(0, 0)
        Me.tcMainControl.Name = "tcMainControl"
        Me.tcMainControl.SelectedIndex = 0
        Me.tcMainControl.Size = New System.Drawing.Size(344, 456)
        Me.tcMainControl.TabIndex = 4
        '
        'MainTabControlList
        '
        Me.MainTabControlList.Controls.Add(Me.tbcListControl)
        Me.MainTabControlList.Location = New System.Drawing.Point(4, 25)
        Me.MainTabControlList.Name = "MainTabControlList"
        Me.MainTabControlList.Padding = New System.Windows.Forms.Padding(3)
        Me.MainTabControlList.Size = New System.Drawing.Size(336, 427)
        Me.MainTabControlList.TabIndex = 0
        Me.MainTabControlList.Text = "Control List"
        Me.MainTabControlList.UseVisualStyleBackColor = True
        '
        'tbcListControl
        '
        Me.tbcListControl.Controls.Add(Me.tpListAuth)
        Me.tbcListControl.Controls.Add(Me.tpListBib)
        Me.tbcListControl.Controls.Add(Me.tpListArticle)
        Me.tbcListControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcListControl.Location = New System.Drawing.Point(3, 3)
        Me.tbcListControl.Name = "tbcListControl"
        Me.tbcListControl.SelectedIndex = 0
        Me.tbcListControl.Size = New System.Drawing.Size(330, 421)
        Me.tbcListControl.TabIndex = 3
        '
        'tpListAuth
        '
        Me.tpListAuth.Controls.Add(Me.dgvLinkAuth)
        Me.tpListAuth.Location = New System.Drawing.Point(4, 25)
        Me.tpListAuth.Name = "tpListAuth"
        Me.tpListAuth.Padding = New System.Windows.Forms.Padding(3)
        Me.tpListAuth.Size = New System.Drawing.Size(322, 392)
        Me.tpListAuth.TabIndex = 0
        Me.tpListAuth.Text = "Authority"
        Me.tpListAuth.UseVisualStyleBackColor = True
        '
        'dgvLinkAuth
        '
        Me.dgvLinkAuth.AllowUserToAddRows = False
        Me.dgvLinkAuth.AllowUserToDeleteRows = False
        Me.dgvLinkAuth.AllowUserToResizeColumns = False
        Me.dgvLinkAuth.AllowUserToResizeRows = False
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkAuth.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvLinkAuth.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvLinkAuth.BackgroundColor = System.Drawing.Color.White
        Me.dgvLinkAuth.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkAuth.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.dgvLinkAuth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LinkAuthID, Me.LinkAuthHeading, Me.LinkAuthCatalog, Me.LinkAuthTag})
        Me.dgvLinkAuth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLinkAuth.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvLinkAuth.Location = New System.Drawing.Point(3, 3)
        Me.dgvLinkAuth.MultiSelect = False
        Me.dgvLinkAuth.Name = "dgvLinkAuth"
        Me.dgvLinkAuth.[ReadOnly] = True
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkAuth.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.dgvLinkAuth.RowHeadersVisible = False
        Me.dgvLinkAuth.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvLinkAuth.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkAuth.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvLinkAuth.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLinkAuth.Size = New System.Drawing.Size(316, 386)
        Me.dgvLinkAuth.TabIndex = 24
        '
        'LinkAuthID
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.LinkAuthID.DefaultCellStyle = DataGridViewCellStyle28
        Me.LinkAuthID.HeaderText = "AuthID"
        Me.LinkAuthID.Name = "LinkAuthID"
        Me.LinkAuthID.[ReadOnly] = True
        Me.LinkAuthID.Width = 75
        '
        'LinkAuthHeading
        '
        Me.LinkAuthHeading.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LinkAuthHeading.HeaderText = "Heading"
        Me.LinkAuthHeading.Name = "LinkAuthHeading"
        Me.LinkAuthHeading.[ReadOnly] = True
        '
        'LinkAuthCatalog
        '
        Me.LinkAuthCatalog.HeaderText = "Column2"
        Me.LinkAuthCatalog.Name = "LinkAuthCatalog"
        Me.LinkAuthCatalog.[ReadOnly] = True
        Me.LinkAuthCatalog.Visible = False
        '
        'LinkAuthTag
        '
        Me.LinkAuthTag.HeaderText = "Column2"
        Me.LinkAuthTag.Name = "LinkAuthTag"
        Me.LinkAuthTag.[ReadOnly] = True
        Me.LinkAuthTag.Visible = False
        '
        'tpListBib
        '
        Me.tpListBib.Controls.Add(Me.dgvLinkBIB)
        Me.tpListBib.Location = New System.Drawing.Point(4, 22)
        Me.tpListBib.Name = "tpListBib"
        Me.tpListBib.Padding = New System.Windows.Forms.Padding(3)
        Me.tpListBib.Size = New System.Drawing.Size(323, 395)
        Me.tpListBib.TabIndex = 1
        Me.tpListBib.Text = "Bibliographic"
        Me.tpListBib.UseVisualStyleBackColor = True
        '
        'dgvLinkBIB
        '
        Me.dgvLinkBIB.AllowUserToAddRows = False
        Me.dgvLinkBIB.AllowUserToDeleteRows = False
        Me.dgvLinkBIB.AllowUserToResizeColumns = False
        Me.dgvLinkBIB.AllowUserToResizeRows = False
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBIB.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.dgvLinkBIB.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvLinkBIB.BackgroundColor = System.Drawing.Color.White
        Me.dgvLinkBIB.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBIB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvLinkBIB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41, Me.Column2})
        Me.dgvLinkBIB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLinkBIB.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvLinkBIB.Location = New System.Drawing.Point(3, 3)
        Me.dgvLinkBIB.MultiSelect = False
        Me.dgvLinkBIB.Name = "dgvLinkBIB"
        Me.dgvLinkBIB.[ReadOnly] = True
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBIB.RowHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvLinkBIB.RowHeadersVisible = False
        Me.dgvLinkBIB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvLinkBIB.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBIB.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvLinkBIB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLinkBIB.Size = New System.Drawing.Size(317, 389)
        Me.dgvLinkBIB.TabIndex = 23
        '
        'DataGridViewTextBoxColumn40
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn40.HeaderText = "BibID"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.[ReadOnly] = True
        Me.DataGridViewTextBoxColumn40.Width = 75
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn41.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.[ReadOnly] = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "AuthID"
        Me.Column2.Name = "Column2"
        Me.Column2.[ReadOnly] = True
        Me.Column2.Visible = False
        Me.Column2.Width = 70
        '
        'tpListArticle
        '
        Me.tpListArticle.Controls.Add(Me.dgvLinkArticle)
        Me.tpListArticle.Location = New System.Drawing.Point(4, 22)
        Me.tpListArticle.Name = "tpListArticle"
        Me.tpListArticle.Size = New System.Drawing.Size(323, 395)
        Me.tpListArticle.TabIndex = 2
        Me.tpListArticle.Text = "Article"
        Me.tpListArticle.UseVisualStyleBackColor = True
        '
        'dgvLinkArticle
        '
        Me.dgvLinkArticle.AllowUserToAddRows = False
        Me.dgvLinkArticle.AllowUserToDeleteRows = False
        Me.dgvLinkArticle.AllowUserToResizeColumns = False
        Me.dgvLinkArticle.AllowUserToResizeRows = False
        Me.dgvLinkArticle.BackgroundColor = System.Drawing.Color.White
        Me.dgvLinkArticle.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkArticle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.dgvLinkArticle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLinkArticle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ArticleID, Me.ArticleTitle, Me.DataGridViewTextBoxColumn1})
        Me.dgvLinkArticle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLinkArticle.Location = New System.Drawing.Point(0, 0)
        Me.dgvLinkArticle.Name = "dgvLinkArticle"
        Me.dgvLinkArticle.RowHeadersVisible = False
        Me.dgvLinkArticle.Size = New System.Drawing.Size(323, 395)
        Me.dgvLinkArticle.TabIndex = 1
        '
        'ArticleID
        '
        Me.ArticleID.HeaderText = "ArticleID"
        Me.ArticleID.Name = "ArticleID"
        Me.ArticleID.Width = 75
        '
        'ArticleTitle
        '
        Me.ArticleTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ArticleTitle.HeaderText = "Title"
        Me.ArticleTitle.Name = "ArticleTitle"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "AuthID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'MainTabHeading
        '
        Me.MainTabHeading.Controls.Add(Me.dgvHeadingView)
        Me.MainTabHeading.Controls.Add(Me.lblHeading)
        Me.MainTabHeading.Location = New System.Drawing.Point(4, 25)
        Me.MainTabHeading.Name = "MainTabHeading"
        Me.MainTabHeading.Size = New System.Drawing.Size(336, 427)
        Me.MainTabHeading.TabIndex = 2
        Me.MainTabHeading.Text = "รายการโยงแบบ LCSH"
        Me.MainTabHeading.UseVisualStyleBackColor = True
        '
        'dgvHeadingView
        '
        Me.dgvHeadingView.AllowUserToAddRows = False
        Me.dgvHeadingView.AllowUserToDeleteRows = False
        Me.dgvHeadingView.AllowUserToResizeColumns = False
        Me.dgvHeadingView.AllowUserToResizeRows = False
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle34
        Me.dgvHeadingView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHeadingView.BackgroundColor = System.Drawing.Color.White
        Me.dgvHeadingView.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvHeadingView.ColumnHeadersVisible = False
        Me.dgvHeadingView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1, Me.Col2, Me.Col3, Me.Col4})
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHeadingView.DefaultCellStyle = DataGridViewCellStyle36
        Me.dgvHeadingView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHeadingView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHeadingView.Location = New System.Drawing.Point(0, 16)
        Me.dgvHeadingView.MultiSelect = False
        Me.dgvHeadingView.Name = "dgvHeadingView"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.dgvHeadingView.RowHeadersVisible = False
        Me.dgvHeadingView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvHeadingView.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHeadingView.Size = New System.Drawing.Size(336, 411)
        Me.dgvHeadingView.TabIndex = 22
        '
        'Col1
        '
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.Color.Black
        Me.Col1.DefaultCellStyle = DataGridViewCellStyle38
        Me.Col1.HeaderText = "Column2"
        Me.Col1.Name = "Col1"
        Me.Col1.Width = 20
        '
        'Col2
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.Color.Black
        Me.Col2.DefaultCellStyle = DataGridViewCellStyle39
        Me.Col2.HeaderText = "Column2"
        Me.Col2.Name = "Col2"
        Me.Col2.Width = 50
        '
        'Col3
        '
        Me.Col3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.Color.Black
        Me.Col3.DefaultCellStyle = DataGridViewCellStyle40
        Me.Col3.HeaderText = "Column2"
        Me.Col3.Name = "Col3"
        '
        'Col4
        '
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.Color.Black
        Me.Col4.DefaultCellStyle = DataGridViewCellStyle41
        Me.Col4.HeaderText = "Column2"
        Me.Col4.Name = "Col4"
        Me.Col4.Visible = False
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeading.Location = New System.Drawing.Point(0, 0)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(45, 16)
        Me.lblHeading.TabIndex = 24
        Me.lblHeading.Text = "Label1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 565)
        Me.Panel1.TabIndex = 44
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'BgwDownload
        '
        Me.BgwDownload.WorkerReportsProgress = True
        '
        'FrmWorksheet
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1008, 617)
        Me.Controls.Add(Me.myStatusStrip)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "FrmWorksheet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FrmWorksheet"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.myStatusStrip, 0)
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlTool.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.myStatusStrip.ResumeLayout(False)
        Me.myStatusStrip.PerformLayout()
        Me.myContextMenuStrip.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.SplitMain.Panel1.ResumeLayout(False)
        Me.SplitMain.Panel2.ResumeLayout(False)
        CType(Me.SplitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitMain.ResumeLayout(False)
        Me.splitTopDown.Panel1.ResumeLayout(False)
        Me.splitTopDown.Panel2.ResumeLayout(False)
        CType(Me.splitTopDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitTopDown.ResumeLayout(False)
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvErrorList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.tcMainControl.ResumeLayout(False)
        Me.MainTabControlList.ResumeLayout(False)
        Me.tbcListControl.ResumeLayout(False)
        Me.tpListAuth.ResumeLayout(False)
        CType(Me.dgvLinkAuth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpListBib.ResumeLayout(False)
        CType(Me.dgvLinkBIB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpListArticle.ResumeLayout(False)
        CType(Me.dgvLinkArticle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabHeading.ResumeLayout(False)
        Me.MainTabHeading.PerformLayout()
        CType(Me.dgvHeadingView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
