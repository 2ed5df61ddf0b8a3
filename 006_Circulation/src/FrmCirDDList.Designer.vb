Partial Class FrmCirDDList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirDDList))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboDDlocation = New System.Windows.Forms.ComboBox()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.cboSearchType = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAddDD = New System.Windows.Forms.ToolStripButton()
        Me.tsbCheckout = New System.Windows.Forms.ToolStripButton()
        Me.tsbDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintDDItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbrefresh = New System.Windows.Forms.ToolStripButton()
        Me.dgvDDProcess = New System.Windows.Forms.DataGridView()
        Me.colCheckloc = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDDlocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcirsenddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddidsend = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsendddlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsendpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcirsenddateval = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpDDList = New System.Windows.Forms.TabPage()
        Me.tpRound = New System.Windows.Forms.TabPage()
        Me.dgvRound = New System.Windows.Forms.DataGridView()
        Me.colrcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colrno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrexamreqgrpidshow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrddlocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsenddatetime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrusercode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrpatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrcallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrtitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrddexamstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrddreqid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrddreqgrpid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cborRowPerPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.btnrLastPage = New System.Windows.Forms.ToolStripButton()
        Me.btnrNext = New System.Windows.Forms.ToolStripButton()
        Me.lblrallpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtrpage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnrPrv = New System.Windows.Forms.ToolStripButton()
        Me.btnrFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.gbroundSearch = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboRlocation = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnRsearch = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rbtSelectround = New System.Windows.Forms.RadioButton()
        Me.rbtnodate = New System.Windows.Forms.RadioButton()
        Me.lblRound = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbRoundSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbrPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRoundrefresh = New System.Windows.Forms.ToolStripButton()
        Me.tpDelivery = New System.Windows.Forms.TabPage()
        Me.dgvGroupExamine = New System.Windows.Forms.DataGridView()
        Me.colexamCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexamreqgrpidshow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexamddlocationame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexamusercode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexampatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExamBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colecallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexamtitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexamddexamstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexamdatetime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexamOfficer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexamnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colprint = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexamreqgrpid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.cboeRowPerPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.btneLastPage = New System.Windows.Forms.ToolStripButton()
        Me.btneNext = New System.Windows.Forms.ToolStripButton()
        Me.lbleallpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtePage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnePrv = New System.Windows.Forms.ToolStripButton()
        Me.btneFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.pnlesearch = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboExamDDlocation = New System.Windows.Forms.ComboBox()
        Me.txtExamSearch = New System.Windows.Forms.TextBox()
        Me.btnExamSearch = New System.Windows.Forms.Button()
        Me.cboExamSearchType = New System.Windows.Forms.ComboBox()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.tsbExamSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExamAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRrefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscSendresult = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tpHistory = New System.Windows.Forms.TabPage()
        Me.dgvHistory = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.columm5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.cboRowPerPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.btnLastPage = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.lblallpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtPage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrv = New System.Windows.Forms.ToolStripButton()
        Me.btnFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.imglist16 = New System.Windows.Forms.ImageList(Me.components)
        Me.colddid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemidreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpatronidreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colCheckout = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colPriority = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colddsenddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collocationnamereq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReqdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemclassreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitlereq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCallnoreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbarcodereq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatronnameReq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUsercode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcheckreq = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvDDList = New System.Windows.Forms.DataGridView()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvDDProcess, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpDDList.SuspendLayout()
        Me.tpRound.SuspendLayout()
        CType(Me.dgvRound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.gbroundSearch.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.tpDelivery.SuspendLayout()
        CType(Me.dgvGroupExamine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip6.SuspendLayout()
        Me.pnlesearch.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.tpHistory.SuspendLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip7.SuspendLayout()
        CType(Me.dgvDDList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvDDList)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlSearch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvDDProcess)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip2)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblresult)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'lblresult
        '
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.Name = "lblresult"
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.pnlSearch, "pnlSearch")
        Me.pnlSearch.Name = "pnlSearch"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.cboDDlocation, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtsearch, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnSearch, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cboSearchType, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'cboDDlocation
        '
        Me.cboDDlocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDDlocation.FormattingEnabled = True
        resources.ApplyResources(Me.cboDDlocation, "cboDDlocation")
        Me.cboDDlocation.Name = "cboDDlocation"
        '
        'txtsearch
        '
        resources.ApplyResources(Me.txtsearch, "txtsearch")
        Me.txtsearch.Name = "txtsearch"
        '
        'btnSearch
        '
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'cboSearchType
        '
        Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchType.FormattingEnabled = True
        resources.ApplyResources(Me.cboSearchType, "cboSearchType")
        Me.cboSearchType.Name = "cboSearchType"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbAddDD, Me.tsbCheckout, Me.tsbDel, Me.ToolStripSeparator2, Me.tsbPrintDDItem, Me.ToolStripSeparator4, Me.tsbrefresh})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbSearch
        '
        resources.ApplyResources(Me.tsbSearch, "tsbSearch")
        Me.tsbSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSearch.Image = My.Resources.Resources.Search32
        Me.tsbSearch.Name = "tsbSearch"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbAddDD
        '
        resources.ApplyResources(Me.tsbAddDD, "tsbAddDD")
        Me.tsbAddDD.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddDD.Image = My.Resources.Resources.Add32
        Me.tsbAddDD.Name = "tsbAddDD"
        '
        'tsbCheckout
        '
        resources.ApplyResources(Me.tsbCheckout, "tsbCheckout")
        Me.tsbCheckout.ForeColor = System.Drawing.Color.DimGray
        Me.tsbCheckout.Image = My.Resources.Resources.CheckOut32
        Me.tsbCheckout.Name = "tsbCheckout"
        '
        'tsbDel
        '
        resources.ApplyResources(Me.tsbDel, "tsbDel")
        Me.tsbDel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDel.Image = My.Resources.Resources.Delete32
        Me.tsbDel.Name = "tsbDel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tsbPrintDDItem
        '
        resources.ApplyResources(Me.tsbPrintDDItem, "tsbPrintDDItem")
        Me.tsbPrintDDItem.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrintDDItem.Image = My.Resources.Resources.Print32
        Me.tsbPrintDDItem.Name = "tsbPrintDDItem"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'tsbrefresh
        '
        resources.ApplyResources(Me.tsbrefresh, "tsbrefresh")
        Me.tsbrefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbrefresh.Image = My.Resources.Resources.Refresh32
        Me.tsbrefresh.Name = "tsbrefresh"
        '
        'dgvDDProcess
        '
        Me.dgvDDProcess.AllowUserToAddRows = False
        Me.dgvDDProcess.AllowUserToDeleteRows = False
        Me.dgvDDProcess.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDDProcess.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDDProcess.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDDProcess.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDDProcess.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDDProcess.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheckloc, Me.DataGridViewTextBoxColumn1, Me.colpatroncode, Me.colPatronname, Me.colBarcode, Me.colcallno, Me.colTitle, Me.colItemclass, Me.colDDlocation, Me.colcirsenddate, Me.colduedate, Me.colddidsend, Me.colsendddlocationid, Me.colsendpatronid, Me.colcirsenddateval})
        resources.ApplyResources(Me.dgvDDProcess, "dgvDDProcess")
        Me.dgvDDProcess.MultiSelect = False
        Me.dgvDDProcess.Name = "dgvDDProcess"
        Me.dgvDDProcess.RowHeadersVisible = False
        Me.dgvDDProcess.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colCheckloc
        '
        Me.colCheckloc.Frozen = True
        resources.ApplyResources(Me.colCheckloc, "colCheckloc")
        Me.colCheckloc.Name = "colCheckloc"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'colpatroncode
        '
        resources.ApplyResources(Me.colpatroncode, "colpatroncode")
        Me.colpatroncode.Name = "colpatroncode"
        Me.colpatroncode.ReadOnly = True
        '
        'colPatronname
        '
        resources.ApplyResources(Me.colPatronname, "colPatronname")
        Me.colPatronname.Name = "colPatronname"
        Me.colPatronname.ReadOnly = True
        '
        'colBarcode
        '
        resources.ApplyResources(Me.colBarcode, "colBarcode")
        Me.colBarcode.Name = "colBarcode"
        Me.colBarcode.ReadOnly = True
        '
        'colcallno
        '
        resources.ApplyResources(Me.colcallno, "colcallno")
        Me.colcallno.Name = "colcallno"
        '
        'colTitle
        '
        Me.colTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colTitle, "colTitle")
        Me.colTitle.Name = "colTitle"
        Me.colTitle.ReadOnly = True
        '
        'colItemclass
        '
        resources.ApplyResources(Me.colItemclass, "colItemclass")
        Me.colItemclass.Name = "colItemclass"
        Me.colItemclass.ReadOnly = True
        '
        'colDDlocation
        '
        resources.ApplyResources(Me.colDDlocation, "colDDlocation")
        Me.colDDlocation.Name = "colDDlocation"
        Me.colDDlocation.ReadOnly = True
        '
        'colcirsenddate
        '
        resources.ApplyResources(Me.colcirsenddate, "colcirsenddate")
        Me.colcirsenddate.Name = "colcirsenddate"
        Me.colcirsenddate.ReadOnly = True
        '
        'colduedate
        '
        resources.ApplyResources(Me.colduedate, "colduedate")
        Me.colduedate.Name = "colduedate"
        Me.colduedate.ReadOnly = True
        '
        'colddidsend
        '
        resources.ApplyResources(Me.colddidsend, "colddidsend")
        Me.colddidsend.Name = "colddidsend"
        '
        'colsendddlocationid
        '
        resources.ApplyResources(Me.colsendddlocationid, "colsendddlocationid")
        Me.colsendddlocationid.Name = "colsendddlocationid"
        '
        'colsendpatronid
        '
        resources.ApplyResources(Me.colsendpatronid, "colsendpatronid")
        Me.colsendpatronid.Name = "colsendpatronid"
        '
        'colcirsenddateval
        '
        resources.ApplyResources(Me.colcirsenddateval, "colcirsenddateval")
        Me.colcirsenddateval.Name = "colcirsenddateval"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrint})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tsbPrint
        '
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.Image = My.Resources.Resources.DD32
        Me.tsbPrint.Name = "tsbPrint"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tpDDList)
        Me.TabControl1.Controls.Add(Me.tpRound)
        Me.TabControl1.Controls.Add(Me.tpDelivery)
        Me.TabControl1.Controls.Add(Me.tpHistory)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tpDDList
        '
        Me.tpDDList.BackColor = System.Drawing.Color.Transparent
        Me.tpDDList.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.tpDDList, "tpDDList")
        Me.tpDDList.Name = "tpDDList"
        '
        'tpRound
        '
        Me.tpRound.Controls.Add(Me.dgvRound)
        Me.tpRound.Controls.Add(Me.ToolStrip5)
        Me.tpRound.Controls.Add(Me.gbroundSearch)
        Me.tpRound.Controls.Add(Me.ToolStrip3)
        resources.ApplyResources(Me.tpRound, "tpRound")
        Me.tpRound.Name = "tpRound"
        Me.tpRound.UseVisualStyleBackColor = True
        '
        'dgvRound
        '
        Me.dgvRound.AllowUserToAddRows = False
        Me.dgvRound.AllowUserToDeleteRows = False
        Me.dgvRound.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRound.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvRound.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRound.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvRound.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRound.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colrcheck, Me.colrno, Me.colrexamreqgrpidshow, Me.colrddlocationname, Me.colsenddatetime, Me.colrusercode, Me.colrpatronname, Me.colrbarcode, Me.colrcallno, Me.colrtitle, Me.colrddexamstatus, Me.colrddreqid, Me.colrddreqgrpid, Me.Column8})
        resources.ApplyResources(Me.dgvRound, "dgvRound")
        Me.dgvRound.MultiSelect = False
        Me.dgvRound.Name = "dgvRound"
        Me.dgvRound.RowHeadersVisible = False
        Me.dgvRound.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colrcheck
        '
        resources.ApplyResources(Me.colrcheck, "colrcheck")
        Me.colrcheck.Name = "colrcheck"
        '
        'colrno
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colrno.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.colrno, "colrno")
        Me.colrno.Name = "colrno"
        Me.colrno.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colrexamreqgrpidshow
        '
        resources.ApplyResources(Me.colrexamreqgrpidshow, "colrexamreqgrpidshow")
        Me.colrexamreqgrpidshow.Name = "colrexamreqgrpidshow"
        '
        'colrddlocationname
        '
        resources.ApplyResources(Me.colrddlocationname, "colrddlocationname")
        Me.colrddlocationname.Name = "colrddlocationname"
        '
        'colsenddatetime
        '
        resources.ApplyResources(Me.colsenddatetime, "colsenddatetime")
        Me.colsenddatetime.Name = "colsenddatetime"
        '
        'colrusercode
        '
        resources.ApplyResources(Me.colrusercode, "colrusercode")
        Me.colrusercode.Name = "colrusercode"
        '
        'colrpatronname
        '
        resources.ApplyResources(Me.colrpatronname, "colrpatronname")
        Me.colrpatronname.Name = "colrpatronname"
        '
        'colrbarcode
        '
        resources.ApplyResources(Me.colrbarcode, "colrbarcode")
        Me.colrbarcode.Name = "colrbarcode"
        '
        'colrcallno
        '
        resources.ApplyResources(Me.colrcallno, "colrcallno")
        Me.colrcallno.Name = "colrcallno"
        '
        'colrtitle
        '
        resources.ApplyResources(Me.colrtitle, "colrtitle")
        Me.colrtitle.Name = "colrtitle"
        '
        'colrddexamstatus
        '
        resources.ApplyResources(Me.colrddexamstatus, "colrddexamstatus")
        Me.colrddexamstatus.Name = "colrddexamstatus"
        '
        'colrddreqid
        '
        resources.ApplyResources(Me.colrddreqid, "colrddreqid")
        Me.colrddreqid.Name = "colrddreqid"
        '
        'colrddreqgrpid
        '
        resources.ApplyResources(Me.colrddreqgrpid, "colrddreqgrpid")
        Me.colrddreqgrpid.Name = "colrddreqgrpid"
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column8, "Column8")
        Me.Column8.Name = "Column8"
        '
        'ToolStrip5
        '
        resources.ApplyResources(Me.ToolStrip5, "ToolStrip5")
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cborRowPerPage, Me.ToolStripLabel3, Me.btnrLastPage, Me.btnrNext, Me.lblrallpage, Me.txtrpage, Me.btnrPrv, Me.btnrFirstPage})
        Me.ToolStrip5.Name = "ToolStrip5"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'cborRowPerPage
        '
        resources.ApplyResources(Me.cborRowPerPage, "cborRowPerPage")
        Me.cborRowPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cborRowPerPage.Items.AddRange(New Object() {resources.GetString("cborRowPerPage.Items"), resources.GetString("cborRowPerPage.Items1"), resources.GetString("cborRowPerPage.Items2"), resources.GetString("cborRowPerPage.Items3")})
        Me.cborRowPerPage.Name = "cborRowPerPage"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'btnrLastPage
        '
        Me.btnrLastPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnrLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnrLastPage.Image = My.Resources.Resources.LastPage
        resources.ApplyResources(Me.btnrLastPage, "btnrLastPage")
        Me.btnrLastPage.Name = "btnrLastPage"
        '
        'btnrNext
        '
        Me.btnrNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnrNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnrNext, "btnrNext")
        Me.btnrNext.Name = "btnrNext"
        '
        'lblrallpage
        '
        Me.lblrallpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.lblrallpage, "lblrallpage")
        Me.lblrallpage.Name = "lblrallpage"
        '
        'txtrpage
        '
        Me.txtrpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtrpage.Name = "txtrpage"
        resources.ApplyResources(Me.txtrpage, "txtrpage")
        '
        'btnrPrv
        '
        Me.btnrPrv.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnrPrv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnrPrv, "btnrPrv")
        Me.btnrPrv.Name = "btnrPrv"
        '
        'btnrFirstPage
        '
        Me.btnrFirstPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnrFirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnrFirstPage.Image = My.Resources.Resources.FirstPage
        resources.ApplyResources(Me.btnrFirstPage, "btnrFirstPage")
        Me.btnrFirstPage.Name = "btnrFirstPage"
        '
        'gbroundSearch
        '
        Me.gbroundSearch.Controls.Add(Me.TableLayoutPanel7)
        resources.ApplyResources(Me.gbroundSearch, "gbroundSearch")
        Me.gbroundSearch.Name = "gbroundSearch"
        Me.gbroundSearch.TabStop = False
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.cboRlocation, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnRsearch, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label7, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label9, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.rbtSelectround, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.rbtnodate, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lblRound, 3, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'cboRlocation
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.cboRlocation, 2)
        Me.cboRlocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRlocation.FormattingEnabled = True
        resources.ApplyResources(Me.cboRlocation, "cboRlocation")
        Me.cboRlocation.Name = "cboRlocation"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'btnRsearch
        '
        resources.ApplyResources(Me.btnRsearch, "btnRsearch")
        Me.btnRsearch.Name = "btnRsearch"
        Me.btnRsearch.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'rbtSelectround
        '
        resources.ApplyResources(Me.rbtSelectround, "rbtSelectround")
        Me.rbtSelectround.Name = "rbtSelectround"
        Me.rbtSelectround.TabStop = True
        Me.rbtSelectround.UseVisualStyleBackColor = True
        '
        'rbtnodate
        '
        resources.ApplyResources(Me.rbtnodate, "rbtnodate")
        Me.rbtnodate.Checked = True
        Me.rbtnodate.Name = "rbtnodate"
        Me.rbtnodate.TabStop = True
        Me.rbtnodate.UseVisualStyleBackColor = True
        '
        'lblRound
        '
        resources.ApplyResources(Me.lblRound, "lblRound")
        Me.lblRound.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblRound.Name = "lblRound"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRoundSearch, Me.ToolStripSeparator3, Me.tsbrPrint, Me.ToolStripSeparator7, Me.tsbRoundrefresh})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tsbRoundSearch
        '
        resources.ApplyResources(Me.tsbRoundSearch, "tsbRoundSearch")
        Me.tsbRoundSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRoundSearch.Image = My.Resources.Resources.Search32
        Me.tsbRoundSearch.Name = "tsbRoundSearch"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tsbrPrint
        '
        resources.ApplyResources(Me.tsbrPrint, "tsbrPrint")
        Me.tsbrPrint.ForeColor = System.Drawing.Color.DimGray
        Me.tsbrPrint.Image = My.Resources.Resources.Print32
        Me.tsbrPrint.Name = "tsbrPrint"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'tsbRoundrefresh
        '
        resources.ApplyResources(Me.tsbRoundrefresh, "tsbRoundrefresh")
        Me.tsbRoundrefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRoundrefresh.Image = My.Resources.Resources.Refresh32
        Me.tsbRoundrefresh.Name = "tsbRoundrefresh"
        '
        'tpDelivery
        '
        Me.tpDelivery.Controls.Add(Me.dgvGroupExamine)
        Me.tpDelivery.Controls.Add(Me.ToolStrip6)
        Me.tpDelivery.Controls.Add(Me.pnlesearch)
        Me.tpDelivery.Controls.Add(Me.ToolStrip4)
        resources.ApplyResources(Me.tpDelivery, "tpDelivery")
        Me.tpDelivery.Name = "tpDelivery"
        Me.tpDelivery.UseVisualStyleBackColor = True
        '
        'dgvGroupExamine
        '
        Me.dgvGroupExamine.AllowUserToAddRows = False
        Me.dgvGroupExamine.AllowUserToDeleteRows = False
        Me.dgvGroupExamine.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvGroupExamine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvGroupExamine.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGroupExamine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvGroupExamine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroupExamine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colexamCheck, Me.DataGridViewTextBoxColumn17, Me.colexamreqgrpidshow, Me.colexamddlocationame, Me.colexamusercode, Me.colexampatronname, Me.colExamBarcode, Me.colecallno, Me.colexamtitle, Me.colexamddexamstatus, Me.colexamdatetime, Me.colexamOfficer, Me.colexamnote, Me.colEdit, Me.colprint, Me.Column3, Me.colexamreqgrpid})
        resources.ApplyResources(Me.dgvGroupExamine, "dgvGroupExamine")
        Me.dgvGroupExamine.MultiSelect = False
        Me.dgvGroupExamine.Name = "dgvGroupExamine"
        Me.dgvGroupExamine.ReadOnly = True
        Me.dgvGroupExamine.RowHeadersVisible = False
        Me.dgvGroupExamine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colexamCheck
        '
        resources.ApplyResources(Me.colexamCheck, "colexamCheck")
        Me.colexamCheck.Name = "colexamCheck"
        Me.colexamCheck.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'colexamreqgrpidshow
        '
        resources.ApplyResources(Me.colexamreqgrpidshow, "colexamreqgrpidshow")
        Me.colexamreqgrpidshow.Name = "colexamreqgrpidshow"
        Me.colexamreqgrpidshow.ReadOnly = True
        '
        'colexamddlocationame
        '
        resources.ApplyResources(Me.colexamddlocationame, "colexamddlocationame")
        Me.colexamddlocationame.Name = "colexamddlocationame"
        Me.colexamddlocationame.ReadOnly = True
        '
        'colexamusercode
        '
        resources.ApplyResources(Me.colexamusercode, "colexamusercode")
        Me.colexamusercode.Name = "colexamusercode"
        Me.colexamusercode.ReadOnly = True
        '
        'colexampatronname
        '
        resources.ApplyResources(Me.colexampatronname, "colexampatronname")
        Me.colexampatronname.Name = "colexampatronname"
        Me.colexampatronname.ReadOnly = True
        '
        'colExamBarcode
        '
        resources.ApplyResources(Me.colExamBarcode, "colExamBarcode")
        Me.colExamBarcode.Name = "colExamBarcode"
        Me.colExamBarcode.ReadOnly = True
        '
        'colecallno
        '
        resources.ApplyResources(Me.colecallno, "colecallno")
        Me.colecallno.Name = "colecallno"
        Me.colecallno.ReadOnly = True
        '
        'colexamtitle
        '
        resources.ApplyResources(Me.colexamtitle, "colexamtitle")
        Me.colexamtitle.Name = "colexamtitle"
        Me.colexamtitle.ReadOnly = True
        '
        'colexamddexamstatus
        '
        resources.ApplyResources(Me.colexamddexamstatus, "colexamddexamstatus")
        Me.colexamddexamstatus.Name = "colexamddexamstatus"
        Me.colexamddexamstatus.ReadOnly = True
        '
        'colexamdatetime
        '
        resources.ApplyResources(Me.colexamdatetime, "colexamdatetime")
        Me.colexamdatetime.Name = "colexamdatetime"
        Me.colexamdatetime.ReadOnly = True
        '
        'colexamOfficer
        '
        resources.ApplyResources(Me.colexamOfficer, "colexamOfficer")
        Me.colexamOfficer.Name = "colexamOfficer"
        Me.colexamOfficer.ReadOnly = True
        '
        'colexamnote
        '
        resources.ApplyResources(Me.colexamnote, "colexamnote")
        Me.colexamnote.Name = "colexamnote"
        Me.colexamnote.ReadOnly = True
        '
        'colEdit
        '
        resources.ApplyResources(Me.colEdit, "colEdit")
        Me.colEdit.Image = My.Resources.Resources.GridEdit16
        Me.colEdit.Name = "colEdit"
        Me.colEdit.ReadOnly = True
        '
        'colprint
        '
        resources.ApplyResources(Me.colprint, "colprint")
        Me.colprint.Image = My.Resources.Resources.GridPrint16
        Me.colprint.Name = "colprint"
        Me.colprint.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'colexamreqgrpid
        '
        resources.ApplyResources(Me.colexamreqgrpid, "colexamreqgrpid")
        Me.colexamreqgrpid.Name = "colexamreqgrpid"
        Me.colexamreqgrpid.ReadOnly = True
        '
        'ToolStrip6
        '
        resources.ApplyResources(Me.ToolStrip6, "ToolStrip6")
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.cboeRowPerPage, Me.ToolStripLabel5, Me.btneLastPage, Me.btneNext, Me.lbleallpage, Me.txtePage, Me.btnePrv, Me.btneFirstPage})
        Me.ToolStrip6.Name = "ToolStrip6"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        '
        'cboeRowPerPage
        '
        resources.ApplyResources(Me.cboeRowPerPage, "cboeRowPerPage")
        Me.cboeRowPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboeRowPerPage.Items.AddRange(New Object() {resources.GetString("cboeRowPerPage.Items"), resources.GetString("cboeRowPerPage.Items1"), resources.GetString("cboeRowPerPage.Items2"), resources.GetString("cboeRowPerPage.Items3")})
        Me.cboeRowPerPage.Name = "cboeRowPerPage"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        '
        'btneLastPage
        '
        Me.btneLastPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btneLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btneLastPage.Image = My.Resources.Resources.LastPage
        resources.ApplyResources(Me.btneLastPage, "btneLastPage")
        Me.btneLastPage.Name = "btneLastPage"
        '
        'btneNext
        '
        Me.btneNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btneNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btneNext, "btneNext")
        Me.btneNext.Name = "btneNext"
        '
        'lbleallpage
        '
        Me.lbleallpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.lbleallpage, "lbleallpage")
        Me.lbleallpage.Name = "lbleallpage"
        '
        'txtePage
        '
        Me.txtePage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtePage.Name = "txtePage"
        resources.ApplyResources(Me.txtePage, "txtePage")
        '
        'btnePrv
        '
        Me.btnePrv.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnePrv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnePrv, "btnePrv")
        Me.btnePrv.Name = "btnePrv"
        '
        'btneFirstPage
        '
        Me.btneFirstPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btneFirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btneFirstPage.Image = My.Resources.Resources.FirstPage
        resources.ApplyResources(Me.btneFirstPage, "btneFirstPage")
        Me.btneFirstPage.Name = "btneFirstPage"
        '
        'pnlesearch
        '
        Me.pnlesearch.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.pnlesearch, "pnlesearch")
        Me.pnlesearch.Name = "pnlesearch"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.cboExamDDlocation, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtExamSearch, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnExamSearch, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cboExamSearchType, 0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'cboExamDDlocation
        '
        Me.cboExamDDlocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExamDDlocation.FormattingEnabled = True
        resources.ApplyResources(Me.cboExamDDlocation, "cboExamDDlocation")
        Me.cboExamDDlocation.Name = "cboExamDDlocation"
        '
        'txtExamSearch
        '
        resources.ApplyResources(Me.txtExamSearch, "txtExamSearch")
        Me.txtExamSearch.Name = "txtExamSearch"
        '
        'btnExamSearch
        '
        resources.ApplyResources(Me.btnExamSearch, "btnExamSearch")
        Me.btnExamSearch.Name = "btnExamSearch"
        Me.btnExamSearch.UseVisualStyleBackColor = True
        '
        'cboExamSearchType
        '
        Me.cboExamSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExamSearchType.FormattingEnabled = True
        resources.ApplyResources(Me.cboExamSearchType, "cboExamSearchType")
        Me.cboExamSearchType.Name = "cboExamSearchType"
        '
        'ToolStrip4
        '
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExamSearch, Me.ToolStripSeparator5, Me.tsbExamAdd, Me.ToolStripSeparator8, Me.tsbRrefresh, Me.ToolStripSeparator6, Me.tscSendresult, Me.ToolStripLabel1})
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'tsbExamSearch
        '
        resources.ApplyResources(Me.tsbExamSearch, "tsbExamSearch")
        Me.tsbExamSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbExamSearch.Image = My.Resources.Resources.Search32
        Me.tsbExamSearch.Name = "tsbExamSearch"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'tsbExamAdd
        '
        resources.ApplyResources(Me.tsbExamAdd, "tsbExamAdd")
        Me.tsbExamAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbExamAdd.Image = My.Resources.Resources.Add32
        Me.tsbExamAdd.Name = "tsbExamAdd"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'tsbRrefresh
        '
        resources.ApplyResources(Me.tsbRrefresh, "tsbRrefresh")
        Me.tsbRrefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRrefresh.Image = My.Resources.Resources.Refresh32
        Me.tsbRrefresh.Name = "tsbRrefresh"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'tscSendresult
        '
        Me.tscSendresult.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tscSendresult.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscSendresult, "tscSendresult")
        Me.tscSendresult.Name = "tscSendresult"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'tpHistory
        '
        Me.tpHistory.Controls.Add(Me.dgvHistory)
        Me.tpHistory.Controls.Add(Me.ToolStrip7)
        resources.ApplyResources(Me.tpHistory, "tpHistory")
        Me.tpHistory.Name = "tpHistory"
        Me.tpHistory.UseVisualStyleBackColor = True
        '
        'dgvHistory
        '
        Me.dgvHistory.AllowUserToAddRows = False
        Me.dgvHistory.AllowUserToDeleteRows = False
        Me.dgvHistory.AllowUserToResizeColumns = False
        Me.dgvHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvHistory.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Column4, Me.Column9, Me.Column5, Me.columm5, Me.DataGridViewTextBoxColumn11, Me.Column1, Me.Column6, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.Column2, Me.Column7})
        resources.ApplyResources(Me.dgvHistory, "dgvHistory")
        Me.dgvHistory.MultiSelect = False
        Me.dgvHistory.Name = "dgvHistory"
        Me.dgvHistory.ReadOnly = True
        Me.dgvHistory.RowHeadersVisible = False
        Me.dgvHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'Column4
        '
        resources.ApplyResources(Me.Column4, "Column4")
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column9
        '
        resources.ApplyResources(Me.Column9, "Column9")
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column5
        '
        resources.ApplyResources(Me.Column5, "Column5")
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'columm5
        '
        resources.ApplyResources(Me.columm5, "columm5")
        Me.columm5.Name = "columm5"
        Me.columm5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column6, "Column6")
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'Column2
        '
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column7
        '
        resources.ApplyResources(Me.Column7, "Column7")
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'ToolStrip7
        '
        resources.ApplyResources(Me.ToolStrip7, "ToolStrip7")
        Me.ToolStrip7.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6, Me.cboRowPerPage, Me.ToolStripLabel7, Me.btnLastPage, Me.btnNext, Me.lblallpage, Me.txtPage, Me.btnPrv, Me.btnFirstPage})
        Me.ToolStrip7.Name = "ToolStrip7"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        '
        'cboRowPerPage
        '
        resources.ApplyResources(Me.cboRowPerPage, "cboRowPerPage")
        Me.cboRowPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRowPerPage.Items.AddRange(New Object() {resources.GetString("cboRowPerPage.Items"), resources.GetString("cboRowPerPage.Items1"), resources.GetString("cboRowPerPage.Items2"), resources.GetString("cboRowPerPage.Items3")})
        Me.cboRowPerPage.Name = "cboRowPerPage"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        resources.ApplyResources(Me.ToolStripLabel7, "ToolStripLabel7")
        '
        'btnLastPage
        '
        Me.btnLastPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLastPage.Image = My.Resources.Resources.LastPage
        resources.ApplyResources(Me.btnLastPage, "btnLastPage")
        Me.btnLastPage.Name = "btnLastPage"
        '
        'btnNext
        '
        Me.btnNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        '
        'lblallpage
        '
        Me.lblallpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.lblallpage, "lblallpage")
        Me.lblallpage.Name = "lblallpage"
        '
        'txtPage
        '
        Me.txtPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.txtPage, "txtPage")
        Me.txtPage.Name = "txtPage"
        '
        'btnPrv
        '
        Me.btnPrv.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPrv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnPrv, "btnPrv")
        Me.btnPrv.Name = "btnPrv"
        '
        'btnFirstPage
        '
        Me.btnFirstPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirstPage.Image = My.Resources.Resources.FirstPage
        resources.ApplyResources(Me.btnFirstPage, "btnFirstPage")
        Me.btnFirstPage.Name = "btnFirstPage"
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.CheckOut16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        '
        'DataGridViewImageColumn2
        '
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        '
        'DataGridViewImageColumn3
        '
        resources.ApplyResources(Me.DataGridViewImageColumn3, "DataGridViewImageColumn3")
        Me.DataGridViewImageColumn3.Image = My.Resources.Resources.GridEdit16
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        '
        'DataGridViewImageColumn4
        '
        resources.ApplyResources(Me.DataGridViewImageColumn4, "DataGridViewImageColumn4")
        Me.DataGridViewImageColumn4.Image = My.Resources.Resources.GridPrint16
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        '
        'imglist16
        '
        Me.imglist16.ImageStream = CType(resources.GetObject("imglist16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglist16.TransparentColor = System.Drawing.Color.Transparent
        Me.imglist16.Images.SetKeyName(0, "Check-Out16x16.png")
        Me.imglist16.Images.SetKeyName(1, "Complete16x16.png")
        Me.imglist16.Images.SetKeyName(2, "Error16x16.png")
        Me.imglist16.Images.SetKeyName(3, "Fine-Payment16x16.png")
        Me.imglist16.Images.SetKeyName(4, "History16x16.png")
        Me.imglist16.Images.SetKeyName(5, "Hold16x16.png")
        Me.imglist16.Images.SetKeyName(6, "Lost-Item16x16.png")
        Me.imglist16.Images.SetKeyName(7, "Arrow3.png")
        Me.imglist16.Images.SetKeyName(8, "Arrow1.png")
        Me.imglist16.Images.SetKeyName(9, "Arrow4.png")
        Me.imglist16.Images.SetKeyName(10, "Arrow6.png")
        '
        'colddid
        '
        resources.ApplyResources(Me.colddid, "colddid")
        Me.colddid.Name = "colddid"
        Me.colddid.ReadOnly = True
        '
        'colitemidreq
        '
        resources.ApplyResources(Me.colitemidreq, "colitemidreq")
        Me.colitemidreq.Name = "colitemidreq"
        Me.colitemidreq.ReadOnly = True
        '
        'colpatronidreq
        '
        resources.ApplyResources(Me.colpatronidreq, "colpatronidreq")
        Me.colpatronidreq.Name = "colpatronidreq"
        Me.colpatronidreq.ReadOnly = True
        '
        'colddlocationid
        '
        resources.ApplyResources(Me.colddlocationid, "colddlocationid")
        Me.colddlocationid.Name = "colddlocationid"
        Me.colddlocationid.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'colDelete
        '
        resources.ApplyResources(Me.colDelete, "colDelete")
        Me.colDelete.Image = My.Resources.Resources.GridDelete16
        Me.colDelete.Name = "colDelete"
        Me.colDelete.ReadOnly = True
        '
        'colCheckout
        '
        resources.ApplyResources(Me.colCheckout, "colCheckout")
        Me.colCheckout.Image = My.Resources.Resources.CheckOut16
        Me.colCheckout.Name = "colCheckout"
        Me.colCheckout.ReadOnly = True
        '
        'colPriority
        '
        resources.ApplyResources(Me.colPriority, "colPriority")
        Me.colPriority.Name = "colPriority"
        Me.colPriority.ReadOnly = True
        '
        'Colddsenddate
        '
        resources.ApplyResources(Me.Colddsenddate, "Colddsenddate")
        Me.Colddsenddate.Name = "Colddsenddate"
        Me.Colddsenddate.ReadOnly = True
        '
        'collocationnamereq
        '
        resources.ApplyResources(Me.collocationnamereq, "collocationnamereq")
        Me.collocationnamereq.Name = "collocationnamereq"
        Me.collocationnamereq.ReadOnly = True
        '
        'colReqdate
        '
        resources.ApplyResources(Me.colReqdate, "colReqdate")
        Me.colReqdate.Name = "colReqdate"
        Me.colReqdate.ReadOnly = True
        '
        'colitemclassreq
        '
        resources.ApplyResources(Me.colitemclassreq, "colitemclassreq")
        Me.colitemclassreq.Name = "colitemclassreq"
        Me.colitemclassreq.ReadOnly = True
        '
        'coltitlereq
        '
        Me.coltitlereq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.coltitlereq, "coltitlereq")
        Me.coltitlereq.Name = "coltitlereq"
        Me.coltitlereq.ReadOnly = True
        '
        'colCallnoreq
        '
        resources.ApplyResources(Me.colCallnoreq, "colCallnoreq")
        Me.colCallnoreq.Name = "colCallnoreq"
        Me.colCallnoreq.ReadOnly = True
        '
        'colbarcodereq
        '
        resources.ApplyResources(Me.colbarcodereq, "colbarcodereq")
        Me.colbarcodereq.Name = "colbarcodereq"
        Me.colbarcodereq.ReadOnly = True
        '
        'colPatronnameReq
        '
        resources.ApplyResources(Me.colPatronnameReq, "colPatronnameReq")
        Me.colPatronnameReq.Name = "colPatronnameReq"
        Me.colPatronnameReq.ReadOnly = True
        '
        'colUsercode
        '
        resources.ApplyResources(Me.colUsercode, "colUsercode")
        Me.colUsercode.Name = "colUsercode"
        Me.colUsercode.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'colcheckreq
        '
        resources.ApplyResources(Me.colcheckreq, "colcheckreq")
        Me.colcheckreq.Name = "colcheckreq"
        Me.colcheckreq.ReadOnly = True
        '
        'dgvDDList
        '
        Me.dgvDDList.AllowUserToAddRows = False
        Me.dgvDDList.AllowUserToDeleteRows = False
        Me.dgvDDList.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDDList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvDDList.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDDList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvDDList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDDList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colcheckreq, Me.DataGridViewTextBoxColumn2, Me.colUsercode, Me.colPatronnameReq, Me.colbarcodereq, Me.colCallnoreq, Me.coltitlereq, Me.colitemclassreq, Me.colReqdate, Me.collocationnamereq, Me.Colddsenddate, Me.colPriority, Me.colCheckout, Me.colDelete, Me.DataGridViewTextBoxColumn9, Me.colddlocationid, Me.colpatronidreq, Me.colitemidreq, Me.colddid})
        resources.ApplyResources(Me.dgvDDList, "dgvDDList")
        Me.dgvDDList.MultiSelect = False
        Me.dgvDDList.Name = "dgvDDList"
        Me.dgvDDList.ReadOnly = True
        Me.dgvDDList.RowHeadersVisible = False
        Me.dgvDDList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'FrmCirDDList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmCirDDList"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlSearch.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvDDProcess, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpDDList.ResumeLayout(False)
        Me.tpRound.ResumeLayout(False)
        Me.tpRound.PerformLayout()
        CType(Me.dgvRound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.gbroundSearch.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.tpDelivery.ResumeLayout(False)
        Me.tpDelivery.PerformLayout()
        CType(Me.dgvGroupExamine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.pnlesearch.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.tpHistory.ResumeLayout(False)
        Me.tpHistory.PerformLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        CType(Me.dgvDDList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
