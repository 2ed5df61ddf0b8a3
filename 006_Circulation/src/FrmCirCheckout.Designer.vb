<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirCheckout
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirCheckout))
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.dgvPatronpay = New System.Windows.Forms.DataGridView()
        Me.ColPatronpayCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColPatronpayno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayreturndate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayItemfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayCirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronpayFinID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkpayCheckall = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtrfine = New BelsaVik.WaterMarkTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtamountpay = New BelsaVik.WaterMarkTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtrefdoc = New System.Windows.Forms.TextBox()
        Me.cboPaymenttype = New System.Windows.Forms.ComboBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbtItemPay = New System.Windows.Forms.RadioButton()
        Me.rbtAmountPay = New System.Windows.Forms.RadioButton()
        Me.btnNormalPay = New System.Windows.Forms.Button()
        Me.dgvlostrFine = New System.Windows.Forms.DataGridView()
        Me.collchk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn82 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collreturntype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collcallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collcheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn90 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collcirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collfinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.dgvItemHold = New System.Windows.Forms.DataGridView()
        Me.ColitemholdCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Colitemholdno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemholditemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemholditemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdHolddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdHoldflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdHoldExpiredate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdQueue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.dgvBibHold = New System.Windows.Forms.DataGridView()
        Me.ColBibholdCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBibholdno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdBib = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdHolddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdHoldflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdHoldExpiredate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdQueue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.dgvDailyBorrow = New System.Windows.Forms.DataGridView()
        Me.colDailyBorrowchk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn81 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDailyBorrowItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn83 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn84 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn85 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn86 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn87 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn88 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.dgvDailyReturn = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn89 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDailyreturnItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn91 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn92 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn93 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn94 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn95 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn96 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colreturndate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colreturnnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.gbxSearchPatron = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtPatroncode = New System.Windows.Forms.TextBox()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.btnPatronOk = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tpBorrow = New System.Windows.Forms.TabPage()
        Me.dgvBorrow = New System.Windows.Forms.DataGridView()
        Me.colBorrowCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBorrowno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCallNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowItemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowrenew = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCirID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowBibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colborrowduedatecheck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colborrowduetimecheck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colborrowperiodtype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkallBorrow = New System.Windows.Forms.CheckBox()
        Me.chkCHOSelectAll = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNoteofficer = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblOfficerMark = New System.Windows.Forms.Label()
        Me.lblPatronMark = New System.Windows.Forms.Label()
        Me.btnEditnote = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbRenew = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditDuedate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbsortBorrow = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbSortCheckoutdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSortDuedate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSortAsc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSortDesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblres = New System.Windows.Forms.Label()
        Me.lblItemResult = New System.Windows.Forms.Label()
        Me.tpBlock = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.dgvSoftBlock = New System.Windows.Forms.DataGridView()
        Me.ColSoftBlockCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSoftBlockno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockBlocktype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockItemClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockDuedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.dgvHardBlock = New System.Windows.Forms.DataGridView()
        Me.ColHardBlockCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColHardBlockno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockBlocktype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockItemClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LbPass = New System.Windows.Forms.Label()
        Me.LbFineMax = New System.Windows.Forms.Label()
        Me.LbSumFine = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tpPatronpay = New System.Windows.Forms.TabPage()
        Me.tpHold = New System.Windows.Forms.TabPage()
        Me.tpdaliy = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.dtpCirDaily = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tpLost = New System.Windows.Forms.TabPage()
        Me.dgvLost = New System.Windows.Forms.DataGridView()
        Me.colLostcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Collostno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collostitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollostBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollostCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollostTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collostitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollostCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collostduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collostinformdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollostLostfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollostCirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollostFinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpHistory = New System.Windows.Forms.TabPage()
        Me.dgvHistory = New System.Windows.Forms.DataGridView()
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
        Me.cmuBorrow = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdrenew = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEditduedate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmditembor = New System.Windows.Forms.ToolStripMenuItem()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.gbxPatron = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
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
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn65 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn66 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn71 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn73 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn74 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn77 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn78 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn79 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn80 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmuItem = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmudisplayitem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tleditnote = New System.Windows.Forms.ToolTip(Me.components)
        Me.colhischeck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColHistoryno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryreturndate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryItemfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryPatronnameBor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryPatronnameReturn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryCirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryFinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.dgvPatronpay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.dgvlostrFine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.dgvBibHold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.dgvDailyBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.dgvDailyReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxSearchPatron.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tpBorrow.SuspendLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tpBlock.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.dgvSoftBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvHardBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.tpPatronpay.SuspendLayout()
        Me.tpHold.SuspendLayout()
        Me.tpdaliy.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.tpLost.SuspendLayout()
        CType(Me.dgvLost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHistory.SuspendLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.cmuBorrow.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.cmuItem.SuspendLayout()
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
        'SplitContainer3
        '
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.dgvPatronpay)
        Me.SplitContainer3.Panel1.Controls.Add(Me.chkpayCheckall)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Panel6)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.dgvlostrFine)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Panel15)
        '
        'dgvPatronpay
        '
        Me.dgvPatronpay.AllowUserToAddRows = False
        Me.dgvPatronpay.AllowUserToDeleteRows = False
        Me.dgvPatronpay.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPatronpay.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvPatronpay.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPatronpay.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvPatronpay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPatronpay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPatronpayCheck, Me.ColPatronpayno, Me.ColPatronpayitemid, Me.ColPatronpayBarcode, Me.ColPatronpayCallno, Me.ColPatronpayTitle, Me.ColPatronpayitemclass, Me.ColPatronpayduedate, Me.ColPatronpayreturndate, Me.ColPatronpayItemfine, Me.ColPatronpayCirid, Me.ColPatronpayFinID})
        resources.ApplyResources(Me.dgvPatronpay, "dgvPatronpay")
        Me.dgvPatronpay.MultiSelect = False
        Me.dgvPatronpay.Name = "dgvPatronpay"
        Me.dgvPatronpay.RowHeadersVisible = False
        Me.dgvPatronpay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColPatronpayCheck
        '
        Me.ColPatronpayCheck.FalseValue = "False"
        resources.ApplyResources(Me.ColPatronpayCheck, "ColPatronpayCheck")
        Me.ColPatronpayCheck.Name = "ColPatronpayCheck"
        Me.ColPatronpayCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPatronpayCheck.TrueValue = "True"
        '
        'ColPatronpayno
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColPatronpayno.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.ColPatronpayno, "ColPatronpayno")
        Me.ColPatronpayno.Name = "ColPatronpayno"
        Me.ColPatronpayno.ReadOnly = True
        '
        'ColPatronpayitemid
        '
        resources.ApplyResources(Me.ColPatronpayitemid, "ColPatronpayitemid")
        Me.ColPatronpayitemid.Name = "ColPatronpayitemid"
        '
        'ColPatronpayBarcode
        '
        resources.ApplyResources(Me.ColPatronpayBarcode, "ColPatronpayBarcode")
        Me.ColPatronpayBarcode.Name = "ColPatronpayBarcode"
        Me.ColPatronpayBarcode.ReadOnly = True
        '
        'ColPatronpayCallno
        '
        resources.ApplyResources(Me.ColPatronpayCallno, "ColPatronpayCallno")
        Me.ColPatronpayCallno.Name = "ColPatronpayCallno"
        Me.ColPatronpayCallno.ReadOnly = True
        '
        'ColPatronpayTitle
        '
        Me.ColPatronpayTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColPatronpayTitle, "ColPatronpayTitle")
        Me.ColPatronpayTitle.Name = "ColPatronpayTitle"
        Me.ColPatronpayTitle.ReadOnly = True
        '
        'ColPatronpayitemclass
        '
        resources.ApplyResources(Me.ColPatronpayitemclass, "ColPatronpayitemclass")
        Me.ColPatronpayitemclass.Name = "ColPatronpayitemclass"
        Me.ColPatronpayitemclass.ReadOnly = True
        '
        'ColPatronpayduedate
        '
        resources.ApplyResources(Me.ColPatronpayduedate, "ColPatronpayduedate")
        Me.ColPatronpayduedate.Name = "ColPatronpayduedate"
        Me.ColPatronpayduedate.ReadOnly = True
        '
        'ColPatronpayreturndate
        '
        resources.ApplyResources(Me.ColPatronpayreturndate, "ColPatronpayreturndate")
        Me.ColPatronpayreturndate.Name = "ColPatronpayreturndate"
        Me.ColPatronpayreturndate.ReadOnly = True
        '
        'ColPatronpayItemfine
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColPatronpayItemfine.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.ColPatronpayItemfine, "ColPatronpayItemfine")
        Me.ColPatronpayItemfine.Name = "ColPatronpayItemfine"
        Me.ColPatronpayItemfine.ReadOnly = True
        '
        'ColPatronpayCirid
        '
        resources.ApplyResources(Me.ColPatronpayCirid, "ColPatronpayCirid")
        Me.ColPatronpayCirid.Name = "ColPatronpayCirid"
        '
        'ColPatronpayFinID
        '
        resources.ApplyResources(Me.ColPatronpayFinID, "ColPatronpayFinID")
        Me.ColPatronpayFinID.Name = "ColPatronpayFinID"
        '
        'chkpayCheckall
        '
        resources.ApplyResources(Me.chkpayCheckall, "chkpayCheckall")
        Me.chkpayCheckall.Name = "chkpayCheckall"
        Me.chkpayCheckall.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.GroupBox7)
        Me.Panel6.Controls.Add(Me.txtrefdoc)
        Me.Panel6.Controls.Add(Me.cboPaymenttype)
        Me.Panel6.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel6.Controls.Add(Me.btnNormalPay)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'GroupBox7
        '
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtrfine, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtamountpay, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 2, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtrfine
        '
        resources.ApplyResources(Me.txtrfine, "txtrfine")
        Me.txtrfine.Name = "txtrfine"
        Me.txtrfine.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtrfine.WaterMarkText = "0.00"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtamountpay
        '
        resources.ApplyResources(Me.txtamountpay, "txtamountpay")
        Me.txtamountpay.Name = "txtamountpay"
        Me.txtamountpay.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtamountpay.WaterMarkText = "0.00"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtrefdoc
        '
        resources.ApplyResources(Me.txtrefdoc, "txtrefdoc")
        Me.txtrefdoc.Name = "txtrefdoc"
        Me.tleditnote.SetToolTip(Me.txtrefdoc, resources.GetString("txtrefdoc.ToolTip"))
        '
        'cboPaymenttype
        '
        resources.ApplyResources(Me.cboPaymenttype, "cboPaymenttype")
        Me.cboPaymenttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymenttype.FormattingEnabled = True
        Me.cboPaymenttype.Name = "cboPaymenttype"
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
        'btnNormalPay
        '
        resources.ApplyResources(Me.btnNormalPay, "btnNormalPay")
        Me.btnNormalPay.Name = "btnNormalPay"
        Me.btnNormalPay.UseVisualStyleBackColor = True
        '
        'dgvlostrFine
        '
        Me.dgvlostrFine.AllowUserToAddRows = False
        Me.dgvlostrFine.AllowUserToDeleteRows = False
        Me.dgvlostrFine.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvlostrFine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvlostrFine.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvlostrFine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvlostrFine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvlostrFine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.collchk, Me.DataGridViewTextBoxColumn82, Me.collreturntype, Me.collitemid, Me.collbarcode, Me.collcallno, Me.colltitle, Me.collitemclass, Me.collduedate, Me.collcheckoutdate, Me.collfine, Me.DataGridViewTextBoxColumn90, Me.collcirid, Me.collfinid})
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
        'DataGridViewTextBoxColumn82
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn82.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.DataGridViewTextBoxColumn82, "DataGridViewTextBoxColumn82")
        Me.DataGridViewTextBoxColumn82.Name = "DataGridViewTextBoxColumn82"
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
        Me.colltitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.collfine.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.collfine, "collfine")
        Me.collfine.Name = "collfine"
        Me.collfine.ReadOnly = True
        '
        'DataGridViewTextBoxColumn90
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn90, "DataGridViewTextBoxColumn90")
        Me.DataGridViewTextBoxColumn90.Name = "DataGridViewTextBoxColumn90"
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
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Name = "Panel15"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox3)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel11)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.dgvItemHold)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        '
        'dgvItemHold
        '
        Me.dgvItemHold.AllowUserToAddRows = False
        Me.dgvItemHold.AllowUserToDeleteRows = False
        Me.dgvItemHold.AllowUserToResizeRows = False
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvItemHold.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvItemHold.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemHold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvItemHold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColitemholdCheck, Me.Colitemholdno, Me.Colitemholditemid, Me.ColitemholdBarcode, Me.ColitemholdCallno, Me.ColitemholdTitle, Me.Colitemholditemclass, Me.ColitemholdHolddate, Me.ColitemholdHoldflag, Me.ColitemholdHoldExpiredate, Me.ColitemholdQueue, Me.Column1})
        resources.ApplyResources(Me.dgvItemHold, "dgvItemHold")
        Me.dgvItemHold.MultiSelect = False
        Me.dgvItemHold.Name = "dgvItemHold"
        Me.dgvItemHold.RowHeadersVisible = False
        Me.dgvItemHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColitemholdCheck
        '
        resources.ApplyResources(Me.ColitemholdCheck, "ColitemholdCheck")
        Me.ColitemholdCheck.Name = "ColitemholdCheck"
        Me.ColitemholdCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColitemholdCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Colitemholdno
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colitemholdno.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.Colitemholdno, "Colitemholdno")
        Me.Colitemholdno.Name = "Colitemholdno"
        Me.Colitemholdno.ReadOnly = True
        '
        'Colitemholditemid
        '
        resources.ApplyResources(Me.Colitemholditemid, "Colitemholditemid")
        Me.Colitemholditemid.Name = "Colitemholditemid"
        '
        'ColitemholdBarcode
        '
        resources.ApplyResources(Me.ColitemholdBarcode, "ColitemholdBarcode")
        Me.ColitemholdBarcode.Name = "ColitemholdBarcode"
        Me.ColitemholdBarcode.ReadOnly = True
        '
        'ColitemholdCallno
        '
        resources.ApplyResources(Me.ColitemholdCallno, "ColitemholdCallno")
        Me.ColitemholdCallno.Name = "ColitemholdCallno"
        Me.ColitemholdCallno.ReadOnly = True
        '
        'ColitemholdTitle
        '
        Me.ColitemholdTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColitemholdTitle, "ColitemholdTitle")
        Me.ColitemholdTitle.Name = "ColitemholdTitle"
        Me.ColitemholdTitle.ReadOnly = True
        '
        'Colitemholditemclass
        '
        resources.ApplyResources(Me.Colitemholditemclass, "Colitemholditemclass")
        Me.Colitemholditemclass.Name = "Colitemholditemclass"
        Me.Colitemholditemclass.ReadOnly = True
        '
        'ColitemholdHolddate
        '
        resources.ApplyResources(Me.ColitemholdHolddate, "ColitemholdHolddate")
        Me.ColitemholdHolddate.Name = "ColitemholdHolddate"
        Me.ColitemholdHolddate.ReadOnly = True
        '
        'ColitemholdHoldflag
        '
        resources.ApplyResources(Me.ColitemholdHoldflag, "ColitemholdHoldflag")
        Me.ColitemholdHoldflag.Name = "ColitemholdHoldflag"
        Me.ColitemholdHoldflag.ReadOnly = True
        '
        'ColitemholdHoldExpiredate
        '
        resources.ApplyResources(Me.ColitemholdHoldExpiredate, "ColitemholdHoldExpiredate")
        Me.ColitemholdHoldExpiredate.Name = "ColitemholdHoldExpiredate"
        Me.ColitemholdHoldExpiredate.ReadOnly = True
        '
        'ColitemholdQueue
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColitemholdQueue.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.ColitemholdQueue, "ColitemholdQueue")
        Me.ColitemholdQueue.Name = "ColitemholdQueue"
        Me.ColitemholdQueue.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel12)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.dgvBibHold)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'dgvBibHold
        '
        Me.dgvBibHold.AllowUserToAddRows = False
        Me.dgvBibHold.AllowUserToDeleteRows = False
        Me.dgvBibHold.AllowUserToResizeRows = False
        Me.dgvBibHold.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBibHold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvBibHold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBibHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBibholdCheck, Me.ColBibholdno, Me.ColBibholdBib, Me.ColBibholdTitle, Me.ColBibholdHolddate, Me.ColBibholdHoldflag, Me.ColBibholdHoldExpiredate, Me.ColBibholdQueue, Me.Column2})
        resources.ApplyResources(Me.dgvBibHold, "dgvBibHold")
        Me.dgvBibHold.MultiSelect = False
        Me.dgvBibHold.Name = "dgvBibHold"
        Me.dgvBibHold.RowHeadersVisible = False
        Me.dgvBibHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColBibholdCheck
        '
        resources.ApplyResources(Me.ColBibholdCheck, "ColBibholdCheck")
        Me.ColBibholdCheck.Name = "ColBibholdCheck"
        Me.ColBibholdCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColBibholdCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColBibholdno
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColBibholdno.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.ColBibholdno, "ColBibholdno")
        Me.ColBibholdno.Name = "ColBibholdno"
        Me.ColBibholdno.ReadOnly = True
        '
        'ColBibholdBib
        '
        resources.ApplyResources(Me.ColBibholdBib, "ColBibholdBib")
        Me.ColBibholdBib.Name = "ColBibholdBib"
        Me.ColBibholdBib.ReadOnly = True
        '
        'ColBibholdTitle
        '
        Me.ColBibholdTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBibholdTitle, "ColBibholdTitle")
        Me.ColBibholdTitle.Name = "ColBibholdTitle"
        Me.ColBibholdTitle.ReadOnly = True
        '
        'ColBibholdHolddate
        '
        resources.ApplyResources(Me.ColBibholdHolddate, "ColBibholdHolddate")
        Me.ColBibholdHolddate.Name = "ColBibholdHolddate"
        Me.ColBibholdHolddate.ReadOnly = True
        '
        'ColBibholdHoldflag
        '
        resources.ApplyResources(Me.ColBibholdHoldflag, "ColBibholdHoldflag")
        Me.ColBibholdHoldflag.Name = "ColBibholdHoldflag"
        Me.ColBibholdHoldflag.ReadOnly = True
        '
        'ColBibholdHoldExpiredate
        '
        resources.ApplyResources(Me.ColBibholdHoldExpiredate, "ColBibholdHoldExpiredate")
        Me.ColBibholdHoldExpiredate.Name = "ColBibholdHoldExpiredate"
        Me.ColBibholdHoldExpiredate.ReadOnly = True
        '
        'ColBibholdQueue
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColBibholdQueue.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.ColBibholdQueue, "ColBibholdQueue")
        Me.ColBibholdQueue.Name = "ColBibholdQueue"
        Me.ColBibholdQueue.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox5)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox6)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel13)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.dgvDailyBorrow)
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Name = "Panel13"
        '
        'dgvDailyBorrow
        '
        Me.dgvDailyBorrow.AllowUserToAddRows = False
        Me.dgvDailyBorrow.AllowUserToDeleteRows = False
        Me.dgvDailyBorrow.AllowUserToResizeRows = False
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDailyBorrow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle28
        Me.dgvDailyBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDailyBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.dgvDailyBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDailyBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDailyBorrowchk, Me.DataGridViewTextBoxColumn81, Me.colDailyBorrowItemid, Me.DataGridViewTextBoxColumn83, Me.DataGridViewTextBoxColumn84, Me.DataGridViewTextBoxColumn85, Me.DataGridViewTextBoxColumn86, Me.DataGridViewTextBoxColumn87, Me.DataGridViewTextBoxColumn88, Me.colnote})
        resources.ApplyResources(Me.dgvDailyBorrow, "dgvDailyBorrow")
        Me.dgvDailyBorrow.MultiSelect = False
        Me.dgvDailyBorrow.Name = "dgvDailyBorrow"
        Me.dgvDailyBorrow.RowHeadersVisible = False
        Me.dgvDailyBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colDailyBorrowchk
        '
        resources.ApplyResources(Me.colDailyBorrowchk, "colDailyBorrowchk")
        Me.colDailyBorrowchk.Name = "colDailyBorrowchk"
        Me.colDailyBorrowchk.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDailyBorrowchk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn81
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn81.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.DataGridViewTextBoxColumn81, "DataGridViewTextBoxColumn81")
        Me.DataGridViewTextBoxColumn81.Name = "DataGridViewTextBoxColumn81"
        Me.DataGridViewTextBoxColumn81.ReadOnly = True
        '
        'colDailyBorrowItemid
        '
        resources.ApplyResources(Me.colDailyBorrowItemid, "colDailyBorrowItemid")
        Me.colDailyBorrowItemid.Name = "colDailyBorrowItemid"
        '
        'DataGridViewTextBoxColumn83
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn83, "DataGridViewTextBoxColumn83")
        Me.DataGridViewTextBoxColumn83.Name = "DataGridViewTextBoxColumn83"
        Me.DataGridViewTextBoxColumn83.ReadOnly = True
        '
        'DataGridViewTextBoxColumn84
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn84, "DataGridViewTextBoxColumn84")
        Me.DataGridViewTextBoxColumn84.Name = "DataGridViewTextBoxColumn84"
        Me.DataGridViewTextBoxColumn84.ReadOnly = True
        '
        'DataGridViewTextBoxColumn85
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn85, "DataGridViewTextBoxColumn85")
        Me.DataGridViewTextBoxColumn85.Name = "DataGridViewTextBoxColumn85"
        Me.DataGridViewTextBoxColumn85.ReadOnly = True
        '
        'DataGridViewTextBoxColumn86
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn86, "DataGridViewTextBoxColumn86")
        Me.DataGridViewTextBoxColumn86.Name = "DataGridViewTextBoxColumn86"
        Me.DataGridViewTextBoxColumn86.ReadOnly = True
        '
        'DataGridViewTextBoxColumn87
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn87, "DataGridViewTextBoxColumn87")
        Me.DataGridViewTextBoxColumn87.Name = "DataGridViewTextBoxColumn87"
        Me.DataGridViewTextBoxColumn87.ReadOnly = True
        '
        'DataGridViewTextBoxColumn88
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn88, "DataGridViewTextBoxColumn88")
        Me.DataGridViewTextBoxColumn88.Name = "DataGridViewTextBoxColumn88"
        Me.DataGridViewTextBoxColumn88.ReadOnly = True
        '
        'colnote
        '
        Me.colnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colnote, "colnote")
        Me.colnote.Name = "colnote"
        Me.colnote.ReadOnly = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Panel14)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.dgvDailyReturn)
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        '
        'dgvDailyReturn
        '
        Me.dgvDailyReturn.AllowUserToAddRows = False
        Me.dgvDailyReturn.AllowUserToDeleteRows = False
        Me.dgvDailyReturn.AllowUserToResizeRows = False
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDailyReturn.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvDailyReturn.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDailyReturn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.dgvDailyReturn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDailyReturn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn89, Me.colDailyreturnItemid, Me.DataGridViewTextBoxColumn91, Me.DataGridViewTextBoxColumn92, Me.DataGridViewTextBoxColumn93, Me.DataGridViewTextBoxColumn94, Me.DataGridViewTextBoxColumn95, Me.DataGridViewTextBoxColumn96, Me.colreturndate, Me.colitemfine, Me.colreturnnote})
        resources.ApplyResources(Me.dgvDailyReturn, "dgvDailyReturn")
        Me.dgvDailyReturn.MultiSelect = False
        Me.dgvDailyReturn.Name = "dgvDailyReturn"
        Me.dgvDailyReturn.RowHeadersVisible = False
        Me.dgvDailyReturn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn89
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn89.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.DataGridViewTextBoxColumn89, "DataGridViewTextBoxColumn89")
        Me.DataGridViewTextBoxColumn89.Name = "DataGridViewTextBoxColumn89"
        Me.DataGridViewTextBoxColumn89.ReadOnly = True
        '
        'colDailyreturnItemid
        '
        resources.ApplyResources(Me.colDailyreturnItemid, "colDailyreturnItemid")
        Me.colDailyreturnItemid.Name = "colDailyreturnItemid"
        '
        'DataGridViewTextBoxColumn91
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn91, "DataGridViewTextBoxColumn91")
        Me.DataGridViewTextBoxColumn91.Name = "DataGridViewTextBoxColumn91"
        Me.DataGridViewTextBoxColumn91.ReadOnly = True
        '
        'DataGridViewTextBoxColumn92
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn92, "DataGridViewTextBoxColumn92")
        Me.DataGridViewTextBoxColumn92.Name = "DataGridViewTextBoxColumn92"
        Me.DataGridViewTextBoxColumn92.ReadOnly = True
        '
        'DataGridViewTextBoxColumn93
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn93, "DataGridViewTextBoxColumn93")
        Me.DataGridViewTextBoxColumn93.Name = "DataGridViewTextBoxColumn93"
        Me.DataGridViewTextBoxColumn93.ReadOnly = True
        '
        'DataGridViewTextBoxColumn94
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn94, "DataGridViewTextBoxColumn94")
        Me.DataGridViewTextBoxColumn94.Name = "DataGridViewTextBoxColumn94"
        Me.DataGridViewTextBoxColumn94.ReadOnly = True
        '
        'DataGridViewTextBoxColumn95
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn95, "DataGridViewTextBoxColumn95")
        Me.DataGridViewTextBoxColumn95.Name = "DataGridViewTextBoxColumn95"
        Me.DataGridViewTextBoxColumn95.ReadOnly = True
        '
        'DataGridViewTextBoxColumn96
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn96, "DataGridViewTextBoxColumn96")
        Me.DataGridViewTextBoxColumn96.Name = "DataGridViewTextBoxColumn96"
        Me.DataGridViewTextBoxColumn96.ReadOnly = True
        '
        'colreturndate
        '
        resources.ApplyResources(Me.colreturndate, "colreturndate")
        Me.colreturndate.Name = "colreturndate"
        Me.colreturndate.ReadOnly = True
        '
        'colitemfine
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colitemfine.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.colitemfine, "colitemfine")
        Me.colitemfine.Name = "colitemfine"
        Me.colitemfine.ReadOnly = True
        '
        'colreturnnote
        '
        Me.colreturnnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colreturnnote, "colreturnnote")
        Me.colreturnnote.Name = "colreturnnote"
        Me.colreturnnote.ReadOnly = True
        '
        'txtBarcode
        '
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.Name = "txtBarcode"
        '
        'gbxSearchPatron
        '
        Me.gbxSearchPatron.Controls.Add(Me.btnRefresh)
        Me.gbxSearchPatron.Controls.Add(Me.lnkSearchPatron)
        Me.gbxSearchPatron.Controls.Add(Me.btnClear)
        Me.gbxSearchPatron.Controls.Add(Me.txtPatroncode)
        Me.gbxSearchPatron.Controls.Add(Me.lblresult)
        Me.gbxSearchPatron.Controls.Add(Me.btnPatronOk)
        resources.ApplyResources(Me.gbxSearchPatron, "gbxSearchPatron")
        Me.gbxSearchPatron.Name = "gbxSearchPatron"
        Me.gbxSearchPatron.TabStop = False
        '
        'btnRefresh
        '
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.Name = "btnRefresh"
        Me.tleditnote.SetToolTip(Me.btnRefresh, resources.GetString("btnRefresh.ToolTip"))
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lnkSearchPatron
        '
        resources.ApplyResources(Me.lnkSearchPatron, "lnkSearchPatron")
        Me.lnkSearchPatron.Name = "lnkSearchPatron"
        Me.lnkSearchPatron.TabStop = True
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Name = "btnClear"
        Me.tleditnote.SetToolTip(Me.btnClear, resources.GetString("btnClear.ToolTip"))
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtPatroncode
        '
        Me.txtPatroncode.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtPatroncode, "txtPatroncode")
        Me.txtPatroncode.Name = "txtPatroncode"
        '
        'lblresult
        '
        Me.lblresult.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblresult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.ForeColor = System.Drawing.Color.Red
        Me.lblresult.Name = "lblresult"
        '
        'btnPatronOk
        '
        resources.ApplyResources(Me.btnPatronOk, "btnPatronOk")
        Me.btnPatronOk.Image = My.Resources.Resources.FormSearch20
        Me.btnPatronOk.Name = "btnPatronOk"
        Me.tleditnote.SetToolTip(Me.btnPatronOk, resources.GetString("btnPatronOk.ToolTip"))
        Me.btnPatronOk.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TabControl2
        '
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Controls.Add(Me.tpBorrow)
        Me.TabControl2.Controls.Add(Me.tpBlock)
        Me.TabControl2.Controls.Add(Me.tpPatronpay)
        Me.TabControl2.Controls.Add(Me.tpHold)
        Me.TabControl2.Controls.Add(Me.tpdaliy)
        Me.TabControl2.Controls.Add(Me.tpLost)
        Me.TabControl2.Controls.Add(Me.tpHistory)
        Me.TabControl2.ImageList = Me.imglist16
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'tpBorrow
        '
        Me.tpBorrow.Controls.Add(Me.dgvBorrow)
        Me.tpBorrow.Controls.Add(Me.chkallBorrow)
        Me.tpBorrow.Controls.Add(Me.chkCHOSelectAll)
        Me.tpBorrow.Controls.Add(Me.Panel2)
        Me.tpBorrow.Controls.Add(Me.ToolStrip1)
        Me.tpBorrow.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.tpBorrow, "tpBorrow")
        Me.tpBorrow.Name = "tpBorrow"
        Me.tpBorrow.UseVisualStyleBackColor = True
        '
        'dgvBorrow
        '
        Me.dgvBorrow.AllowUserToAddRows = False
        Me.dgvBorrow.AllowUserToDeleteRows = False
        Me.dgvBorrow.AllowUserToResizeRows = False
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBorrow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.dgvBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBorrowCheck, Me.ColBorrowno, Me.ColBorrowItemID, Me.ColBorrowBarcode, Me.ColBorrowCallNo, Me.ColBorrowTitle, Me.ColBorrowItemclass, Me.ColBorrowCheckoutdate, Me.ColBorrowduedate, Me.ColBorrowrenew, Me.ColBorrowNote, Me.ColBorrowCirID, Me.ColBorrowBibid, Me.colborrowduedatecheck, Me.colborrowduetimecheck, Me.colborrowperiodtype})
        resources.ApplyResources(Me.dgvBorrow, "dgvBorrow")
        Me.dgvBorrow.MultiSelect = False
        Me.dgvBorrow.Name = "dgvBorrow"
        Me.dgvBorrow.RowHeadersVisible = False
        Me.dgvBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colBorrowCheck
        '
        resources.ApplyResources(Me.colBorrowCheck, "colBorrowCheck")
        Me.colBorrowCheck.Name = "colBorrowCheck"
        Me.colBorrowCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colBorrowCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColBorrowno
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColBorrowno.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.ColBorrowno, "ColBorrowno")
        Me.ColBorrowno.Name = "ColBorrowno"
        Me.ColBorrowno.ReadOnly = True
        '
        'ColBorrowItemID
        '
        resources.ApplyResources(Me.ColBorrowItemID, "ColBorrowItemID")
        Me.ColBorrowItemID.Name = "ColBorrowItemID"
        '
        'ColBorrowBarcode
        '
        resources.ApplyResources(Me.ColBorrowBarcode, "ColBorrowBarcode")
        Me.ColBorrowBarcode.Name = "ColBorrowBarcode"
        Me.ColBorrowBarcode.ReadOnly = True
        '
        'ColBorrowCallNo
        '
        resources.ApplyResources(Me.ColBorrowCallNo, "ColBorrowCallNo")
        Me.ColBorrowCallNo.Name = "ColBorrowCallNo"
        Me.ColBorrowCallNo.ReadOnly = True
        '
        'ColBorrowTitle
        '
        Me.ColBorrowTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBorrowTitle, "ColBorrowTitle")
        Me.ColBorrowTitle.Name = "ColBorrowTitle"
        Me.ColBorrowTitle.ReadOnly = True
        '
        'ColBorrowItemclass
        '
        Me.ColBorrowItemclass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBorrowItemclass, "ColBorrowItemclass")
        Me.ColBorrowItemclass.Name = "ColBorrowItemclass"
        Me.ColBorrowItemclass.ReadOnly = True
        '
        'ColBorrowCheckoutdate
        '
        resources.ApplyResources(Me.ColBorrowCheckoutdate, "ColBorrowCheckoutdate")
        Me.ColBorrowCheckoutdate.Name = "ColBorrowCheckoutdate"
        Me.ColBorrowCheckoutdate.ReadOnly = True
        '
        'ColBorrowduedate
        '
        resources.ApplyResources(Me.ColBorrowduedate, "ColBorrowduedate")
        Me.ColBorrowduedate.Name = "ColBorrowduedate"
        Me.ColBorrowduedate.ReadOnly = True
        '
        'ColBorrowrenew
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColBorrowrenew.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.ColBorrowrenew, "ColBorrowrenew")
        Me.ColBorrowrenew.Name = "ColBorrowrenew"
        Me.ColBorrowrenew.ReadOnly = True
        '
        'ColBorrowNote
        '
        Me.ColBorrowNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBorrowNote, "ColBorrowNote")
        Me.ColBorrowNote.Name = "ColBorrowNote"
        Me.ColBorrowNote.ReadOnly = True
        '
        'ColBorrowCirID
        '
        resources.ApplyResources(Me.ColBorrowCirID, "ColBorrowCirID")
        Me.ColBorrowCirID.Name = "ColBorrowCirID"
        '
        'ColBorrowBibid
        '
        resources.ApplyResources(Me.ColBorrowBibid, "ColBorrowBibid")
        Me.ColBorrowBibid.Name = "ColBorrowBibid"
        '
        'colborrowduedatecheck
        '
        resources.ApplyResources(Me.colborrowduedatecheck, "colborrowduedatecheck")
        Me.colborrowduedatecheck.Name = "colborrowduedatecheck"
        '
        'colborrowduetimecheck
        '
        resources.ApplyResources(Me.colborrowduetimecheck, "colborrowduetimecheck")
        Me.colborrowduetimecheck.Name = "colborrowduetimecheck"
        '
        'colborrowperiodtype
        '
        resources.ApplyResources(Me.colborrowperiodtype, "colborrowperiodtype")
        Me.colborrowperiodtype.Name = "colborrowperiodtype"
        '
        'chkallBorrow
        '
        resources.ApplyResources(Me.chkallBorrow, "chkallBorrow")
        Me.chkallBorrow.Name = "chkallBorrow"
        Me.chkallBorrow.UseVisualStyleBackColor = True
        '
        'chkCHOSelectAll
        '
        resources.ApplyResources(Me.chkCHOSelectAll, "chkCHOSelectAll")
        Me.chkCHOSelectAll.Name = "chkCHOSelectAll"
        Me.chkCHOSelectAll.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblNoteofficer, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOfficerMark, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPatronMark, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnEditnote, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblNoteofficer
        '
        resources.ApplyResources(Me.lblNoteofficer, "lblNoteofficer")
        Me.lblNoteofficer.Name = "lblNoteofficer"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblOfficerMark
        '
        resources.ApplyResources(Me.lblOfficerMark, "lblOfficerMark")
        Me.lblOfficerMark.BackColor = System.Drawing.SystemColors.Control
        Me.lblOfficerMark.Name = "lblOfficerMark"
        '
        'lblPatronMark
        '
        resources.ApplyResources(Me.lblPatronMark, "lblPatronMark")
        Me.lblPatronMark.BackColor = System.Drawing.SystemColors.Control
        Me.lblPatronMark.Name = "lblPatronMark"
        '
        'btnEditnote
        '
        resources.ApplyResources(Me.btnEditnote, "btnEditnote")
        Me.btnEditnote.Name = "btnEditnote"
        Me.tleditnote.SetToolTip(Me.btnEditnote, resources.GetString("btnEditnote.ToolTip"))
        Me.btnEditnote.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRenew, Me.tsbEditDuedate, Me.ToolStripSeparator1, Me.tsbPrint, Me.tsbsortBorrow})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbRenew
        '
        resources.ApplyResources(Me.tsbRenew, "tsbRenew")
        Me.tsbRenew.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRenew.Image = My.Resources.Resources.Renew32
        Me.tsbRenew.Name = "tsbRenew"
        '
        'tsbEditDuedate
        '
        resources.ApplyResources(Me.tsbEditDuedate, "tsbEditDuedate")
        Me.tsbEditDuedate.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEditDuedate.Name = "tsbEditDuedate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbPrint
        '
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrint.Image = My.Resources.Resources.Print32
        Me.tsbPrint.Name = "tsbPrint"
        '
        'tsbsortBorrow
        '
        Me.tsbsortBorrow.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbsortBorrow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSortCheckoutdate, Me.tsbSortDuedate, Me.ToolStripSeparator4, Me.tsbSortAsc, Me.tsbSortDesc})
        resources.ApplyResources(Me.tsbsortBorrow, "tsbsortBorrow")
        Me.tsbsortBorrow.ForeColor = System.Drawing.Color.DimGray
        Me.tsbsortBorrow.Name = "tsbsortBorrow"
        '
        'tsbSortCheckoutdate
        '
        Me.tsbSortCheckoutdate.Checked = True
        Me.tsbSortCheckoutdate.CheckOnClick = True
        Me.tsbSortCheckoutdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbSortCheckoutdate.Name = "tsbSortCheckoutdate"
        resources.ApplyResources(Me.tsbSortCheckoutdate, "tsbSortCheckoutdate")
        '
        'tsbSortDuedate
        '
        Me.tsbSortDuedate.Name = "tsbSortDuedate"
        resources.ApplyResources(Me.tsbSortDuedate, "tsbSortDuedate")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'tsbSortAsc
        '
        Me.tsbSortAsc.Checked = True
        Me.tsbSortAsc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbSortAsc.Margin = New System.Windows.Forms.Padding(1)
        Me.tsbSortAsc.Name = "tsbSortAsc"
        Me.tsbSortAsc.Padding = New System.Windows.Forms.Padding(1)
        resources.ApplyResources(Me.tsbSortAsc, "tsbSortAsc")
        '
        'tsbSortDesc
        '
        Me.tsbSortDesc.Name = "tsbSortDesc"
        resources.ApplyResources(Me.tsbSortDesc, "tsbSortDesc")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.lblres)
        Me.Panel1.Controls.Add(Me.lblItemResult)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtBarcode)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblres
        '
        Me.lblres.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblres, "lblres")
        Me.lblres.Name = "lblres"
        '
        'lblItemResult
        '
        resources.ApplyResources(Me.lblItemResult, "lblItemResult")
        Me.lblItemResult.Name = "lblItemResult"
        '
        'tpBlock
        '
        Me.tpBlock.Controls.Add(Me.GroupBox2)
        Me.tpBlock.Controls.Add(Me.GroupBox1)
        Me.tpBlock.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.tpBlock, "tpBlock")
        Me.tpBlock.Name = "tpBlock"
        Me.tpBlock.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel9)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel9.Controls.Add(Me.Panel7)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.dgvSoftBlock)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'dgvSoftBlock
        '
        Me.dgvSoftBlock.AllowUserToAddRows = False
        Me.dgvSoftBlock.AllowUserToDeleteRows = False
        Me.dgvSoftBlock.AllowUserToResizeRows = False
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSoftBlock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle39
        Me.dgvSoftBlock.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSoftBlock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.dgvSoftBlock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSoftBlock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSoftBlockCheck, Me.ColSoftBlockno, Me.ColSoftBlockBlocktype, Me.ColSoftBlockItemid, Me.ColSoftBlockBarcode, Me.ColSoftBlockTitle, Me.ColSoftBlockItemClass, Me.ColSoftBlockCheckoutdate, Me.ColSoftBlockDuedate})
        resources.ApplyResources(Me.dgvSoftBlock, "dgvSoftBlock")
        Me.dgvSoftBlock.MultiSelect = False
        Me.dgvSoftBlock.Name = "dgvSoftBlock"
        Me.dgvSoftBlock.RowHeadersVisible = False
        Me.dgvSoftBlock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColSoftBlockCheck
        '
        resources.ApplyResources(Me.ColSoftBlockCheck, "ColSoftBlockCheck")
        Me.ColSoftBlockCheck.Name = "ColSoftBlockCheck"
        Me.ColSoftBlockCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSoftBlockCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColSoftBlockno
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColSoftBlockno.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.ColSoftBlockno, "ColSoftBlockno")
        Me.ColSoftBlockno.Name = "ColSoftBlockno"
        Me.ColSoftBlockno.ReadOnly = True
        '
        'ColSoftBlockBlocktype
        '
        resources.ApplyResources(Me.ColSoftBlockBlocktype, "ColSoftBlockBlocktype")
        Me.ColSoftBlockBlocktype.Name = "ColSoftBlockBlocktype"
        Me.ColSoftBlockBlocktype.ReadOnly = True
        '
        'ColSoftBlockItemid
        '
        resources.ApplyResources(Me.ColSoftBlockItemid, "ColSoftBlockItemid")
        Me.ColSoftBlockItemid.Name = "ColSoftBlockItemid"
        '
        'ColSoftBlockBarcode
        '
        resources.ApplyResources(Me.ColSoftBlockBarcode, "ColSoftBlockBarcode")
        Me.ColSoftBlockBarcode.Name = "ColSoftBlockBarcode"
        Me.ColSoftBlockBarcode.ReadOnly = True
        '
        'ColSoftBlockTitle
        '
        Me.ColSoftBlockTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColSoftBlockTitle, "ColSoftBlockTitle")
        Me.ColSoftBlockTitle.Name = "ColSoftBlockTitle"
        Me.ColSoftBlockTitle.ReadOnly = True
        '
        'ColSoftBlockItemClass
        '
        resources.ApplyResources(Me.ColSoftBlockItemClass, "ColSoftBlockItemClass")
        Me.ColSoftBlockItemClass.Name = "ColSoftBlockItemClass"
        Me.ColSoftBlockItemClass.ReadOnly = True
        '
        'ColSoftBlockCheckoutdate
        '
        resources.ApplyResources(Me.ColSoftBlockCheckoutdate, "ColSoftBlockCheckoutdate")
        Me.ColSoftBlockCheckoutdate.Name = "ColSoftBlockCheckoutdate"
        Me.ColSoftBlockCheckoutdate.ReadOnly = True
        '
        'ColSoftBlockDuedate
        '
        resources.ApplyResources(Me.ColSoftBlockDuedate, "ColSoftBlockDuedate")
        Me.ColSoftBlockDuedate.Name = "ColSoftBlockDuedate"
        Me.ColSoftBlockDuedate.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dgvHardBlock)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'dgvHardBlock
        '
        Me.dgvHardBlock.AllowUserToAddRows = False
        Me.dgvHardBlock.AllowUserToDeleteRows = False
        Me.dgvHardBlock.AllowUserToResizeRows = False
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvHardBlock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle42
        Me.dgvHardBlock.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHardBlock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.dgvHardBlock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHardBlock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHardBlockCheck, Me.ColHardBlockno, Me.ColHardBlockBlocktype, Me.ColHardBlockItemID, Me.ColHardBlockBarcode, Me.ColHardBlockTitle, Me.ColHardBlockItemClass, Me.ColHardBlockCheckoutdate, Me.ColHardBlockduedate})
        resources.ApplyResources(Me.dgvHardBlock, "dgvHardBlock")
        Me.dgvHardBlock.MultiSelect = False
        Me.dgvHardBlock.Name = "dgvHardBlock"
        Me.dgvHardBlock.RowHeadersVisible = False
        Me.dgvHardBlock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHardBlockCheck
        '
        resources.ApplyResources(Me.ColHardBlockCheck, "ColHardBlockCheck")
        Me.ColHardBlockCheck.Name = "ColHardBlockCheck"
        Me.ColHardBlockCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColHardBlockCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColHardBlockno
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColHardBlockno.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(Me.ColHardBlockno, "ColHardBlockno")
        Me.ColHardBlockno.Name = "ColHardBlockno"
        Me.ColHardBlockno.ReadOnly = True
        '
        'ColHardBlockBlocktype
        '
        resources.ApplyResources(Me.ColHardBlockBlocktype, "ColHardBlockBlocktype")
        Me.ColHardBlockBlocktype.Name = "ColHardBlockBlocktype"
        Me.ColHardBlockBlocktype.ReadOnly = True
        '
        'ColHardBlockItemID
        '
        resources.ApplyResources(Me.ColHardBlockItemID, "ColHardBlockItemID")
        Me.ColHardBlockItemID.Name = "ColHardBlockItemID"
        '
        'ColHardBlockBarcode
        '
        resources.ApplyResources(Me.ColHardBlockBarcode, "ColHardBlockBarcode")
        Me.ColHardBlockBarcode.Name = "ColHardBlockBarcode"
        Me.ColHardBlockBarcode.ReadOnly = True
        '
        'ColHardBlockTitle
        '
        Me.ColHardBlockTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColHardBlockTitle, "ColHardBlockTitle")
        Me.ColHardBlockTitle.Name = "ColHardBlockTitle"
        Me.ColHardBlockTitle.ReadOnly = True
        '
        'ColHardBlockItemClass
        '
        resources.ApplyResources(Me.ColHardBlockItemClass, "ColHardBlockItemClass")
        Me.ColHardBlockItemClass.Name = "ColHardBlockItemClass"
        Me.ColHardBlockItemClass.ReadOnly = True
        '
        'ColHardBlockCheckoutdate
        '
        resources.ApplyResources(Me.ColHardBlockCheckoutdate, "ColHardBlockCheckoutdate")
        Me.ColHardBlockCheckoutdate.Name = "ColHardBlockCheckoutdate"
        Me.ColHardBlockCheckoutdate.ReadOnly = True
        '
        'ColHardBlockduedate
        '
        resources.ApplyResources(Me.ColHardBlockduedate, "ColHardBlockduedate")
        Me.ColHardBlockduedate.Name = "ColHardBlockduedate"
        Me.ColHardBlockduedate.ReadOnly = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.LbPass)
        Me.Panel8.Controls.Add(Me.LbFineMax)
        Me.Panel8.Controls.Add(Me.LbSumFine)
        Me.Panel8.Controls.Add(Me.Label15)
        Me.Panel8.Controls.Add(Me.Label18)
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.Label21)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Name = "Label19"
        '
        'LbPass
        '
        Me.LbPass.BackColor = System.Drawing.Color.Transparent
        Me.LbPass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LbPass, "LbPass")
        Me.LbPass.ForeColor = System.Drawing.Color.Black
        Me.LbPass.Name = "LbPass"
        '
        'LbFineMax
        '
        Me.LbFineMax.BackColor = System.Drawing.Color.Transparent
        Me.LbFineMax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LbFineMax, "LbFineMax")
        Me.LbFineMax.ForeColor = System.Drawing.Color.Black
        Me.LbFineMax.Name = "LbFineMax"
        '
        'LbSumFine
        '
        Me.LbSumFine.BackColor = System.Drawing.Color.Transparent
        Me.LbSumFine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LbSumFine, "LbSumFine")
        Me.LbSumFine.ForeColor = System.Drawing.Color.Black
        Me.LbSumFine.Name = "LbSumFine"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Name = "Label15"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Name = "Label18"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Name = "Label10"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Name = "Label14"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Name = "Label21"
        '
        'tpPatronpay
        '
        Me.tpPatronpay.Controls.Add(Me.SplitContainer3)
        resources.ApplyResources(Me.tpPatronpay, "tpPatronpay")
        Me.tpPatronpay.Name = "tpPatronpay"
        Me.tpPatronpay.UseVisualStyleBackColor = True
        '
        'tpHold
        '
        Me.tpHold.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.tpHold, "tpHold")
        Me.tpHold.Name = "tpHold"
        Me.tpHold.UseVisualStyleBackColor = True
        '
        'tpdaliy
        '
        Me.tpdaliy.Controls.Add(Me.SplitContainer2)
        Me.tpdaliy.Controls.Add(Me.Panel10)
        resources.ApplyResources(Me.tpdaliy, "tpdaliy")
        Me.tpdaliy.Name = "tpdaliy"
        Me.tpdaliy.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel10.Controls.Add(Me.dtpCirDaily)
        Me.Panel10.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'dtpCirDaily
        '
        resources.ApplyResources(Me.dtpCirDaily, "dtpCirDaily")
        Me.dtpCirDaily.Name = "dtpCirDaily"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'tpLost
        '
        Me.tpLost.Controls.Add(Me.dgvLost)
        resources.ApplyResources(Me.tpLost, "tpLost")
        Me.tpLost.Name = "tpLost"
        Me.tpLost.UseVisualStyleBackColor = True
        '
        'dgvLost
        '
        Me.dgvLost.AllowUserToAddRows = False
        Me.dgvLost.AllowUserToDeleteRows = False
        Me.dgvLost.AllowUserToResizeRows = False
        DataGridViewCellStyle45.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLost.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle45
        Me.dgvLost.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLost.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.dgvLost.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLost.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLostcheck, Me.Collostno, Me.Collostitemid, Me.CollostBarcode, Me.CollostCallno, Me.CollostTitle, Me.Collostitemclass, Me.CollostCheckoutdate, Me.Collostduedate, Me.Collostinformdate, Me.CollostLostfine, Me.CollostCirid, Me.CollostFinid})
        resources.ApplyResources(Me.dgvLost, "dgvLost")
        Me.dgvLost.MultiSelect = False
        Me.dgvLost.Name = "dgvLost"
        Me.dgvLost.RowHeadersVisible = False
        Me.dgvLost.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colLostcheck
        '
        resources.ApplyResources(Me.colLostcheck, "colLostcheck")
        Me.colLostcheck.Name = "colLostcheck"
        '
        'Collostno
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Collostno.DefaultCellStyle = DataGridViewCellStyle47
        resources.ApplyResources(Me.Collostno, "Collostno")
        Me.Collostno.Name = "Collostno"
        Me.Collostno.ReadOnly = True
        '
        'Collostitemid
        '
        resources.ApplyResources(Me.Collostitemid, "Collostitemid")
        Me.Collostitemid.Name = "Collostitemid"
        '
        'CollostBarcode
        '
        resources.ApplyResources(Me.CollostBarcode, "CollostBarcode")
        Me.CollostBarcode.Name = "CollostBarcode"
        Me.CollostBarcode.ReadOnly = True
        '
        'CollostCallno
        '
        resources.ApplyResources(Me.CollostCallno, "CollostCallno")
        Me.CollostCallno.Name = "CollostCallno"
        Me.CollostCallno.ReadOnly = True
        '
        'CollostTitle
        '
        Me.CollostTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.CollostTitle, "CollostTitle")
        Me.CollostTitle.Name = "CollostTitle"
        Me.CollostTitle.ReadOnly = True
        '
        'Collostitemclass
        '
        resources.ApplyResources(Me.Collostitemclass, "Collostitemclass")
        Me.Collostitemclass.Name = "Collostitemclass"
        Me.Collostitemclass.ReadOnly = True
        '
        'CollostCheckoutdate
        '
        resources.ApplyResources(Me.CollostCheckoutdate, "CollostCheckoutdate")
        Me.CollostCheckoutdate.Name = "CollostCheckoutdate"
        Me.CollostCheckoutdate.ReadOnly = True
        '
        'Collostduedate
        '
        resources.ApplyResources(Me.Collostduedate, "Collostduedate")
        Me.Collostduedate.Name = "Collostduedate"
        Me.Collostduedate.ReadOnly = True
        '
        'Collostinformdate
        '
        resources.ApplyResources(Me.Collostinformdate, "Collostinformdate")
        Me.Collostinformdate.Name = "Collostinformdate"
        Me.Collostinformdate.ReadOnly = True
        '
        'CollostLostfine
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CollostLostfine.DefaultCellStyle = DataGridViewCellStyle48
        resources.ApplyResources(Me.CollostLostfine, "CollostLostfine")
        Me.CollostLostfine.Name = "CollostLostfine"
        Me.CollostLostfine.ReadOnly = True
        '
        'CollostCirid
        '
        resources.ApplyResources(Me.CollostCirid, "CollostCirid")
        Me.CollostCirid.Name = "CollostCirid"
        '
        'CollostFinid
        '
        resources.ApplyResources(Me.CollostFinid, "CollostFinid")
        Me.CollostFinid.Name = "CollostFinid"
        '
        'tpHistory
        '
        Me.tpHistory.Controls.Add(Me.dgvHistory)
        Me.tpHistory.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.tpHistory, "tpHistory")
        Me.tpHistory.Name = "tpHistory"
        Me.tpHistory.UseVisualStyleBackColor = True
        '
        'dgvHistory
        '
        Me.dgvHistory.AllowUserToAddRows = False
        Me.dgvHistory.AllowUserToDeleteRows = False
        Me.dgvHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle49.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle49
        Me.dgvHistory.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle50.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle50
        Me.dgvHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colhischeck, Me.ColHistoryno, Me.ColHistoryitemid, Me.ColHistoryBarcode, Me.ColHistoryCallno, Me.ColHistoryTitle, Me.ColHistoryitemclass, Me.ColHistoryCheckoutdate, Me.ColHistoryduedate, Me.ColHistoryreturndate, Me.ColHistoryItemfine, Me.ColHistoryPatronnameBor, Me.ColHistoryPatronnameReturn, Me.ColHistoryCirid, Me.ColHistoryFinid})
        resources.ApplyResources(Me.dgvHistory, "dgvHistory")
        Me.dgvHistory.MultiSelect = False
        Me.dgvHistory.Name = "dgvHistory"
        Me.dgvHistory.RowHeadersVisible = False
        Me.dgvHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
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
        Me.lblallpage.Name = "lblallpage"
        resources.ApplyResources(Me.lblallpage, "lblallpage")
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
        Me.imglist16.Images.SetKeyName(7, "Previous.png")
        Me.imglist16.Images.SetKeyName(8, "FirstPage.png")
        Me.imglist16.Images.SetKeyName(9, "Next.png")
        Me.imglist16.Images.SetKeyName(10, "LastPage.png")
        '
        'cmuBorrow
        '
        resources.ApplyResources(Me.cmuBorrow, "cmuBorrow")
        Me.cmuBorrow.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdrenew, Me.cmdEditduedate, Me.ToolStripSeparator3, Me.cmditembor})
        Me.cmuBorrow.Name = "ContextMenuStrip1"
        '
        'cmdrenew
        '
        Me.cmdrenew.Image = My.Resources.Resources.Renew16
        Me.cmdrenew.Name = "cmdrenew"
        resources.ApplyResources(Me.cmdrenew, "cmdrenew")
        '
        'cmdEditduedate
        '
        Me.cmdEditduedate.Image = My.Resources.Resources.EditDueDate16
        Me.cmdEditduedate.Name = "cmdEditduedate"
        resources.ApplyResources(Me.cmdEditduedate, "cmdEditduedate")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'cmditembor
        '
        Me.cmditembor.Image = My.Resources.Resources.Item16
        Me.cmditembor.Name = "cmditembor"
        resources.ApplyResources(Me.cmditembor, "cmditembor")
        '
        'miniToolStrip
        '
        resources.ApplyResources(Me.miniToolStrip, "miniToolStrip")
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.miniToolStrip.Name = "miniToolStrip"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.gbxPatron)
        Me.Panel3.Controls.Add(Me.gbxSearchPatron)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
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
        Me.Panel4.Controls.Add(Me.TabControl2)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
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
        Me.DataGridViewTextBoxColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        Me.DataGridViewTextBoxColumn25.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        '
        'DataGridViewTextBoxColumn28
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'DataGridViewTextBoxColumn29
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn29, "DataGridViewTextBoxColumn29")
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        '
        'DataGridViewTextBoxColumn30
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn30, "DataGridViewTextBoxColumn30")
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        '
        'DataGridViewTextBoxColumn31
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn31, "DataGridViewTextBoxColumn31")
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        '
        'DataGridViewTextBoxColumn32
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn32, "DataGridViewTextBoxColumn32")
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn33, "DataGridViewTextBoxColumn33")
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        '
        'DataGridViewTextBoxColumn34
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn34, "DataGridViewTextBoxColumn34")
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        '
        'DataGridViewTextBoxColumn35
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn35, "DataGridViewTextBoxColumn35")
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        '
        'DataGridViewTextBoxColumn36
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn36, "DataGridViewTextBoxColumn36")
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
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
        'DataGridViewTextBoxColumn41
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn41, "DataGridViewTextBoxColumn41")
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        '
        'DataGridViewTextBoxColumn42
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn42, "DataGridViewTextBoxColumn42")
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        '
        'DataGridViewTextBoxColumn43
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn43, "DataGridViewTextBoxColumn43")
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        '
        'DataGridViewTextBoxColumn44
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn44, "DataGridViewTextBoxColumn44")
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        '
        'DataGridViewTextBoxColumn45
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn45, "DataGridViewTextBoxColumn45")
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        '
        'DataGridViewTextBoxColumn46
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn46, "DataGridViewTextBoxColumn46")
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        '
        'DataGridViewTextBoxColumn47
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn47, "DataGridViewTextBoxColumn47")
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        '
        'DataGridViewTextBoxColumn48
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn48, "DataGridViewTextBoxColumn48")
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        '
        'DataGridViewTextBoxColumn49
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn49, "DataGridViewTextBoxColumn49")
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        '
        'DataGridViewTextBoxColumn50
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn50, "DataGridViewTextBoxColumn50")
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        '
        'DataGridViewTextBoxColumn51
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn51, "DataGridViewTextBoxColumn51")
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn52, "DataGridViewTextBoxColumn52")
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        '
        'DataGridViewTextBoxColumn53
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn53, "DataGridViewTextBoxColumn53")
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        '
        'DataGridViewTextBoxColumn54
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn54, "DataGridViewTextBoxColumn54")
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        '
        'DataGridViewTextBoxColumn55
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn55, "DataGridViewTextBoxColumn55")
        Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        '
        'DataGridViewTextBoxColumn56
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn56, "DataGridViewTextBoxColumn56")
        Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        '
        'DataGridViewTextBoxColumn57
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn57.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn57, "DataGridViewTextBoxColumn57")
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        '
        'DataGridViewTextBoxColumn58
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn58, "DataGridViewTextBoxColumn58")
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        '
        'DataGridViewTextBoxColumn59
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn59, "DataGridViewTextBoxColumn59")
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        '
        'DataGridViewTextBoxColumn60
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn60, "DataGridViewTextBoxColumn60")
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        '
        'DataGridViewTextBoxColumn61
        '
        Me.DataGridViewTextBoxColumn61.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn61, "DataGridViewTextBoxColumn61")
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        '
        'DataGridViewTextBoxColumn62
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn62, "DataGridViewTextBoxColumn62")
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        '
        'DataGridViewTextBoxColumn63
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn63, "DataGridViewTextBoxColumn63")
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        '
        'DataGridViewTextBoxColumn64
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn64, "DataGridViewTextBoxColumn64")
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        '
        'DataGridViewTextBoxColumn65
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn65, "DataGridViewTextBoxColumn65")
        Me.DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        '
        'DataGridViewTextBoxColumn66
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn66, "DataGridViewTextBoxColumn66")
        Me.DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        '
        'DataGridViewTextBoxColumn67
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn67, "DataGridViewTextBoxColumn67")
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        '
        'DataGridViewTextBoxColumn68
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn68, "DataGridViewTextBoxColumn68")
        Me.DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        '
        'DataGridViewTextBoxColumn69
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn69.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn69, "DataGridViewTextBoxColumn69")
        Me.DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        '
        'DataGridViewTextBoxColumn70
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn70, "DataGridViewTextBoxColumn70")
        Me.DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        '
        'DataGridViewTextBoxColumn71
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn71, "DataGridViewTextBoxColumn71")
        Me.DataGridViewTextBoxColumn71.Name = "DataGridViewTextBoxColumn71"
        '
        'DataGridViewTextBoxColumn72
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn72, "DataGridViewTextBoxColumn72")
        Me.DataGridViewTextBoxColumn72.Name = "DataGridViewTextBoxColumn72"
        '
        'DataGridViewTextBoxColumn73
        '
        Me.DataGridViewTextBoxColumn73.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn73, "DataGridViewTextBoxColumn73")
        Me.DataGridViewTextBoxColumn73.Name = "DataGridViewTextBoxColumn73"
        '
        'DataGridViewTextBoxColumn74
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn74, "DataGridViewTextBoxColumn74")
        Me.DataGridViewTextBoxColumn74.Name = "DataGridViewTextBoxColumn74"
        '
        'DataGridViewTextBoxColumn75
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn75, "DataGridViewTextBoxColumn75")
        Me.DataGridViewTextBoxColumn75.Name = "DataGridViewTextBoxColumn75"
        '
        'DataGridViewTextBoxColumn76
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn76, "DataGridViewTextBoxColumn76")
        Me.DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        '
        'DataGridViewTextBoxColumn77
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn77.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DataGridViewTextBoxColumn77, "DataGridViewTextBoxColumn77")
        Me.DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77"
        '
        'DataGridViewTextBoxColumn78
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn78, "DataGridViewTextBoxColumn78")
        Me.DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        '
        'DataGridViewTextBoxColumn79
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn79, "DataGridViewTextBoxColumn79")
        Me.DataGridViewTextBoxColumn79.Name = "DataGridViewTextBoxColumn79"
        '
        'DataGridViewTextBoxColumn80
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn80, "DataGridViewTextBoxColumn80")
        Me.DataGridViewTextBoxColumn80.Name = "DataGridViewTextBoxColumn80"
        '
        'cmuItem
        '
        resources.ApplyResources(Me.cmuItem, "cmuItem")
        Me.cmuItem.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmudisplayitem})
        Me.cmuItem.Name = "cmuItem"
        '
        'cmudisplayitem
        '
        Me.cmudisplayitem.Image = My.Resources.Resources.Item16
        Me.cmudisplayitem.Name = "cmudisplayitem"
        resources.ApplyResources(Me.cmudisplayitem, "cmudisplayitem")
        '
        'colhischeck
        '
        resources.ApplyResources(Me.colhischeck, "colhischeck")
        Me.colhischeck.Name = "colhischeck"
        '
        'ColHistoryno
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColHistoryno.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColHistoryno, "ColHistoryno")
        Me.ColHistoryno.Name = "ColHistoryno"
        Me.ColHistoryno.ReadOnly = True
        '
        'ColHistoryitemid
        '
        resources.ApplyResources(Me.ColHistoryitemid, "ColHistoryitemid")
        Me.ColHistoryitemid.Name = "ColHistoryitemid"
        '
        'ColHistoryBarcode
        '
        resources.ApplyResources(Me.ColHistoryBarcode, "ColHistoryBarcode")
        Me.ColHistoryBarcode.Name = "ColHistoryBarcode"
        Me.ColHistoryBarcode.ReadOnly = True
        '
        'ColHistoryCallno
        '
        resources.ApplyResources(Me.ColHistoryCallno, "ColHistoryCallno")
        Me.ColHistoryCallno.Name = "ColHistoryCallno"
        Me.ColHistoryCallno.ReadOnly = True
        '
        'ColHistoryTitle
        '
        Me.ColHistoryTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColHistoryTitle, "ColHistoryTitle")
        Me.ColHistoryTitle.Name = "ColHistoryTitle"
        Me.ColHistoryTitle.ReadOnly = True
        '
        'ColHistoryitemclass
        '
        resources.ApplyResources(Me.ColHistoryitemclass, "ColHistoryitemclass")
        Me.ColHistoryitemclass.Name = "ColHistoryitemclass"
        Me.ColHistoryitemclass.ReadOnly = True
        '
        'ColHistoryCheckoutdate
        '
        resources.ApplyResources(Me.ColHistoryCheckoutdate, "ColHistoryCheckoutdate")
        Me.ColHistoryCheckoutdate.Name = "ColHistoryCheckoutdate"
        Me.ColHistoryCheckoutdate.ReadOnly = True
        '
        'ColHistoryduedate
        '
        resources.ApplyResources(Me.ColHistoryduedate, "ColHistoryduedate")
        Me.ColHistoryduedate.Name = "ColHistoryduedate"
        Me.ColHistoryduedate.ReadOnly = True
        '
        'ColHistoryreturndate
        '
        resources.ApplyResources(Me.ColHistoryreturndate, "ColHistoryreturndate")
        Me.ColHistoryreturndate.Name = "ColHistoryreturndate"
        Me.ColHistoryreturndate.ReadOnly = True
        '
        'ColHistoryItemfine
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColHistoryItemfine.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColHistoryItemfine, "ColHistoryItemfine")
        Me.ColHistoryItemfine.Name = "ColHistoryItemfine"
        Me.ColHistoryItemfine.ReadOnly = True
        '
        'ColHistoryPatronnameBor
        '
        resources.ApplyResources(Me.ColHistoryPatronnameBor, "ColHistoryPatronnameBor")
        Me.ColHistoryPatronnameBor.Name = "ColHistoryPatronnameBor"
        Me.ColHistoryPatronnameBor.ReadOnly = True
        '
        'ColHistoryPatronnameReturn
        '
        resources.ApplyResources(Me.ColHistoryPatronnameReturn, "ColHistoryPatronnameReturn")
        Me.ColHistoryPatronnameReturn.Name = "ColHistoryPatronnameReturn"
        Me.ColHistoryPatronnameReturn.ReadOnly = True
        '
        'ColHistoryCirid
        '
        resources.ApplyResources(Me.ColHistoryCirid, "ColHistoryCirid")
        Me.ColHistoryCirid.Name = "ColHistoryCirid"
        '
        'ColHistoryFinid
        '
        resources.ApplyResources(Me.ColHistoryFinid, "ColHistoryFinid")
        Me.ColHistoryFinid.Name = "ColHistoryFinid"
        '
        'FrmCirCheckout
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirCheckout"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.dgvPatronpay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.dgvlostrFine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        CType(Me.dgvBibHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        CType(Me.dgvDailyBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        CType(Me.dgvDailyReturn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxSearchPatron.ResumeLayout(False)
        Me.gbxSearchPatron.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.tpBorrow.ResumeLayout(False)
        Me.tpBorrow.PerformLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpBlock.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.dgvSoftBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.dgvHardBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.tpPatronpay.ResumeLayout(False)
        Me.tpHold.ResumeLayout(False)
        Me.tpdaliy.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.tpLost.ResumeLayout(False)
        CType(Me.dgvLost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHistory.ResumeLayout(False)
        Me.tpHistory.PerformLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.cmuBorrow.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.cmuItem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtrefdoc As System.Windows.Forms.TextBox
    Friend WithEvents cboPaymenttype As System.Windows.Forms.ComboBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents dgvlostrFine As System.Windows.Forms.DataGridView
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents colDailyBorrowchk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn81 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDailyBorrowItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn83 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn84 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn85 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn86 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn87 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn88 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn89 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDailyreturnItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn91 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn92 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn93 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn94 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn95 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn96 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colreturndate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colreturnnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBorrowCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColBorrowno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowCallNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowItemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ColSoftBlockCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColSoftBlockno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSoftBlockBlocktype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSoftBlockItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSoftBlockBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSoftBlockTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSoftBlockItemClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSoftBlockCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSoftBlockDuedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ColHardBlockCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColHardBlockno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHardBlockBlocktype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHardBlockItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHardBlockBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHardBlockTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHardBlockItemClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHardBlockCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHardBlockduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryreturndate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryItemfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryPatronnameBor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryPatronnameReturn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryCirid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryFinid As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
