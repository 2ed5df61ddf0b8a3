Partial Class FrmCirPatronPay
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirPatronPay))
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.chkCHOSelectAll = New System.Windows.Forms.CheckBox()
        Me.dgvFine = New System.Windows.Forms.DataGridView()
        Me.colrfineCheckbox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colrfineOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineReturnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineItemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineReturnDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineItemFine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineCirID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineFinID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtrefdoc = New BelsaVik.WaterMarkTextBox()
        Me.cboPaymenttype = New System.Windows.Forms.ComboBox()
        Me.btnNormalPay = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnExcept = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbtItemPay = New System.Windows.Forms.RadioButton()
        Me.rbtAmountPay = New System.Windows.Forms.RadioButton()
        Me.btnReduce = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtrfine = New BelsaVik.WaterMarkTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtamountPay = New BelsaVik.WaterMarkTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgvlostrFine = New System.Windows.Forms.DataGridView()
        Me.collchk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collreturntype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collcallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collcheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collcirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collfinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.gbxSearchPatron = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblres = New System.Windows.Forms.Label()
        Me.btnPatronOk = New System.Windows.Forms.Button()
        Me.txtPatroncode = New System.Windows.Forms.TextBox()
        Me.gbxPatron = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tpFine = New System.Windows.Forms.TabPage()
        Me.tpPayHistory = New System.Windows.Forms.TabPage()
        Me.dgvPayHistory = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cboRowPerPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.btnLastPage = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.lblallpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtPage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrv = New System.Windows.Forms.ToolStripButton()
        Me.btnFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.imglist16 = New System.Windows.Forms.ImageList(Me.components)
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmuMenupay = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdreducefine = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdexceptfine = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColPayHisCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColPayHisNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisReturnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisItemClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisPayduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisReturndate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisItemFine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisCirtransactype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisCirtransacPaymenttype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisrealpay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltransacdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisRefdoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisPrint = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colhisdel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colPayHisNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisCirID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisFinID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHisInvID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colreturntype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcirtransactypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvFine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvlostrFine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbxSearchPatron.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tpFine.SuspendLayout()
        Me.tpPayHistory.SuspendLayout()
        CType(Me.dgvPayHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.cmuMenupay.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel4)
        Me.pnlBackground.Controls.Add(Me.Panel3)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkCHOSelectAll)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvFine)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel6)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvlostrFine)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        '
        'chkCHOSelectAll
        '
        resources.ApplyResources(Me.chkCHOSelectAll, "chkCHOSelectAll")
        Me.chkCHOSelectAll.Name = "chkCHOSelectAll"
        Me.chkCHOSelectAll.UseVisualStyleBackColor = True
        '
        'dgvFine
        '
        Me.dgvFine.AllowUserToAddRows = False
        Me.dgvFine.AllowUserToDeleteRows = False
        Me.dgvFine.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvFine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFine.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colrfineCheckbox, Me.colrfineOrder, Me.colrfineReturnType, Me.colrfineItemid, Me.colrfineBarcode, Me.colrfineCallno, Me.colrfineTitle, Me.colrfineItemclass, Me.colrfineduedate, Me.colrfineReturnDate, Me.colrfineItemFine, Me.colrfineNote, Me.colrfineCirID, Me.colrfineFinID})
        resources.ApplyResources(Me.dgvFine, "dgvFine")
        Me.dgvFine.Name = "dgvFine"
        Me.dgvFine.RowHeadersVisible = False
        Me.dgvFine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colrfineCheckbox
        '
        Me.colrfineCheckbox.FalseValue = "False"
        resources.ApplyResources(Me.colrfineCheckbox, "colrfineCheckbox")
        Me.colrfineCheckbox.Name = "colrfineCheckbox"
        Me.colrfineCheckbox.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colrfineCheckbox.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colrfineCheckbox.TrueValue = "True"
        '
        'colrfineOrder
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colrfineOrder.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.colrfineOrder, "colrfineOrder")
        Me.colrfineOrder.Name = "colrfineOrder"
        '
        'colrfineReturnType
        '
        resources.ApplyResources(Me.colrfineReturnType, "colrfineReturnType")
        Me.colrfineReturnType.Name = "colrfineReturnType"
        Me.colrfineReturnType.ReadOnly = True
        '
        'colrfineItemid
        '
        resources.ApplyResources(Me.colrfineItemid, "colrfineItemid")
        Me.colrfineItemid.Name = "colrfineItemid"
        Me.colrfineItemid.ReadOnly = True
        '
        'colrfineBarcode
        '
        resources.ApplyResources(Me.colrfineBarcode, "colrfineBarcode")
        Me.colrfineBarcode.Name = "colrfineBarcode"
        Me.colrfineBarcode.ReadOnly = True
        '
        'colrfineCallno
        '
        resources.ApplyResources(Me.colrfineCallno, "colrfineCallno")
        Me.colrfineCallno.Name = "colrfineCallno"
        Me.colrfineCallno.ReadOnly = True
        '
        'colrfineTitle
        '
        resources.ApplyResources(Me.colrfineTitle, "colrfineTitle")
        Me.colrfineTitle.Name = "colrfineTitle"
        Me.colrfineTitle.ReadOnly = True
        '
        'colrfineItemclass
        '
        Me.colrfineItemclass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colrfineItemclass, "colrfineItemclass")
        Me.colrfineItemclass.Name = "colrfineItemclass"
        Me.colrfineItemclass.ReadOnly = True
        '
        'colrfineduedate
        '
        resources.ApplyResources(Me.colrfineduedate, "colrfineduedate")
        Me.colrfineduedate.Name = "colrfineduedate"
        Me.colrfineduedate.ReadOnly = True
        '
        'colrfineReturnDate
        '
        resources.ApplyResources(Me.colrfineReturnDate, "colrfineReturnDate")
        Me.colrfineReturnDate.Name = "colrfineReturnDate"
        Me.colrfineReturnDate.ReadOnly = True
        '
        'colrfineItemFine
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colrfineItemFine.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.colrfineItemFine, "colrfineItemFine")
        Me.colrfineItemFine.Name = "colrfineItemFine"
        Me.colrfineItemFine.ReadOnly = True
        '
        'colrfineNote
        '
        resources.ApplyResources(Me.colrfineNote, "colrfineNote")
        Me.colrfineNote.Name = "colrfineNote"
        '
        'colrfineCirID
        '
        resources.ApplyResources(Me.colrfineCirID, "colrfineCirID")
        Me.colrfineCirID.Name = "colrfineCirID"
        '
        'colrfineFinID
        '
        resources.ApplyResources(Me.colrfineFinID, "colrfineFinID")
        Me.colrfineFinID.Name = "colrfineFinID"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.txtrefdoc)
        Me.Panel6.Controls.Add(Me.cboPaymenttype)
        Me.Panel6.Controls.Add(Me.btnNormalPay)
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Controls.Add(Me.btnExcept)
        Me.Panel6.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel6.Controls.Add(Me.btnReduce)
        Me.Panel6.Controls.Add(Me.TextBox1)
        Me.Panel6.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'txtrefdoc
        '
        resources.ApplyResources(Me.txtrefdoc, "txtrefdoc")
        Me.txtrefdoc.Name = "txtrefdoc"
        Me.ToolTip1.SetToolTip(Me.txtrefdoc, resources.GetString("txtrefdoc.ToolTip"))
        Me.txtrefdoc.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtrefdoc.WaterMarkText = "payment reference"
        '
        'cboPaymenttype
        '
        resources.ApplyResources(Me.cboPaymenttype, "cboPaymenttype")
        Me.cboPaymenttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymenttype.FormattingEnabled = True
        Me.cboPaymenttype.Name = "cboPaymenttype"
        '
        'btnNormalPay
        '
        resources.ApplyResources(Me.btnNormalPay, "btnNormalPay")
        Me.btnNormalPay.Name = "btnNormalPay"
        Me.btnNormalPay.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnExcept
        '
        resources.ApplyResources(Me.btnExcept, "btnExcept")
        Me.btnExcept.Name = "btnExcept"
        Me.btnExcept.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.rbtItemPay)
        Me.FlowLayoutPanel1.Controls.Add(Me.rbtAmountPay)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'rbtItemPay
        '
        resources.ApplyResources(Me.rbtItemPay, "rbtItemPay")
        Me.rbtItemPay.Checked = True
        Me.rbtItemPay.Name = "rbtItemPay"
        Me.rbtItemPay.TabStop = True
        Me.rbtItemPay.UseVisualStyleBackColor = True
        '
        'rbtAmountPay
        '
        resources.ApplyResources(Me.rbtAmountPay, "rbtAmountPay")
        Me.rbtAmountPay.Name = "rbtAmountPay"
        Me.rbtAmountPay.UseVisualStyleBackColor = True
        '
        'btnReduce
        '
        resources.ApplyResources(Me.btnReduce, "btnReduce")
        Me.btnReduce.Name = "btnReduce"
        Me.btnReduce.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrfine, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtamountPay, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtrfine
        '
        resources.ApplyResources(Me.txtrfine, "txtrfine")
        Me.txtrfine.Name = "txtrfine"
        Me.txtrfine.ReadOnly = True
        Me.txtrfine.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtrfine.WaterMarkText = "0.00"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtamountPay
        '
        resources.ApplyResources(Me.txtamountPay, "txtamountPay")
        Me.txtamountPay.Name = "txtamountPay"
        Me.txtamountPay.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtamountPay.WaterMarkText = "0.00"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'dgvlostrFine
        '
        Me.dgvlostrFine.AllowUserToAddRows = False
        Me.dgvlostrFine.AllowUserToDeleteRows = False
        Me.dgvlostrFine.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvlostrFine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvlostrFine.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvlostrFine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvlostrFine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvlostrFine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.collchk, Me.DataGridViewTextBoxColumn2, Me.collreturntype, Me.collitemid, Me.collbarcode, Me.collcallno, Me.colltitle, Me.collitemclass, Me.collduedate, Me.collcheckoutdate, Me.collfine, Me.DataGridViewTextBoxColumn50, Me.collcirid, Me.collfinid})
        resources.ApplyResources(Me.dgvlostrFine, "dgvlostrFine")
        Me.dgvlostrFine.MultiSelect = False
        Me.dgvlostrFine.Name = "dgvlostrFine"
        Me.dgvlostrFine.RowHeadersVisible = False
        Me.dgvlostrFine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'collchk
        '
        Me.collchk.FalseValue = "False"
        resources.ApplyResources(Me.collchk, "collchk")
        Me.collchk.Name = "collchk"
        Me.collchk.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.collchk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.collchk.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'collreturntype
        '
        resources.ApplyResources(Me.collreturntype, "collreturntype")
        Me.collreturntype.Name = "collreturntype"
        Me.collreturntype.ReadOnly = True
        '
        'collitemid
        '
        resources.ApplyResources(Me.collitemid, "collitemid")
        Me.collitemid.Name = "collitemid"
        Me.collitemid.ReadOnly = True
        '
        'collbarcode
        '
        resources.ApplyResources(Me.collbarcode, "collbarcode")
        Me.collbarcode.Name = "collbarcode"
        Me.collbarcode.ReadOnly = True
        '
        'collcallno
        '
        resources.ApplyResources(Me.collcallno, "collcallno")
        Me.collcallno.Name = "collcallno"
        Me.collcallno.ReadOnly = True
        '
        'colltitle
        '
        resources.ApplyResources(Me.colltitle, "colltitle")
        Me.colltitle.Name = "colltitle"
        Me.colltitle.ReadOnly = True
        '
        'collitemclass
        '
        Me.collitemclass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.collitemclass, "collitemclass")
        Me.collitemclass.Name = "collitemclass"
        Me.collitemclass.ReadOnly = True
        '
        'collduedate
        '
        resources.ApplyResources(Me.collduedate, "collduedate")
        Me.collduedate.Name = "collduedate"
        Me.collduedate.ReadOnly = True
        '
        'collcheckoutdate
        '
        resources.ApplyResources(Me.collcheckoutdate, "collcheckoutdate")
        Me.collcheckoutdate.Name = "collcheckoutdate"
        Me.collcheckoutdate.ReadOnly = True
        '
        'collfine
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.collfine.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.collfine, "collfine")
        Me.collfine.Name = "collfine"
        Me.collfine.ReadOnly = True
        '
        'DataGridViewTextBoxColumn50
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn50, "DataGridViewTextBoxColumn50")
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        '
        'collcirid
        '
        resources.ApplyResources(Me.collcirid, "collcirid")
        Me.collcirid.Name = "collcirid"
        '
        'collfinid
        '
        resources.ApplyResources(Me.collfinid, "collfinid")
        Me.collfinid.Name = "collfinid"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.gbxSearchPatron)
        Me.Panel3.Controls.Add(Me.gbxPatron)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'gbxSearchPatron
        '
        Me.gbxSearchPatron.Controls.Add(Me.btnRefresh)
        Me.gbxSearchPatron.Controls.Add(Me.lnkSearchPatron)
        Me.gbxSearchPatron.Controls.Add(Me.lblresult)
        Me.gbxSearchPatron.Controls.Add(Me.btnClear)
        Me.gbxSearchPatron.Controls.Add(Me.lblres)
        Me.gbxSearchPatron.Controls.Add(Me.btnPatronOk)
        Me.gbxSearchPatron.Controls.Add(Me.txtPatroncode)
        resources.ApplyResources(Me.gbxSearchPatron, "gbxSearchPatron")
        Me.gbxSearchPatron.Name = "gbxSearchPatron"
        Me.gbxSearchPatron.TabStop = False
        '
        'btnRefresh
        '
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.Name = "btnRefresh"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, resources.GetString("btnRefresh.ToolTip"))
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lnkSearchPatron
        '
        resources.ApplyResources(Me.lnkSearchPatron, "lnkSearchPatron")
        Me.lnkSearchPatron.Name = "lnkSearchPatron"
        Me.lnkSearchPatron.TabStop = True
        '
        'lblresult
        '
        Me.lblresult.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblresult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.ForeColor = System.Drawing.Color.Red
        Me.lblresult.Name = "lblresult"
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Image = Global.Circulation.My.Resources.Resources.FormClear20
        Me.btnClear.Name = "btnClear"
        Me.ToolTip1.SetToolTip(Me.btnClear, resources.GetString("btnClear.ToolTip"))
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'lblres
        '
        resources.ApplyResources(Me.lblres, "lblres")
        Me.lblres.Name = "lblres"
        '
        'btnPatronOk
        '
        resources.ApplyResources(Me.btnPatronOk, "btnPatronOk")
        Me.btnPatronOk.Image = Global.Circulation.My.Resources.Resources.FormSearch20
        Me.btnPatronOk.Name = "btnPatronOk"
        Me.ToolTip1.SetToolTip(Me.btnPatronOk, resources.GetString("btnPatronOk.ToolTip"))
        Me.btnPatronOk.UseVisualStyleBackColor = True
        '
        'txtPatroncode
        '
        Me.txtPatroncode.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtPatroncode, "txtPatroncode")
        Me.txtPatroncode.Name = "txtPatroncode"
        '
        'gbxPatron
        '
        resources.ApplyResources(Me.gbxPatron, "gbxPatron")
        Me.gbxPatron.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbxPatron.Name = "gbxPatron"
        Me.gbxPatron.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tpFine)
        Me.TabControl2.Controls.Add(Me.tpPayHistory)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'tpFine
        '
        Me.tpFine.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.tpFine, "tpFine")
        Me.tpFine.Name = "tpFine"
        Me.tpFine.UseVisualStyleBackColor = True
        '
        'tpPayHistory
        '
        Me.tpPayHistory.Controls.Add(Me.dgvPayHistory)
        Me.tpPayHistory.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.tpPayHistory, "tpPayHistory")
        Me.tpPayHistory.Name = "tpPayHistory"
        Me.tpPayHistory.UseVisualStyleBackColor = True
        '
        'dgvPayHistory
        '
        Me.dgvPayHistory.AllowUserToAddRows = False
        Me.dgvPayHistory.AllowUserToDeleteRows = False
        Me.dgvPayHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPayHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvPayHistory.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPayHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvPayHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPayHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPayHisCheck, Me.ColPayHisNo, Me.colPayHisReturnType, Me.colPayHisItemID, Me.colPayHisBarcode, Me.colPayHisCallno, Me.colPayHisTitle, Me.colPayHisItemClass, Me.colPayHisPayduedate, Me.colPayHisReturndate, Me.colPayHisItemFine, Me.colPayHisCirtransactype, Me.colPayHisCirtransacPaymenttype, Me.colPayHisrealpay, Me.coltransacdate, Me.colPayHisRefdoc, Me.colhisPrint, Me.colhisdel, Me.colPayHisNote, Me.colPayHisCirID, Me.colPayHisFinID, Me.colPayHisInvID, Me.colreturntype, Me.colcirtransactypeid})
        resources.ApplyResources(Me.dgvPayHistory, "dgvPayHistory")
        Me.dgvPayHistory.MultiSelect = False
        Me.dgvPayHistory.Name = "dgvPayHistory"
        Me.dgvPayHistory.RowHeadersVisible = False
        Me.dgvPayHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cboRowPerPage, Me.ToolStripLabel2, Me.btnLastPage, Me.btnNext, Me.lblallpage, Me.txtPage, Me.btnPrv, Me.btnFirstPage})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'cboRowPerPage
        '
        resources.ApplyResources(Me.cboRowPerPage, "cboRowPerPage")
        Me.cboRowPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRowPerPage.Items.AddRange(New Object() {resources.GetString("cboRowPerPage.Items"), resources.GetString("cboRowPerPage.Items1"), resources.GetString("cboRowPerPage.Items2"), resources.GetString("cboRowPerPage.Items3")})
        Me.cboRowPerPage.Name = "cboRowPerPage"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'btnLastPage
        '
        Me.btnLastPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLastPage.Image = Global.Circulation.My.Resources.Resources.LastPage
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
        Me.btnFirstPage.Image = Global.Circulation.My.Resources.Resources.FirstPage
        resources.ApplyResources(Me.btnFirstPage, "btnFirstPage")
        Me.btnFirstPage.Name = "btnFirstPage"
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
        '
        'miniToolStrip
        '
        resources.ApplyResources(Me.miniToolStrip, "miniToolStrip")
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.miniToolStrip.Name = "miniToolStrip"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn3
        '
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
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn19
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'DataGridViewTextBoxColumn20
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'DataGridViewTextBoxColumn21
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'DataGridViewTextBoxColumn22
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn22, "DataGridViewTextBoxColumn22")
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn25, "DataGridViewTextBoxColumn25")
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn26, "DataGridViewTextBoxColumn26")
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn27, "DataGridViewTextBoxColumn27")
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        '
        'DataGridViewTextBoxColumn28
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        '
        'DataGridViewTextBoxColumn29
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn29, "DataGridViewTextBoxColumn29")
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        '
        'DataGridViewTextBoxColumn30
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn30, "DataGridViewTextBoxColumn30")
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        '
        'DataGridViewTextBoxColumn31
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn31, "DataGridViewTextBoxColumn31")
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        '
        'DataGridViewTextBoxColumn32
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn32, "DataGridViewTextBoxColumn32")
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        '
        'DataGridViewTextBoxColumn33
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn33, "DataGridViewTextBoxColumn33")
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        '
        'DataGridViewTextBoxColumn34
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn34, "DataGridViewTextBoxColumn34")
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        '
        'DataGridViewTextBoxColumn35
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn35, "DataGridViewTextBoxColumn35")
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        '
        'DataGridViewTextBoxColumn36
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.DataGridViewTextBoxColumn36, "DataGridViewTextBoxColumn36")
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        '
        'DataGridViewTextBoxColumn37
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn37, "DataGridViewTextBoxColumn37")
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        '
        'DataGridViewTextBoxColumn38
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn38, "DataGridViewTextBoxColumn38")
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        '
        'DataGridViewTextBoxColumn39
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn39, "DataGridViewTextBoxColumn39")
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        '
        'DataGridViewTextBoxColumn40
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn40, "DataGridViewTextBoxColumn40")
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        '
        'cmuMenupay
        '
        resources.ApplyResources(Me.cmuMenupay, "cmuMenupay")
        Me.cmuMenupay.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdreducefine, Me.cmdexceptfine})
        Me.cmuMenupay.Name = "ContextMenuStrip1"
        '
        'cmdreducefine
        '
        Me.cmdreducefine.Name = "cmdreducefine"
        resources.ApplyResources(Me.cmdreducefine, "cmdreducefine")
        '
        'cmdexceptfine
        '
        Me.cmdexceptfine.Name = "cmdexceptfine"
        resources.ApplyResources(Me.cmdexceptfine, "cmdexceptfine")
        '
        'ColPayHisCheck
        '
        resources.ApplyResources(Me.ColPayHisCheck, "ColPayHisCheck")
        Me.ColPayHisCheck.Name = "ColPayHisCheck"
        Me.ColPayHisCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPayHisCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColPayHisNo
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColPayHisNo.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.ColPayHisNo, "ColPayHisNo")
        Me.ColPayHisNo.Name = "ColPayHisNo"
        Me.ColPayHisNo.ReadOnly = True
        '
        'colPayHisReturnType
        '
        resources.ApplyResources(Me.colPayHisReturnType, "colPayHisReturnType")
        Me.colPayHisReturnType.Name = "colPayHisReturnType"
        Me.colPayHisReturnType.ReadOnly = True
        '
        'colPayHisItemID
        '
        resources.ApplyResources(Me.colPayHisItemID, "colPayHisItemID")
        Me.colPayHisItemID.Name = "colPayHisItemID"
        Me.colPayHisItemID.ReadOnly = True
        '
        'colPayHisBarcode
        '
        resources.ApplyResources(Me.colPayHisBarcode, "colPayHisBarcode")
        Me.colPayHisBarcode.Name = "colPayHisBarcode"
        Me.colPayHisBarcode.ReadOnly = True
        '
        'colPayHisCallno
        '
        resources.ApplyResources(Me.colPayHisCallno, "colPayHisCallno")
        Me.colPayHisCallno.Name = "colPayHisCallno"
        Me.colPayHisCallno.ReadOnly = True
        '
        'colPayHisTitle
        '
        resources.ApplyResources(Me.colPayHisTitle, "colPayHisTitle")
        Me.colPayHisTitle.Name = "colPayHisTitle"
        Me.colPayHisTitle.ReadOnly = True
        '
        'colPayHisItemClass
        '
        resources.ApplyResources(Me.colPayHisItemClass, "colPayHisItemClass")
        Me.colPayHisItemClass.Name = "colPayHisItemClass"
        Me.colPayHisItemClass.ReadOnly = True
        '
        'colPayHisPayduedate
        '
        resources.ApplyResources(Me.colPayHisPayduedate, "colPayHisPayduedate")
        Me.colPayHisPayduedate.Name = "colPayHisPayduedate"
        Me.colPayHisPayduedate.ReadOnly = True
        '
        'colPayHisReturndate
        '
        resources.ApplyResources(Me.colPayHisReturndate, "colPayHisReturndate")
        Me.colPayHisReturndate.Name = "colPayHisReturndate"
        Me.colPayHisReturndate.ReadOnly = True
        '
        'colPayHisItemFine
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPayHisItemFine.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.colPayHisItemFine, "colPayHisItemFine")
        Me.colPayHisItemFine.Name = "colPayHisItemFine"
        Me.colPayHisItemFine.ReadOnly = True
        '
        'colPayHisCirtransactype
        '
        resources.ApplyResources(Me.colPayHisCirtransactype, "colPayHisCirtransactype")
        Me.colPayHisCirtransactype.Name = "colPayHisCirtransactype"
        Me.colPayHisCirtransactype.ReadOnly = True
        '
        'colPayHisCirtransacPaymenttype
        '
        resources.ApplyResources(Me.colPayHisCirtransacPaymenttype, "colPayHisCirtransacPaymenttype")
        Me.colPayHisCirtransacPaymenttype.Name = "colPayHisCirtransacPaymenttype"
        Me.colPayHisCirtransacPaymenttype.ReadOnly = True
        '
        'colPayHisrealpay
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colPayHisrealpay.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.colPayHisrealpay, "colPayHisrealpay")
        Me.colPayHisrealpay.Name = "colPayHisrealpay"
        Me.colPayHisrealpay.ReadOnly = True
        '
        'coltransacdate
        '
        resources.ApplyResources(Me.coltransacdate, "coltransacdate")
        Me.coltransacdate.Name = "coltransacdate"
        '
        'colPayHisRefdoc
        '
        resources.ApplyResources(Me.colPayHisRefdoc, "colPayHisRefdoc")
        Me.colPayHisRefdoc.Name = "colPayHisRefdoc"
        Me.colPayHisRefdoc.ReadOnly = True
        '
        'colhisPrint
        '
        resources.ApplyResources(Me.colhisPrint, "colhisPrint")
        Me.colhisPrint.Image = Global.Circulation.My.Resources.Resources.GridPrint16
        Me.colhisPrint.Name = "colhisPrint"
        Me.colhisPrint.ReadOnly = True
        '
        'colhisdel
        '
        resources.ApplyResources(Me.colhisdel, "colhisdel")
        Me.colhisdel.Name = "colhisdel"
        '
        'colPayHisNote
        '
        Me.colPayHisNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colPayHisNote, "colPayHisNote")
        Me.colPayHisNote.Name = "colPayHisNote"
        '
        'colPayHisCirID
        '
        resources.ApplyResources(Me.colPayHisCirID, "colPayHisCirID")
        Me.colPayHisCirID.Name = "colPayHisCirID"
        '
        'colPayHisFinID
        '
        resources.ApplyResources(Me.colPayHisFinID, "colPayHisFinID")
        Me.colPayHisFinID.Name = "colPayHisFinID"
        '
        'colPayHisInvID
        '
        resources.ApplyResources(Me.colPayHisInvID, "colPayHisInvID")
        Me.colPayHisInvID.Name = "colPayHisInvID"
        '
        'colreturntype
        '
        resources.ApplyResources(Me.colreturntype, "colreturntype")
        Me.colreturntype.Name = "colreturntype"
        '
        'colcirtransactypeid
        '
        resources.ApplyResources(Me.colcirtransactypeid, "colcirtransactypeid")
        Me.colcirtransactypeid.Name = "colcirtransactypeid"
        '
        'FrmCirPatronPay
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirPatronPay"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvFine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvlostrFine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.gbxSearchPatron.ResumeLayout(False)
        Me.gbxSearchPatron.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tpFine.ResumeLayout(False)
        Me.tpPayHistory.ResumeLayout(False)
        Me.tpPayHistory.PerformLayout()
        CType(Me.dgvPayHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.cmuMenupay.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
