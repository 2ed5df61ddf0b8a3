Partial Class frmFastAcqNew
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tspControl = New System.Windows.Forms.ToolStrip()
        Me.tsRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsSort = New System.Windows.Forms.ToolStripButton()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsNew = New System.Windows.Forms.ToolStripButton()
        Me.tsEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsReject = New System.Windows.Forms.ToolStripButton()
        Me.tsImport = New System.Windows.Forms.ToolStripButton()
        Me.tbsWebSuggestion = New System.Windows.Forms.ToolStripButton()
        Me.tsExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsDuplicate = New System.Windows.Forms.ToolStripButton()
        Me.tsbSort = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbLanguage = New System.Windows.Forms.ToolStripButton()
        Me.tsbBudget = New System.Windows.Forms.ToolStripButton()
        Me.tsbOrder = New System.Windows.Forms.ToolStripButton()
        Me.tsbProcess = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsView = New System.Windows.Forms.ToolStripButton()
        Me.tsbHistory = New System.Windows.Forms.ToolStripButton()
        Me.tbsPurchase = New System.Windows.Forms.ToolStripButton()
        Me.tsCalculateAva = New System.Windows.Forms.ToolStripButton()
        Me.dgvMessageError = New System.Windows.Forms.DataGridView()
        Me.ColReportNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.plProcurement = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbAll = New System.Windows.Forms.CheckBox()
        Me.dgvProcurement = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.RecTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRecTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCompleteFlagPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCompleteFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDuplicateDBPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDuplicateFlagDB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDuplicateACQPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDuplicateFlagACQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcqCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrio_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCreateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.ColCopy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExpiredate = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.ColCreateOfficer_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCreateOfficer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUserID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSuggestionPerson = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOnum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOEvi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColINum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIEvi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReSourceID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColProcessID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColProcess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plCount = New System.Windows.Forms.Panel()
        Me.lMessageCount = New System.Windows.Forms.Label()
        Me.plMessagedgv = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pldgvMessage = New System.Windows.Forms.Panel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CError = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CWorning = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBUp = New System.Windows.Forms.ToolStripButton()
        Me.TSBDown = New System.Windows.Forms.ToolStripButton()
        Me.SplitPE = New System.Windows.Forms.Splitter()
        Me.BgDupLoad = New System.ComponentModel.BackgroundWorker()
        Me.CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.DupACQBIBRecord = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSSDup = New System.Windows.Forms.ToolStripSeparator()
        Me.SeeRecTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeeDBTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeeALLTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBackground.SuspendLayout()
        Me.tspControl.SuspendLayout()
        CType(Me.dgvMessageError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.plProcurement.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvProcurement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.plCount.SuspendLayout()
        Me.plMessagedgv.SuspendLayout()
        Me.pldgvMessage.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.CMS.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.plProcurement)
        Me.pnlBackground.Controls.Add(Me.SplitPE)
        Me.pnlBackground.Controls.Add(Me.plMessagedgv)
        Me.pnlBackground.Size = New System.Drawing.Size(1182, 614)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(918, 20)
        Me.lblTitle.Text = "รายการทรัพยากรรอจัดซื้อจัดหา"
        '
        'tspControl
        '
        Me.tspControl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tspControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsRefresh, Me.ToolStripSeparator5, Me.tsbPrint, Me.tsSort, Me.tsbSearch, Me.ToolStripSeparator1, Me.tsNew, Me.tsEdit, Me.tsReject, Me.tsImport, Me.tbsWebSuggestion, Me.tsExport, Me.ToolStripSeparator7, Me.tsDuplicate, Me.tsbSort, Me.ToolStripSeparator8, Me.tsbLanguage, Me.tsbBudget, Me.tsbOrder, Me.tsbProcess, Me.ToolStripSeparator4, Me.tsView, Me.tsbHistory, Me.tbsPurchase, Me.tsCalculateAva})
        Me.tspControl.Location = New System.Drawing.Point(0, 0)
        Me.tspControl.Name = "tspControl"
        Me.tspControl.Size = New System.Drawing.Size(1178, 46)
        Me.tspControl.TabIndex = 13
        '
        'tsRefresh
        '
        Me.tsRefresh.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsRefresh.Image = My.Resources.Resources.Refresh32
        Me.tsRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRefresh.Name = "tsRefresh"
        Me.tsRefresh.Size = New System.Drawing.Size(39, 43)
        Me.tsRefresh.Text = "รีเฟรช"
        Me.tsRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 46)
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = My.Resources.Resources.Print24x24
        Me.tsbPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(28, 43)
        Me.tsbPrint.Text = "ToolStripButton1"
        Me.tsbPrint.ToolTipText = "Print"
        Me.tsbPrint.Visible = False
        '
        'tsSort
        '
        Me.tsSort.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsSort.ForeColor = System.Drawing.Color.DimGray
        Me.tsSort.Image = My.Resources.Resources.Export32
        Me.tsSort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSort.Name = "tsSort"
        Me.tsSort.Size = New System.Drawing.Size(31, 43)
        Me.tsSort.Text = "Sort"
        Me.tsSort.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsSort.Visible = False
        '
        'tsbSearch
        '
        Me.tsbSearch.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSearch.Image = My.Resources.Resources.Search32
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(39, 43)
        Me.tsbSearch.Text = "สืบค้น"
        Me.tsbSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSearch.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 46)
        Me.ToolStripSeparator1.Visible = False
        '
        'tsNew
        '
        Me.tsNew.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsNew.ForeColor = System.Drawing.Color.DimGray
        Me.tsNew.Image = My.Resources.Resources.Add32
        Me.tsNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNew.Name = "tsNew"
        Me.tsNew.Size = New System.Drawing.Size(29, 43)
        Me.tsNew.Text = "เพิ่ม"
        Me.tsNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsEdit
        '
        Me.tsEdit.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsEdit.ForeColor = System.Drawing.Color.DimGray
        Me.tsEdit.Image = My.Resources.Resources.Edit32
        Me.tsEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsEdit.Name = "tsEdit"
        Me.tsEdit.Size = New System.Drawing.Size(38, 43)
        Me.tsEdit.Text = "แก้ไข"
        Me.tsEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsReject
        '
        Me.tsReject.ForeColor = System.Drawing.Color.DimGray
        Me.tsReject.Image = My.Resources.Resources.Delete32
        Me.tsReject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsReject.Name = "tsReject"
        Me.tsReject.Size = New System.Drawing.Size(43, 43)
        Me.tsReject.Text = "Reject"
        Me.tsReject.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsImport
        '
        Me.tsImport.ForeColor = System.Drawing.Color.DimGray
        Me.tsImport.Image = My.Resources.Resources.Import32
        Me.tsImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsImport.Name = "tsImport"
        Me.tsImport.Size = New System.Drawing.Size(47, 43)
        Me.tsImport.Text = "Import"
        Me.tsImport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbsWebSuggestion
        '
        Me.tbsWebSuggestion.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tbsWebSuggestion.ForeColor = System.Drawing.Color.DimGray
        Me.tbsWebSuggestion.Image = My.Resources.Resources.AddLangLink32
        Me.tbsWebSuggestion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbsWebSuggestion.Name = "tbsWebSuggestion"
        Me.tbsWebSuggestion.Size = New System.Drawing.Size(36, 43)
        Me.tbsWebSuggestion.Text = "Opac"
        Me.tbsWebSuggestion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsExport
        '
        Me.tsExport.ForeColor = System.Drawing.Color.DimGray
        Me.tsExport.Image = My.Resources.Resources.Export32
        Me.tsExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExport.Name = "tsExport"
        Me.tsExport.Size = New System.Drawing.Size(45, 43)
        Me.tsExport.Text = "Export"
        Me.tsExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 46)
        '
        'tsDuplicate
        '
        Me.tsDuplicate.ForeColor = System.Drawing.Color.DimGray
        Me.tsDuplicate.Image = My.Resources.Resources.DuplicateCheck32
        Me.tsDuplicate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDuplicate.Name = "tsDuplicate"
        Me.tsDuplicate.Size = New System.Drawing.Size(72, 43)
        Me.tsDuplicate.Text = "Dup. Check"
        Me.tsDuplicate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSort
        '
        Me.tsbSort.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSort.Image = My.Resources.Resources.Filter32
        Me.tsbSort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSort.Name = "tsbSort"
        Me.tsbSort.Size = New System.Drawing.Size(37, 43)
        Me.tsbSort.Text = "Filter"
        Me.tsbSort.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 46)
        '
        'tsbLanguage
        '
        Me.tsbLanguage.ForeColor = System.Drawing.Color.DimGray
        Me.tsbLanguage.Image = My.Resources.Resources.LinkLanguage32
        Me.tsbLanguage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLanguage.Name = "tsbLanguage"
        Me.tsbLanguage.Size = New System.Drawing.Size(63, 43)
        Me.tsbLanguage.Text = "Language"
        Me.tsbLanguage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbLanguage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbBudget
        '
        Me.tsbBudget.ForeColor = System.Drawing.Color.DimGray
        Me.tsbBudget.Image = My.Resources.Resources.Fine32
        Me.tsbBudget.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBudget.Name = "tsbBudget"
        Me.tsbBudget.Size = New System.Drawing.Size(49, 43)
        Me.tsbBudget.Text = "Budget"
        Me.tsbBudget.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbBudget.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbOrder
        '
        Me.tsbOrder.ForeColor = System.Drawing.Color.DimGray
        Me.tsbOrder.Image = My.Resources.Resources.OrderColumn24
        Me.tsbOrder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOrder.Name = "tsbOrder"
        Me.tsbOrder.Size = New System.Drawing.Size(41, 43)
        Me.tsbOrder.Text = "Order"
        Me.tsbOrder.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbOrder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbProcess
        '
        Me.tsbProcess.ForeColor = System.Drawing.Color.DimGray
        Me.tsbProcess.Image = My.Resources.Resources.OrderColumn24
        Me.tsbProcess.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProcess.Name = "tsbProcess"
        Me.tsbProcess.Size = New System.Drawing.Size(51, 43)
        Me.tsbProcess.Text = "Process"
        Me.tsbProcess.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 46)
        '
        'tsView
        '
        Me.tsView.ForeColor = System.Drawing.Color.DimGray
        Me.tsView.Image = My.Resources.Resources.ViewDefaultData32
        Me.tsView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsView.Name = "tsView"
        Me.tsView.Size = New System.Drawing.Size(36, 43)
        Me.tsView.Text = "View"
        Me.tsView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbHistory
        '
        Me.tsbHistory.ForeColor = System.Drawing.Color.DimGray
        Me.tsbHistory.Image = My.Resources.Resources.History32
        Me.tsbHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHistory.Name = "tsbHistory"
        Me.tsbHistory.Size = New System.Drawing.Size(49, 43)
        Me.tsbHistory.Text = "History"
        Me.tsbHistory.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbsPurchase
        '
        Me.tbsPurchase.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbsPurchase.ForeColor = System.Drawing.Color.DimGray
        Me.tbsPurchase.Image = My.Resources.Resources.Fine32
        Me.tbsPurchase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbsPurchase.Name = "tbsPurchase"
        Me.tbsPurchase.Size = New System.Drawing.Size(59, 43)
        Me.tbsPurchase.Text = "Purchase"
        Me.tbsPurchase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsCalculateAva
        '
        Me.tsCalculateAva.Enabled = False
        Me.tsCalculateAva.ForeColor = System.Drawing.Color.DimGray
        Me.tsCalculateAva.Image = My.Resources.Resources.Acguisition16x16
        Me.tsCalculateAva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCalculateAva.Name = "tsCalculateAva"
        Me.tsCalculateAva.Size = New System.Drawing.Size(54, 43)
        Me.tsCalculateAva.Text = "คำนวนงบ"
        Me.tsCalculateAva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsCalculateAva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsCalculateAva.ToolTipText = "คำนวนงบ"
        '
        'dgvMessageError
        '
        Me.dgvMessageError.AllowUserToAddRows = False
        Me.dgvMessageError.AllowUserToDeleteRows = False
        Me.dgvMessageError.AllowUserToResizeRows = False
        Me.dgvMessageError.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvMessageError.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMessageError.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMessageError.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColReportNo, Me.ColCode, Me.ColDetail, Me.ColCount})
        Me.dgvMessageError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMessageError.Location = New System.Drawing.Point(0, 35)
        Me.dgvMessageError.Name = "dgvMessageError"
        Me.dgvMessageError.ReadOnly = True
        Me.dgvMessageError.RowHeadersVisible = False
        Me.dgvMessageError.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMessageError.Size = New System.Drawing.Size(1178, 102)
        Me.dgvMessageError.TabIndex = 17
        Me.dgvMessageError.Visible = False
        '
        'ColReportNo
        '
        Me.ColReportNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColReportNo.HeaderText = "No"
        Me.ColReportNo.MinimumWidth = 50
        Me.ColReportNo.Name = "ColReportNo"
        Me.ColReportNo.ReadOnly = True
        Me.ColReportNo.Width = 50
        '
        'ColCode
        '
        Me.ColCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColCode.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColCode.HeaderText = "ACQCODE"
        Me.ColCode.MinimumWidth = 100
        Me.ColCode.Name = "ColCode"
        Me.ColCode.ReadOnly = True
        Me.ColCode.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColDetail
        '
        Me.ColDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColDetail.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColDetail.HeaderText = "รายละเอียดข้อผิดพลาด"
        Me.ColDetail.Name = "ColDetail"
        Me.ColDetail.ReadOnly = True
        Me.ColDetail.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDetail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCount
        '
        Me.ColCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCount.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColCount.HeaderText = "จำนวน"
        Me.ColCount.Name = "ColCount"
        Me.ColCount.ReadOnly = True
        '
        'plProcurement
        '
        Me.plProcurement.BackColor = System.Drawing.Color.DimGray
        Me.plProcurement.Controls.Add(Me.Panel2)
        Me.plProcurement.Controls.Add(Me.tspControl)
        Me.plProcurement.Controls.Add(Me.plCount)
        Me.plProcurement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plProcurement.Location = New System.Drawing.Point(2, 2)
        Me.plProcurement.Name = "plProcurement"
        Me.plProcurement.Size = New System.Drawing.Size(1178, 468)
        Me.plProcurement.TabIndex = 22
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.cbAll)
        Me.Panel2.Controls.Add(Me.dgvProcurement)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 46)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1178, 400)
        Me.Panel2.TabIndex = 21
        '
        'cbAll
        '
        Me.cbAll.AutoSize = True
        Me.cbAll.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cbAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbAll.Location = New System.Drawing.Point(8, 15)
        Me.cbAll.Name = "cbAll"
        Me.cbAll.Size = New System.Drawing.Size(15, 14)
        Me.cbAll.TabIndex = 59
        Me.cbAll.UseVisualStyleBackColor = False
        '
        'dgvProcurement
        '
        Me.dgvProcurement.AllowUserToAddRows = False
        Me.dgvProcurement.AllowUserToDeleteRows = False
        Me.dgvProcurement.AllowUserToResizeRows = False
        Me.dgvProcurement.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProcurement.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvProcurement.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProcurement.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.RecTypeID, Me.ColRecTypeName, Me.ColACQID, Me.ColCompleteFlagPic, Me.ColCompleteFlag, Me.ColDuplicateDBPic, Me.ColDuplicateFlagDB, Me.ColDuplicateACQPic, Me.ColDuplicateFlagACQ, Me.ColAcqCode, Me.ColPrio_ID, Me.ColPrio, Me.ColCreateDate, Me.ColCreateTime, Me.ColTitle, Me.ColAuthor, Me.ColISN, Me.ColLangcode_ID, Me.ColLanguage, Me.ColPublisher_ID, Me.ColPublisher, Me.ColYear, Me.ColEdition, Me.ColUnit, Me.ColCopy, Me.ColExpiredate, Me.ColLocation_ID, Me.ColLocation, Me.ColReason, Me.ColVendor_ID, Me.ColVendor, Me.ColCoverPrice, Me.ColNetPrice, Me.ColQuantity, Me.ColBudget_ID, Me.ColBudget, Me.ColUnitID_ID, Me.ColUnitName, Me.ColNote, Me.ColCreateOfficer_ID, Me.ColCreateOfficer, Me.ColUserID, Me.ColSuggestionPerson, Me.ColOnum, Me.ColOEvi, Me.ColINum, Me.ColIEvi, Me.ColReSourceID, Me.ColReSource, Me.ColProcessID, Me.ColProcess})
        Me.dgvProcurement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProcurement.Location = New System.Drawing.Point(0, 0)
        Me.dgvProcurement.MultiSelect = False
        Me.dgvProcurement.Name = "dgvProcurement"
        Me.dgvProcurement.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProcurement.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvProcurement.RowHeadersVisible = False
        Me.dgvProcurement.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProcurement.Size = New System.Drawing.Size(1178, 400)
        Me.dgvProcurement.TabIndex = 16
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        Me.ColCheck.Width = 30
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
        'ColACQID
        '
        Me.ColACQID.HeaderText = "ACQID"
        Me.ColACQID.Name = "ColACQID"
        Me.ColACQID.ReadOnly = True
        Me.ColACQID.Visible = False
        Me.ColACQID.Width = 5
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
        'ColAcqCode
        '
        Me.ColAcqCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColAcqCode.DefaultCellStyle = DataGridViewCellStyle36
        Me.ColAcqCode.HeaderText = "ACQCODE"
        Me.ColAcqCode.Name = "ColAcqCode"
        Me.ColAcqCode.ReadOnly = True
        Me.ColAcqCode.Width = 90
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
        'ColCreateDate
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCreateDate.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColCreateDate.HeaderText = "CreateDate"
        Me.ColCreateDate.MinimumWidth = 85
        Me.ColCreateDate.Name = "ColCreateDate"
        Me.ColCreateDate.ReadOnly = True
        Me.ColCreateDate.Width = 85
        '
        'ColCreateTime
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCreateTime.DefaultCellStyle = DataGridViewCellStyle14
        Me.ColCreateTime.HeaderText = "CreateTime"
        Me.ColCreateTime.MinimumWidth = 75
        Me.ColCreateTime.Name = "ColCreateTime"
        Me.ColCreateTime.ReadOnly = True
        Me.ColCreateTime.Width = 75
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle37
        Me.ColTitle.HeaderText = "Name"
        Me.ColTitle.MinimumWidth = 100
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        '
        'ColAuthor
        '
        Me.ColAuthor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColAuthor.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColAuthor.HeaderText = "Author"
        Me.ColAuthor.MinimumWidth = 100
        Me.ColAuthor.Name = "ColAuthor"
        Me.ColAuthor.ReadOnly = True
        '
        'ColISN
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColISN.DefaultCellStyle = DataGridViewCellStyle16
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColUnit.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColUnit.HeaderText = "Unit"
        Me.ColUnit.Name = "ColUnit"
        Me.ColUnit.ReadOnly = True
        Me.ColUnit.Width = 40
        '
        'ColCopy
        '
        Me.ColCopy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCopy.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColCopy.HeaderText = "Copy"
        Me.ColCopy.Name = "ColCopy"
        Me.ColCopy.ReadOnly = True
        Me.ColCopy.Width = 40
        '
        'ColExpiredate
        '
        Me.ColExpiredate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColExpiredate.HeaderText = "Expiredate"
        Me.ColExpiredate.Name = "ColExpiredate"
        Me.ColExpiredate.ReadOnly = True
        Me.ColExpiredate.Width = 70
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCoverPrice.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColCoverPrice.HeaderText = "Price"
        Me.ColCoverPrice.Name = "ColCoverPrice"
        Me.ColCoverPrice.ReadOnly = True
        Me.ColCoverPrice.Width = 70
        '
        'ColNetPrice
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNetPrice.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColNetPrice.HeaderText = "Net price"
        Me.ColNetPrice.Name = "ColNetPrice"
        Me.ColNetPrice.ReadOnly = True
        Me.ColNetPrice.Width = 70
        '
        'ColQuantity
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColQuantity.DefaultCellStyle = DataGridViewCellStyle13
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
        Me.ColUnitName.Visible = False
        '
        'ColNote
        '
        Me.ColNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColNote.HeaderText = "Note"
        Me.ColNote.MinimumWidth = 50
        Me.ColNote.Name = "ColNote"
        Me.ColNote.ReadOnly = True
        '
        'ColCreateOfficer_ID
        '
        Me.ColCreateOfficer_ID.HeaderText = "CreateOfficer_ID"
        Me.ColCreateOfficer_ID.MinimumWidth = 50
        Me.ColCreateOfficer_ID.Name = "ColCreateOfficer_ID"
        Me.ColCreateOfficer_ID.ReadOnly = True
        Me.ColCreateOfficer_ID.Visible = False
        Me.ColCreateOfficer_ID.Width = 50
        '
        'ColCreateOfficer
        '
        Me.ColCreateOfficer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCreateOfficer.HeaderText = "CreateOfficer"
        Me.ColCreateOfficer.MinimumWidth = 70
        Me.ColCreateOfficer.Name = "ColCreateOfficer"
        Me.ColCreateOfficer.ReadOnly = True
        Me.ColCreateOfficer.Visible = False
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
        'ColOnum
        '
        Me.ColOnum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColOnum.HeaderText = "Ordernumber"
        Me.ColOnum.MinimumWidth = 50
        Me.ColOnum.Name = "ColOnum"
        Me.ColOnum.ReadOnly = True
        Me.ColOnum.Visible = False
        '
        'ColOEvi
        '
        Me.ColOEvi.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColOEvi.HeaderText = "OrderVDPath"
        Me.ColOEvi.MinimumWidth = 50
        Me.ColOEvi.Name = "ColOEvi"
        Me.ColOEvi.ReadOnly = True
        Me.ColOEvi.Visible = False
        '
        'ColINum
        '
        Me.ColINum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColINum.HeaderText = "InvoiceNumber"
        Me.ColINum.MinimumWidth = 50
        Me.ColINum.Name = "ColINum"
        Me.ColINum.ReadOnly = True
        Me.ColINum.Visible = False
        '
        'ColIEvi
        '
        Me.ColIEvi.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColIEvi.HeaderText = "InvoiceEVDPath"
        Me.ColIEvi.MinimumWidth = 50
        Me.ColIEvi.Name = "ColIEvi"
        Me.ColIEvi.ReadOnly = True
        Me.ColIEvi.Visible = False
        '
        'ColReSourceID
        '
        Me.ColReSourceID.HeaderText = "ReSourceID"
        Me.ColReSourceID.Name = "ColReSourceID"
        Me.ColReSourceID.ReadOnly = True
        Me.ColReSourceID.Visible = False
        Me.ColReSourceID.Width = 5
        '
        'ColReSource
        '
        Me.ColReSource.HeaderText = "RecSource"
        Me.ColReSource.MinimumWidth = 90
        Me.ColReSource.Name = "ColReSource"
        Me.ColReSource.ReadOnly = True
        Me.ColReSource.Visible = False
        '
        'ColProcessID
        '
        Me.ColProcessID.HeaderText = "ProcessID"
        Me.ColProcessID.Name = "ColProcessID"
        Me.ColProcessID.ReadOnly = True
        Me.ColProcessID.Visible = False
        Me.ColProcessID.Width = 5
        '
        'ColProcess
        '
        Me.ColProcess.HeaderText = "Process"
        Me.ColProcess.Name = "ColProcess"
        Me.ColProcess.ReadOnly = True
        '
        'plCount
        '
        Me.plCount.BackColor = System.Drawing.Color.White
        Me.plCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plCount.Controls.Add(Me.lMessageCount)
        Me.plCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.plCount.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.plCount.Location = New System.Drawing.Point(0, 446)
        Me.plCount.Name = "plCount"
        Me.plCount.Size = New System.Drawing.Size(1178, 22)
        Me.plCount.TabIndex = 20
        '
        'lMessageCount
        '
        Me.lMessageCount.BackColor = System.Drawing.Color.Azure
        Me.lMessageCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lMessageCount.Location = New System.Drawing.Point(0, 0)
        Me.lMessageCount.Name = "lMessageCount"
        Me.lMessageCount.Size = New System.Drawing.Size(1176, 20)
        Me.lMessageCount.TabIndex = 0
        Me.lMessageCount.Text = "ข้อมูลทั้งหมด {_CountRow}"
        Me.lMessageCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'plMessagedgv
        '
        Me.plMessagedgv.BackColor = System.Drawing.Color.White
        Me.plMessagedgv.Controls.Add(Me.Splitter1)
        Me.plMessagedgv.Controls.Add(Me.pldgvMessage)
        Me.plMessagedgv.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.plMessagedgv.Location = New System.Drawing.Point(2, 472)
        Me.plMessagedgv.Name = "plMessagedgv"
        Me.plMessagedgv.Size = New System.Drawing.Size(1178, 140)
        Me.plMessagedgv.TabIndex = 19
        Me.plMessagedgv.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1178, 1)
        Me.Splitter1.TabIndex = 30
        Me.Splitter1.TabStop = False
        '
        'pldgvMessage
        '
        Me.pldgvMessage.BackColor = System.Drawing.Color.White
        Me.pldgvMessage.Controls.Add(Me.dgvMessageError)
        Me.pldgvMessage.Controls.Add(Me.Splitter2)
        Me.pldgvMessage.Controls.Add(Me.ToolStrip1)
        Me.pldgvMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pldgvMessage.Location = New System.Drawing.Point(0, 0)
        Me.pldgvMessage.Name = "pldgvMessage"
        Me.pldgvMessage.Size = New System.Drawing.Size(1178, 140)
        Me.pldgvMessage.TabIndex = 29
        Me.pldgvMessage.Visible = False
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 137)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(1178, 3)
        Me.Splitter2.TabIndex = 29
        Me.Splitter2.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.CError, Me.ToolStripSeparator3, Me.CWorning, Me.ToolStripSeparator6, Me.TSBUp, Me.TSBDown})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1178, 35)
        Me.ToolStrip1.TabIndex = 28
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator2.Visible = False
        '
        'CError
        '
        Me.CError.BackColor = System.Drawing.Color.White
        Me.CError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CError.Image = My.Resources.Resources.GridError16
        Me.CError.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CError.Name = "CError"
        Me.CError.Size = New System.Drawing.Size(69, 32)
        Me.CError.Text = "Error (0)"
        Me.CError.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator3.Visible = False
        '
        'CWorning
        '
        Me.CWorning.Image = My.Resources.Resources.warning_circle
        Me.CWorning.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CWorning.Name = "CWorning"
        Me.CWorning.Size = New System.Drawing.Size(90, 32)
        Me.CWorning.Text = "Worning (0)"
        Me.CWorning.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator6.Visible = False
        '
        'TSBUp
        '
        Me.TSBUp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSBUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSBUp.Image = My.Resources.Resources.Up32
        Me.TSBUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBUp.Name = "TSBUp"
        Me.TSBUp.Size = New System.Drawing.Size(23, 32)
        Me.TSBUp.Text = "ToolStripButton2"
        Me.TSBUp.Visible = False
        '
        'TSBDown
        '
        Me.TSBDown.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSBDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSBDown.Image = My.Resources.Resources.Down32
        Me.TSBDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBDown.Name = "TSBDown"
        Me.TSBDown.Size = New System.Drawing.Size(23, 32)
        Me.TSBDown.Text = "ToolStripButton5"
        Me.TSBDown.Visible = False
        '
        'SplitPE
        '
        Me.SplitPE.BackColor = System.Drawing.Color.White
        Me.SplitPE.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitPE.Location = New System.Drawing.Point(2, 470)
        Me.SplitPE.Name = "SplitPE"
        Me.SplitPE.Size = New System.Drawing.Size(1178, 2)
        Me.SplitPE.TabIndex = 25
        Me.SplitPE.TabStop = False
        '
        'CMS
        '
        Me.CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmEdit, Me.DupACQBIBRecord, Me.ToolStripSeparator9, Me.tsmHistory, Me.TSSDup, Me.SeeRecTSM, Me.SeeDBTSM, Me.SeeALLTSM})
        Me.CMS.Name = "CMS"
        Me.CMS.Size = New System.Drawing.Size(262, 148)
        '
        'tsmEdit
        '
        Me.tsmEdit.Image = My.Resources.Resources.Edit16
        Me.tsmEdit.Name = "tsmEdit"
        Me.tsmEdit.Size = New System.Drawing.Size(261, 22)
        Me.tsmEdit.Text = "แก้ไข"
        '
        'DupACQBIBRecord
        '
        Me.DupACQBIBRecord.Image = My.Resources.Resources.DuplicateCheck24
        Me.DupACQBIBRecord.Name = "DupACQBIBRecord"
        Me.DupACQBIBRecord.Size = New System.Drawing.Size(261, 22)
        Me.DupACQBIBRecord.Text = "Duplicate Record"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(258, 6)
        '
        'tsmHistory
        '
        Me.tsmHistory.Image = My.Resources.Resources.History24x24
        Me.tsmHistory.Name = "tsmHistory"
        Me.tsmHistory.Size = New System.Drawing.Size(261, 22)
        Me.tsmHistory.Text = "History"
        '
        'TSSDup
        '
        Me.TSSDup.Name = "TSSDup"
        Me.TSSDup.Size = New System.Drawing.Size(258, 6)
        '
        'SeeRecTSM
        '
        Me.SeeRecTSM.Image = My.Resources.Resources.DuplicateCheck24
        Me.SeeRecTSM.Name = "SeeRecTSM"
        Me.SeeRecTSM.Size = New System.Drawing.Size(261, 22)
        Me.SeeRecTSM.Text = "See Duplicate in Acquisition Record"
        '
        'SeeDBTSM
        '
        Me.SeeDBTSM.Image = My.Resources.Resources.DuplicateCheck24
        Me.SeeDBTSM.Name = "SeeDBTSM"
        Me.SeeDBTSM.Size = New System.Drawing.Size(261, 22)
        Me.SeeDBTSM.Text = "See Duplicate Bibliographic"
        '
        'SeeALLTSM
        '
        Me.SeeALLTSM.Image = My.Resources.Resources.DuplicateCheck24
        Me.SeeALLTSM.Name = "SeeALLTSM"
        Me.SeeALLTSM.Size = New System.Drawing.Size(261, 22)
        Me.SeeALLTSM.Text = "See Duplicate All"
        '
        'frmFastAcqNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1186, 638)
        Me.Name = "frmFastAcqNew"
        Me.Text = "รายการทรัพยากรรอจัดซื้อจัดหา"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.tspControl.ResumeLayout(False)
        Me.tspControl.PerformLayout()
        CType(Me.dgvMessageError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.plProcurement.ResumeLayout(False)
        Me.plProcurement.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvProcurement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.plCount.ResumeLayout(False)
        Me.plMessagedgv.ResumeLayout(False)
        Me.pldgvMessage.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.CMS.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
