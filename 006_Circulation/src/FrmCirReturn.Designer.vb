<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirReturn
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirReturn))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkreturnfine = New System.Windows.Forms.CheckBox()
        Me.dgvReturnFine = New System.Windows.Forms.DataGridView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbAmountAll = New BelsaVik.WaterMarkTextBox()
        Me.txtrefdocr = New System.Windows.Forms.TextBox()
        Me.cbopaymenttyper = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.btnAllPay = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvReturnAll = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbPrintreturn = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.dgvHardBlock = New System.Windows.Forms.DataGridView()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.dgvSoftBlock = New System.Windows.Forms.DataGridView()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.dgvPatronpay = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtrefdoc = New BelsaVik.WaterMarkTextBox()
        Me.cboPaymenttype = New System.Windows.Forms.ComboBox()
        Me.btnSelectall = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbtItemPay = New System.Windows.Forms.RadioButton()
        Me.rbtAmountPay = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtrfine = New BelsaVik.WaterMarkTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtamountpay = New BelsaVik.WaterMarkTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnNormalPay = New System.Windows.Forms.Button()
        Me.chkpaycheckall = New System.Windows.Forms.CheckBox()
        Me.dgvlostrFine = New System.Windows.Forms.DataGridView()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.dgvItemHold = New System.Windows.Forms.DataGridView()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.dgvBibHold = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDateToday = New System.Windows.Forms.TextBox()
        Me.BtnSearchPatron = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPatronname = New System.Windows.Forms.TextBox()
        Me.btnclearData = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtbarcode = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tpReturn = New System.Windows.Forms.TabPage()
        Me.tpBorrow = New System.Windows.Forms.TabPage()
        Me.dgvBorrow = New System.Windows.Forms.DataGridView()
        Me.tpBlock = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lbSumFine = New BelsaVik.WaterMarkTextBox()
        Me.lbPass = New BelsaVik.WaterMarkTextBox()
        Me.LbFinemax = New BelsaVik.WaterMarkTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tpFine = New System.Windows.Forms.TabPage()
        Me.tpHold = New System.Windows.Forms.TabPage()
        Me.tpLost = New System.Windows.Forms.TabPage()
        Me.dgvLost = New System.Windows.Forms.DataGridView()
        Me.tpPatron = New System.Windows.Forms.TabPage()
        Me.gbxPatron = New System.Windows.Forms.GroupBox()
        Me.tpHistory = New System.Windows.Forms.TabPage()
        Me.dgvReplayReturn = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnReturndate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnItemfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnfineremaining = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnCirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReplayreturnFinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuReplayreceipt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.munShowPatron = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.pnlProfile = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.imglist16 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblitemclassname = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblbtitle = New System.Windows.Forms.Label()
        Me.lblbibid = New System.Windows.Forms.Label()
        Me.lblitemlocation = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblcallno = New System.Windows.Forms.Label()
        Me.lblbarcode = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmuItem = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmudisplayitem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.DataGridViewTextBoxColumn81 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn82 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn83 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn84 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn85 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn86 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn87 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn88 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn89 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn90 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn91 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn92 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn93 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn94 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn95 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn96 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn97 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn98 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn99 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn101 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn102 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn103 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn104 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn105 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColBorrownoCheck = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.ColBorrowFinID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColHardBlockno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockBlocktype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockItemClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHardBlockduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSoftBlockno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockBlocktype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockItemClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoftBlockDuedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.collchk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn106 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collreturntype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collcallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collcheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn107 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collcirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collfinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.ColBibholdCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBibholdno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdBib = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdHolddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdHoldflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdHoldExpiredate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdQueue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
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
        Me.ColReturnallCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColReturnallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallItemfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallPatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallCirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnallFinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColReturnfineno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineItemfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colreturnfinepatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colreturnfinepatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineCirID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnfineFinID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colreturnfineuserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvReturnFine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvReturnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.dgvHardBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.dgvSoftBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.dgvPatronpay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dgvlostrFine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.dgvBibHold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tpReturn.SuspendLayout()
        Me.tpBorrow.SuspendLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpBlock.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.tpFine.SuspendLayout()
        Me.tpHold.SuspendLayout()
        Me.tpLost.SuspendLayout()
        CType(Me.dgvLost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPatron.SuspendLayout()
        Me.tpHistory.SuspendLayout()
        CType(Me.dgvReplayReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.cmuItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox4)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkreturnfine)
        Me.Panel2.Controls.Add(Me.dgvReturnFine)
        Me.Panel2.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'chkreturnfine
        '
        resources.ApplyResources(Me.chkreturnfine, "chkreturnfine")
        Me.chkreturnfine.Checked = True
        Me.chkreturnfine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkreturnfine.Name = "chkreturnfine"
        Me.chkreturnfine.UseVisualStyleBackColor = True
        '
        'dgvReturnFine
        '
        Me.dgvReturnFine.AllowUserToAddRows = False
        Me.dgvReturnFine.AllowUserToDeleteRows = False
        Me.dgvReturnFine.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvReturnFine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvReturnFine.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReturnFine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvReturnFine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReturnFine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColReturnfineCheck, Me.ColReturnfineno, Me.ColReturnfineItemid, Me.ColReturnfineBarcode, Me.ColReturnfineTitle, Me.ColReturnfineitemclass, Me.ColReturnfineCheckoutdate, Me.ColReturnfineduedate, Me.ColReturnfineItemfine, Me.colreturnfinepatroncode, Me.colreturnfinepatronname, Me.colrfineNote, Me.ColReturnfineCirID, Me.ColReturnfineFinID, Me.colreturnfineuserid})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvReturnFine.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.dgvReturnFine, "dgvReturnFine")
        Me.dgvReturnFine.MultiSelect = False
        Me.dgvReturnFine.Name = "dgvReturnFine"
        Me.dgvReturnFine.RowHeadersVisible = False
        Me.dgvReturnFine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.lbAmountAll)
        Me.Panel5.Controls.Add(Me.txtrefdocr)
        Me.Panel5.Controls.Add(Me.cbopaymenttyper)
        Me.Panel5.Controls.Add(Me.Label33)
        Me.Panel5.Controls.Add(Me.btnAllPay)
        Me.Panel5.Controls.Add(Me.Label22)
        Me.Panel5.Controls.Add(Me.Label23)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'lbAmountAll
        '
        resources.ApplyResources(Me.lbAmountAll, "lbAmountAll")
        Me.lbAmountAll.ForeColor = System.Drawing.Color.Red
        Me.lbAmountAll.Name = "lbAmountAll"
        Me.lbAmountAll.WaterMarkColor = System.Drawing.Color.Gray
        Me.lbAmountAll.WaterMarkText = "0.00"
        '
        'txtrefdocr
        '
        resources.ApplyResources(Me.txtrefdocr, "txtrefdocr")
        Me.txtrefdocr.Name = "txtrefdocr"
        Me.ToolTip1.SetToolTip(Me.txtrefdocr, resources.GetString("txtrefdocr.ToolTip"))
        '
        'cbopaymenttyper
        '
        Me.cbopaymenttyper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbopaymenttyper.FormattingEnabled = True
        resources.ApplyResources(Me.cbopaymenttyper, "cbopaymenttyper")
        Me.cbopaymenttyper.Name = "cbopaymenttyper"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'btnAllPay
        '
        Me.btnAllPay.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllPay.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnAllPay, "btnAllPay")
        Me.btnAllPay.ForeColor = System.Drawing.Color.Black
        Me.btnAllPay.Name = "btnAllPay"
        Me.btnAllPay.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvReturnAll)
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgvReturnAll
        '
        Me.dgvReturnAll.AllowUserToAddRows = False
        Me.dgvReturnAll.AllowUserToDeleteRows = False
        Me.dgvReturnAll.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvReturnAll.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvReturnAll.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReturnAll.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvReturnAll.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReturnAll.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColReturnallCheck, Me.ColReturnallno, Me.ColReturnallItemid, Me.ColReturnallBarcode, Me.ColReturnallCallno, Me.ColReturnallTitle, Me.ColReturnallitemclass, Me.ColReturnallCheckoutdate, Me.ColReturnallduedate, Me.ColReturnallItemfine, Me.ColReturnallPatroncode, Me.ColReturnallPatronname, Me.ColReturnallCirid, Me.ColReturnallFinid})
        resources.ApplyResources(Me.dgvReturnAll, "dgvReturnAll")
        Me.dgvReturnAll.MultiSelect = False
        Me.dgvReturnAll.Name = "dgvReturnAll"
        Me.dgvReturnAll.RowHeadersVisible = False
        Me.dgvReturnAll.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrintreturn})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbPrintreturn
        '
        Me.tsbPrintreturn.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbPrintreturn, "tsbPrintreturn")
        Me.tsbPrintreturn.Name = "tsbPrintreturn"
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
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox7)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel6)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.dgvHardBlock)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'dgvHardBlock
        '
        Me.dgvHardBlock.AllowUserToAddRows = False
        Me.dgvHardBlock.AllowUserToDeleteRows = False
        Me.dgvHardBlock.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvHardBlock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvHardBlock.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHardBlock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvHardBlock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHardBlock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHardBlockCheck, Me.ColHardBlockno, Me.ColHardBlockBlocktype, Me.ColHardBlockItemID, Me.ColHardBlockBarcode, Me.ColHardBlockTitle, Me.ColHardBlockItemClass, Me.ColHardBlockCheckoutdate, Me.ColHardBlockduedate})
        resources.ApplyResources(Me.dgvHardBlock, "dgvHardBlock")
        Me.dgvHardBlock.MultiSelect = False
        Me.dgvHardBlock.Name = "dgvHardBlock"
        Me.dgvHardBlock.RowHeadersVisible = False
        Me.dgvHardBlock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Panel7)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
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
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSoftBlock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvSoftBlock.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSoftBlock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvSoftBlock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSoftBlock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSoftBlockCheck, Me.ColSoftBlockno, Me.ColSoftBlockBlocktype, Me.ColSoftBlockItemid, Me.ColSoftBlockBarcode, Me.ColSoftBlockTitle, Me.ColSoftBlockItemClass, Me.ColSoftBlockCheckoutdate, Me.ColSoftBlockDuedate})
        resources.ApplyResources(Me.dgvSoftBlock, "dgvSoftBlock")
        Me.dgvSoftBlock.MultiSelect = False
        Me.dgvSoftBlock.Name = "dgvSoftBlock"
        Me.dgvSoftBlock.RowHeadersVisible = False
        Me.dgvSoftBlock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'SplitContainer4
        '
        resources.ApplyResources(Me.SplitContainer4, "SplitContainer4")
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.dgvPatronpay)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel4)
        Me.SplitContainer4.Panel1.Controls.Add(Me.chkpaycheckall)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.dgvlostrFine)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Panel12)
        '
        'dgvPatronpay
        '
        Me.dgvPatronpay.AllowUserToAddRows = False
        Me.dgvPatronpay.AllowUserToDeleteRows = False
        Me.dgvPatronpay.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPatronpay.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvPatronpay.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPatronpay.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvPatronpay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPatronpay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPatronpayCheck, Me.ColPatronpayno, Me.ColPatronpayitemid, Me.ColPatronpayBarcode, Me.ColPatronpayCallno, Me.ColPatronpayTitle, Me.ColPatronpayitemclass, Me.ColPatronpayduedate, Me.ColPatronpayreturndate, Me.ColPatronpayItemfine, Me.ColPatronpayCirid, Me.ColPatronpayFinID})
        resources.ApplyResources(Me.dgvPatronpay, "dgvPatronpay")
        Me.dgvPatronpay.MultiSelect = False
        Me.dgvPatronpay.Name = "dgvPatronpay"
        Me.dgvPatronpay.RowHeadersVisible = False
        Me.dgvPatronpay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtrefdoc)
        Me.Panel4.Controls.Add(Me.cboPaymenttype)
        Me.Panel4.Controls.Add(Me.btnSelectall)
        Me.Panel4.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel4.Controls.Add(Me.GroupBox3)
        Me.Panel4.Controls.Add(Me.btnNormalPay)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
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
        'btnSelectall
        '
        resources.ApplyResources(Me.btnSelectall, "btnSelectall")
        Me.btnSelectall.Name = "btnSelectall"
        Me.btnSelectall.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtrfine, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label24, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtamountpay, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 2, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtrfine
        '
        resources.ApplyResources(Me.txtrfine, "txtrfine")
        Me.txtrfine.Name = "txtrfine"
        Me.txtrfine.ReadOnly = True
        Me.txtrfine.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtrfine.WaterMarkText = "0.00"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtamountpay
        '
        resources.ApplyResources(Me.txtamountpay, "txtamountpay")
        Me.txtamountpay.Name = "txtamountpay"
        Me.txtamountpay.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtamountpay.WaterMarkText = "0.00"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'btnNormalPay
        '
        resources.ApplyResources(Me.btnNormalPay, "btnNormalPay")
        Me.btnNormalPay.Name = "btnNormalPay"
        Me.btnNormalPay.UseVisualStyleBackColor = True
        '
        'chkpaycheckall
        '
        resources.ApplyResources(Me.chkpaycheckall, "chkpaycheckall")
        Me.chkpaycheckall.Name = "chkpaycheckall"
        Me.chkpaycheckall.UseVisualStyleBackColor = True
        '
        'dgvlostrFine
        '
        Me.dgvlostrFine.AllowUserToAddRows = False
        Me.dgvlostrFine.AllowUserToDeleteRows = False
        Me.dgvlostrFine.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvlostrFine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvlostrFine.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvlostrFine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvlostrFine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvlostrFine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.collchk, Me.DataGridViewTextBoxColumn106, Me.collreturntype, Me.collitemid, Me.collbarcode, Me.collcallno, Me.colltitle, Me.collitemclass, Me.collduedate, Me.collcheckoutdate, Me.collfine, Me.DataGridViewTextBoxColumn107, Me.collcirid, Me.collfinid})
        resources.ApplyResources(Me.dgvlostrFine, "dgvlostrFine")
        Me.dgvlostrFine.MultiSelect = False
        Me.dgvlostrFine.Name = "dgvlostrFine"
        Me.dgvlostrFine.RowHeadersVisible = False
        Me.dgvlostrFine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'SplitContainer3
        '
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBox6)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox8)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Panel9)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.dgvItemHold)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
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
        Me.dgvItemHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColitemholdCheck, Me.Colitemholdno, Me.Colitemholditemid, Me.ColitemholdBarcode, Me.ColitemholdCallno, Me.ColitemholdTitle, Me.Colitemholditemclass, Me.ColitemholdHolddate, Me.ColitemholdHoldflag, Me.ColitemholdHoldExpiredate, Me.ColitemholdQueue})
        resources.ApplyResources(Me.dgvItemHold, "dgvItemHold")
        Me.dgvItemHold.MultiSelect = False
        Me.dgvItemHold.Name = "dgvItemHold"
        Me.dgvItemHold.RowHeadersVisible = False
        Me.dgvItemHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Panel10)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.dgvBibHold)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'dgvBibHold
        '
        Me.dgvBibHold.AllowUserToAddRows = False
        Me.dgvBibHold.AllowUserToDeleteRows = False
        Me.dgvBibHold.AllowUserToResizeRows = False
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBibHold.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvBibHold.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBibHold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.dgvBibHold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBibHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBibholdCheck, Me.ColBibholdno, Me.ColBibholdBib, Me.ColBibholdTitle, Me.ColBibholdHolddate, Me.ColBibholdHoldflag, Me.ColBibholdHoldExpiredate, Me.ColBibholdQueue})
        resources.ApplyResources(Me.dgvBibHold, "dgvBibHold")
        Me.dgvBibHold.MultiSelect = False
        Me.dgvBibHold.Name = "dgvBibHold"
        Me.dgvBibHold.RowHeadersVisible = False
        Me.dgvBibHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDateToday)
        Me.GroupBox1.Controls.Add(Me.BtnSearchPatron)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtPatronname)
        Me.GroupBox1.Controls.Add(Me.btnclearData)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtbarcode)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtDateToday
        '
        resources.ApplyResources(Me.txtDateToday, "txtDateToday")
        Me.txtDateToday.Name = "txtDateToday"
        Me.txtDateToday.ReadOnly = True
        '
        'BtnSearchPatron
        '
        Me.BtnSearchPatron.Image = My.Resources.Resources.FormSearch20
        resources.ApplyResources(Me.BtnSearchPatron, "BtnSearchPatron")
        Me.BtnSearchPatron.Name = "BtnSearchPatron"
        Me.ToolTip1.SetToolTip(Me.BtnSearchPatron, resources.GetString("BtnSearchPatron.ToolTip"))
        Me.BtnSearchPatron.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtPatronname
        '
        resources.ApplyResources(Me.txtPatronname, "txtPatronname")
        Me.txtPatronname.Name = "txtPatronname"
        Me.txtPatronname.ReadOnly = True
        '
        'btnclearData
        '
        resources.ApplyResources(Me.btnclearData, "btnclearData")
        Me.btnclearData.Image = My.Resources.Resources.FormClear20
        Me.btnclearData.Name = "btnclearData"
        Me.ToolTip1.SetToolTip(Me.btnclearData, resources.GetString("btnclearData.ToolTip"))
        Me.btnclearData.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtbarcode
        '
        Me.txtbarcode.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtbarcode, "txtbarcode")
        Me.txtbarcode.Name = "txtbarcode"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl2)
        Me.Panel1.Controls.Add(Me.Panel11)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tpReturn)
        Me.TabControl2.Controls.Add(Me.tpBorrow)
        Me.TabControl2.Controls.Add(Me.tpBlock)
        Me.TabControl2.Controls.Add(Me.tpFine)
        Me.TabControl2.Controls.Add(Me.tpHold)
        Me.TabControl2.Controls.Add(Me.tpLost)
        Me.TabControl2.Controls.Add(Me.tpPatron)
        Me.TabControl2.Controls.Add(Me.tpHistory)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.ImageList = Me.imglist16
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'tpReturn
        '
        Me.tpReturn.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.tpReturn, "tpReturn")
        Me.tpReturn.Name = "tpReturn"
        Me.tpReturn.UseVisualStyleBackColor = True
        '
        'tpBorrow
        '
        Me.tpBorrow.Controls.Add(Me.dgvBorrow)
        resources.ApplyResources(Me.tpBorrow, "tpBorrow")
        Me.tpBorrow.Name = "tpBorrow"
        Me.tpBorrow.UseVisualStyleBackColor = True
        '
        'dgvBorrow
        '
        Me.dgvBorrow.AllowUserToAddRows = False
        Me.dgvBorrow.AllowUserToDeleteRows = False
        Me.dgvBorrow.AllowUserToResizeRows = False
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBorrow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.dgvBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBorrownoCheck, Me.ColBorrowno, Me.ColBorrowItemID, Me.ColBorrowBarcode, Me.ColBorrowCallNo, Me.ColBorrowTitle, Me.ColBorrowItemclass, Me.ColBorrowCheckoutdate, Me.ColBorrowduedate, Me.ColBorrowrenew, Me.ColBorrowNote, Me.ColBorrowCirID, Me.ColBorrowFinID})
        resources.ApplyResources(Me.dgvBorrow, "dgvBorrow")
        Me.dgvBorrow.MultiSelect = False
        Me.dgvBorrow.Name = "dgvBorrow"
        Me.dgvBorrow.RowHeadersVisible = False
        Me.dgvBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tpBlock
        '
        Me.tpBlock.Controls.Add(Me.SplitContainer2)
        Me.tpBlock.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.tpBlock, "tpBlock")
        Me.tpBlock.Name = "tpBlock"
        Me.tpBlock.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel8.Controls.Add(Me.lbSumFine)
        Me.Panel8.Controls.Add(Me.lbPass)
        Me.Panel8.Controls.Add(Me.LbFinemax)
        Me.Panel8.Controls.Add(Me.Label15)
        Me.Panel8.Controls.Add(Me.Label18)
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.Label21)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'lbSumFine
        '
        resources.ApplyResources(Me.lbSumFine, "lbSumFine")
        Me.lbSumFine.Name = "lbSumFine"
        Me.lbSumFine.WaterMarkColor = System.Drawing.Color.Gray
        Me.lbSumFine.WaterMarkText = "0.00"
        '
        'lbPass
        '
        resources.ApplyResources(Me.lbPass, "lbPass")
        Me.lbPass.Name = "lbPass"
        Me.lbPass.WaterMarkColor = System.Drawing.Color.Gray
        Me.lbPass.WaterMarkText = "0.00"
        '
        'LbFinemax
        '
        resources.ApplyResources(Me.LbFinemax, "LbFinemax")
        Me.LbFinemax.Name = "LbFinemax"
        Me.LbFinemax.WaterMarkColor = System.Drawing.Color.Gray
        Me.LbFinemax.WaterMarkText = "0.00"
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
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Name = "Label19"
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
        'tpFine
        '
        Me.tpFine.Controls.Add(Me.SplitContainer4)
        resources.ApplyResources(Me.tpFine, "tpFine")
        Me.tpFine.Name = "tpFine"
        Me.tpFine.UseVisualStyleBackColor = True
        '
        'tpHold
        '
        Me.tpHold.Controls.Add(Me.SplitContainer3)
        resources.ApplyResources(Me.tpHold, "tpHold")
        Me.tpHold.Name = "tpHold"
        Me.tpHold.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLost.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        Me.dgvLost.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLost.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.dgvLost.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLost.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.collostcheck, Me.Collostno, Me.Collostitemid, Me.CollostBarcode, Me.CollostCallno, Me.CollostTitle, Me.Collostitemclass, Me.CollostCheckoutdate, Me.Collostduedate, Me.Collostinformdate, Me.CollostLostfine, Me.CollostCirid, Me.CollostFinid})
        resources.ApplyResources(Me.dgvLost, "dgvLost")
        Me.dgvLost.MultiSelect = False
        Me.dgvLost.Name = "dgvLost"
        Me.dgvLost.RowHeadersVisible = False
        Me.dgvLost.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tpPatron
        '
        Me.tpPatron.Controls.Add(Me.gbxPatron)
        resources.ApplyResources(Me.tpPatron, "tpPatron")
        Me.tpPatron.Name = "tpPatron"
        Me.tpPatron.UseVisualStyleBackColor = True
        '
        'gbxPatron
        '
        Me.gbxPatron.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.gbxPatron, "gbxPatron")
        Me.gbxPatron.Name = "gbxPatron"
        Me.gbxPatron.TabStop = False
        '
        'tpHistory
        '
        Me.tpHistory.Controls.Add(Me.dgvReplayReturn)
        Me.tpHistory.Controls.Add(Me.ToolStrip2)
        Me.tpHistory.Controls.Add(Me.Panel17)
        resources.ApplyResources(Me.tpHistory, "tpHistory")
        Me.tpHistory.Name = "tpHistory"
        Me.tpHistory.UseVisualStyleBackColor = True
        '
        'dgvReplayReturn
        '
        Me.dgvReplayReturn.AllowUserToAddRows = False
        Me.dgvReplayReturn.AllowUserToDeleteRows = False
        Me.dgvReplayReturn.AllowUserToResizeRows = False
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvReplayReturn.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.dgvReplayReturn.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReplayReturn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvReplayReturn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReplayReturn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.ColReplayreturnno, Me.ColReplayreturnitemid, Me.ColReplayreturnBarcode, Me.ColReplayreturnCallno, Me.ColReplayreturnTitle, Me.ColReplayreturnitemclass, Me.ColReplayreturnduedate, Me.ColReplayreturnReturndate, Me.ColReplayreturnItemfine, Me.ColReplayreturnfineremaining, Me.ColReplayreturnPatronname, Me.ColReplayreturnpatronid, Me.colhisnote, Me.ColReplayreturnCirid, Me.ColReplayreturnFinid})
        Me.dgvReplayReturn.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.dgvReplayReturn, "dgvReplayReturn")
        Me.dgvReplayReturn.MultiSelect = False
        Me.dgvReplayReturn.Name = "dgvReplayReturn"
        Me.dgvReplayReturn.RowHeadersVisible = False
        Me.dgvReplayReturn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        '
        'ColReplayreturnno
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColReplayreturnno.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.ColReplayreturnno, "ColReplayreturnno")
        Me.ColReplayreturnno.Name = "ColReplayreturnno"
        '
        'ColReplayreturnitemid
        '
        resources.ApplyResources(Me.ColReplayreturnitemid, "ColReplayreturnitemid")
        Me.ColReplayreturnitemid.Name = "ColReplayreturnitemid"
        '
        'ColReplayreturnBarcode
        '
        resources.ApplyResources(Me.ColReplayreturnBarcode, "ColReplayreturnBarcode")
        Me.ColReplayreturnBarcode.Name = "ColReplayreturnBarcode"
        Me.ColReplayreturnBarcode.ReadOnly = True
        '
        'ColReplayreturnCallno
        '
        resources.ApplyResources(Me.ColReplayreturnCallno, "ColReplayreturnCallno")
        Me.ColReplayreturnCallno.Name = "ColReplayreturnCallno"
        Me.ColReplayreturnCallno.ReadOnly = True
        '
        'ColReplayreturnTitle
        '
        resources.ApplyResources(Me.ColReplayreturnTitle, "ColReplayreturnTitle")
        Me.ColReplayreturnTitle.Name = "ColReplayreturnTitle"
        Me.ColReplayreturnTitle.ReadOnly = True
        '
        'ColReplayreturnitemclass
        '
        resources.ApplyResources(Me.ColReplayreturnitemclass, "ColReplayreturnitemclass")
        Me.ColReplayreturnitemclass.Name = "ColReplayreturnitemclass"
        Me.ColReplayreturnitemclass.ReadOnly = True
        '
        'ColReplayreturnduedate
        '
        resources.ApplyResources(Me.ColReplayreturnduedate, "ColReplayreturnduedate")
        Me.ColReplayreturnduedate.Name = "ColReplayreturnduedate"
        Me.ColReplayreturnduedate.ReadOnly = True
        '
        'ColReplayreturnReturndate
        '
        resources.ApplyResources(Me.ColReplayreturnReturndate, "ColReplayreturnReturndate")
        Me.ColReplayreturnReturndate.Name = "ColReplayreturnReturndate"
        Me.ColReplayreturnReturndate.ReadOnly = True
        '
        'ColReplayreturnItemfine
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColReplayreturnItemfine.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.ColReplayreturnItemfine, "ColReplayreturnItemfine")
        Me.ColReplayreturnItemfine.Name = "ColReplayreturnItemfine"
        Me.ColReplayreturnItemfine.ReadOnly = True
        '
        'ColReplayreturnfineremaining
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColReplayreturnfineremaining.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.ColReplayreturnfineremaining, "ColReplayreturnfineremaining")
        Me.ColReplayreturnfineremaining.Name = "ColReplayreturnfineremaining"
        Me.ColReplayreturnfineremaining.ReadOnly = True
        '
        'ColReplayreturnPatronname
        '
        resources.ApplyResources(Me.ColReplayreturnPatronname, "ColReplayreturnPatronname")
        Me.ColReplayreturnPatronname.Name = "ColReplayreturnPatronname"
        Me.ColReplayreturnPatronname.ReadOnly = True
        '
        'ColReplayreturnpatronid
        '
        resources.ApplyResources(Me.ColReplayreturnpatronid, "ColReplayreturnpatronid")
        Me.ColReplayreturnpatronid.Name = "ColReplayreturnpatronid"
        '
        'colhisnote
        '
        Me.colhisnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colhisnote, "colhisnote")
        Me.colhisnote.Name = "colhisnote"
        Me.colhisnote.ReadOnly = True
        '
        'ColReplayreturnCirid
        '
        resources.ApplyResources(Me.ColReplayreturnCirid, "ColReplayreturnCirid")
        Me.ColReplayreturnCirid.Name = "ColReplayreturnCirid"
        '
        'ColReplayreturnFinid
        '
        resources.ApplyResources(Me.ColReplayreturnFinid, "ColReplayreturnFinid")
        Me.ColReplayreturnFinid.Name = "ColReplayreturnFinid"
        '
        'ContextMenuStrip1
        '
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReplayreceipt, Me.mnuShowItem, Me.munShowPatron})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'mnuReplayreceipt
        '
        Me.mnuReplayreceipt.Image = My.Resources.Resources.Print16
        Me.mnuReplayreceipt.Name = "mnuReplayreceipt"
        resources.ApplyResources(Me.mnuReplayreceipt, "mnuReplayreceipt")
        '
        'mnuShowItem
        '
        Me.mnuShowItem.Image = My.Resources.Resources.Item16
        Me.mnuShowItem.Name = "mnuShowItem"
        resources.ApplyResources(Me.mnuShowItem, "mnuShowItem")
        '
        'munShowPatron
        '
        Me.munShowPatron.Image = My.Resources.Resources.Member16
        Me.munShowPatron.Name = "munShowPatron"
        resources.ApplyResources(Me.munShowPatron, "munShowPatron")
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
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel17.Controls.Add(Me.pnlProfile)
        Me.Panel17.Controls.Add(Me.Label41)
        Me.Panel17.Controls.Add(Me.Label42)
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.Name = "Panel17"
        '
        'pnlProfile
        '
        resources.ApplyResources(Me.pnlProfile, "pnlProfile")
        Me.pnlProfile.Name = "pnlProfile"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.ForeColor = System.Drawing.Color.RoyalBlue
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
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
        Me.imglist16.Images.SetKeyName(7, "rightarrow.png")
        Me.imglist16.Images.SetKeyName(8, "leftarrow1.png")
        Me.imglist16.Images.SetKeyName(9, "leftarrow2.png")
        Me.imglist16.Images.SetKeyName(10, "rightarrow2.png")
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel11.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblitemclassname, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblbtitle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblbibid, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblitemlocation, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcallno, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblbarcode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lblitemclassname
        '
        resources.ApplyResources(Me.lblitemclassname, "lblitemclassname")
        Me.lblitemclassname.Name = "lblitemclassname"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lblbtitle
        '
        resources.ApplyResources(Me.lblbtitle, "lblbtitle")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblbtitle, 5)
        Me.lblbtitle.Name = "lblbtitle"
        '
        'lblbibid
        '
        resources.ApplyResources(Me.lblbibid, "lblbibid")
        Me.lblbibid.Name = "lblbibid"
        '
        'lblitemlocation
        '
        resources.ApplyResources(Me.lblitemlocation, "lblitemlocation")
        Me.lblitemlocation.Name = "lblitemlocation"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblcallno
        '
        resources.ApplyResources(Me.lblcallno, "lblcallno")
        Me.lblcallno.Name = "lblcallno"
        '
        'lblbarcode
        '
        resources.ApplyResources(Me.lblbarcode, "lblbarcode")
        Me.lblbarcode.Name = "lblbarcode"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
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
        'DataGridViewTextBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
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
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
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
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        '
        'DataGridViewTextBoxColumn28
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn33.DefaultCellStyle = DataGridViewCellStyle34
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
        Me.DataGridViewTextBoxColumn41.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        Me.DataGridViewTextBoxColumn50.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        resources.ApplyResources(Me.DataGridViewTextBoxColumn57, "DataGridViewTextBoxColumn57")
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        '
        'DataGridViewTextBoxColumn58
        '
        Me.DataGridViewTextBoxColumn58.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        resources.ApplyResources(Me.DataGridViewTextBoxColumn61, "DataGridViewTextBoxColumn61")
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        '
        'DataGridViewTextBoxColumn62
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn62.DefaultCellStyle = DataGridViewCellStyle35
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
        Me.DataGridViewTextBoxColumn69.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        Me.DataGridViewTextBoxColumn77.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        'DataGridViewTextBoxColumn81
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn81, "DataGridViewTextBoxColumn81")
        Me.DataGridViewTextBoxColumn81.Name = "DataGridViewTextBoxColumn81"
        '
        'DataGridViewTextBoxColumn82
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn82, "DataGridViewTextBoxColumn82")
        Me.DataGridViewTextBoxColumn82.Name = "DataGridViewTextBoxColumn82"
        '
        'DataGridViewTextBoxColumn83
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn83, "DataGridViewTextBoxColumn83")
        Me.DataGridViewTextBoxColumn83.Name = "DataGridViewTextBoxColumn83"
        '
        'DataGridViewTextBoxColumn84
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn84, "DataGridViewTextBoxColumn84")
        Me.DataGridViewTextBoxColumn84.Name = "DataGridViewTextBoxColumn84"
        '
        'DataGridViewTextBoxColumn85
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn85, "DataGridViewTextBoxColumn85")
        Me.DataGridViewTextBoxColumn85.Name = "DataGridViewTextBoxColumn85"
        '
        'DataGridViewTextBoxColumn86
        '
        Me.DataGridViewTextBoxColumn86.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn86, "DataGridViewTextBoxColumn86")
        Me.DataGridViewTextBoxColumn86.Name = "DataGridViewTextBoxColumn86"
        '
        'DataGridViewTextBoxColumn87
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn87, "DataGridViewTextBoxColumn87")
        Me.DataGridViewTextBoxColumn87.Name = "DataGridViewTextBoxColumn87"
        '
        'DataGridViewTextBoxColumn88
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn88, "DataGridViewTextBoxColumn88")
        Me.DataGridViewTextBoxColumn88.Name = "DataGridViewTextBoxColumn88"
        '
        'DataGridViewTextBoxColumn89
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn89, "DataGridViewTextBoxColumn89")
        Me.DataGridViewTextBoxColumn89.Name = "DataGridViewTextBoxColumn89"
        '
        'DataGridViewTextBoxColumn90
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn90, "DataGridViewTextBoxColumn90")
        Me.DataGridViewTextBoxColumn90.Name = "DataGridViewTextBoxColumn90"
        '
        'DataGridViewTextBoxColumn91
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn91.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.DataGridViewTextBoxColumn91, "DataGridViewTextBoxColumn91")
        Me.DataGridViewTextBoxColumn91.Name = "DataGridViewTextBoxColumn91"
        '
        'DataGridViewTextBoxColumn92
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn92, "DataGridViewTextBoxColumn92")
        Me.DataGridViewTextBoxColumn92.Name = "DataGridViewTextBoxColumn92"
        '
        'DataGridViewTextBoxColumn93
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn93, "DataGridViewTextBoxColumn93")
        Me.DataGridViewTextBoxColumn93.Name = "DataGridViewTextBoxColumn93"
        '
        'DataGridViewTextBoxColumn94
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn94, "DataGridViewTextBoxColumn94")
        Me.DataGridViewTextBoxColumn94.Name = "DataGridViewTextBoxColumn94"
        '
        'DataGridViewTextBoxColumn95
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn95, "DataGridViewTextBoxColumn95")
        Me.DataGridViewTextBoxColumn95.Name = "DataGridViewTextBoxColumn95"
        '
        'DataGridViewTextBoxColumn96
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn96, "DataGridViewTextBoxColumn96")
        Me.DataGridViewTextBoxColumn96.Name = "DataGridViewTextBoxColumn96"
        '
        'DataGridViewTextBoxColumn97
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn97, "DataGridViewTextBoxColumn97")
        Me.DataGridViewTextBoxColumn97.Name = "DataGridViewTextBoxColumn97"
        '
        'DataGridViewTextBoxColumn98
        '
        Me.DataGridViewTextBoxColumn98.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn98, "DataGridViewTextBoxColumn98")
        Me.DataGridViewTextBoxColumn98.Name = "DataGridViewTextBoxColumn98"
        '
        'DataGridViewTextBoxColumn99
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn99, "DataGridViewTextBoxColumn99")
        Me.DataGridViewTextBoxColumn99.Name = "DataGridViewTextBoxColumn99"
        '
        'DataGridViewTextBoxColumn100
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn100, "DataGridViewTextBoxColumn100")
        Me.DataGridViewTextBoxColumn100.Name = "DataGridViewTextBoxColumn100"
        '
        'DataGridViewTextBoxColumn101
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn101, "DataGridViewTextBoxColumn101")
        Me.DataGridViewTextBoxColumn101.Name = "DataGridViewTextBoxColumn101"
        '
        'DataGridViewTextBoxColumn102
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn102, "DataGridViewTextBoxColumn102")
        Me.DataGridViewTextBoxColumn102.Name = "DataGridViewTextBoxColumn102"
        '
        'DataGridViewTextBoxColumn103
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn103, "DataGridViewTextBoxColumn103")
        Me.DataGridViewTextBoxColumn103.Name = "DataGridViewTextBoxColumn103"
        '
        'DataGridViewTextBoxColumn104
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn104, "DataGridViewTextBoxColumn104")
        Me.DataGridViewTextBoxColumn104.Name = "DataGridViewTextBoxColumn104"
        '
        'DataGridViewTextBoxColumn105
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn105, "DataGridViewTextBoxColumn105")
        Me.DataGridViewTextBoxColumn105.Name = "DataGridViewTextBoxColumn105"
        '
        'ColBorrownoCheck
        '
        resources.ApplyResources(Me.ColBorrownoCheck, "ColBorrownoCheck")
        Me.ColBorrownoCheck.Name = "ColBorrownoCheck"
        '
        'ColBorrowno
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColBorrowno.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.ColBorrowno, "ColBorrowno")
        Me.ColBorrowno.Name = "ColBorrowno"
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
        resources.ApplyResources(Me.ColBorrowNote, "ColBorrowNote")
        Me.ColBorrowNote.Name = "ColBorrowNote"
        Me.ColBorrowNote.ReadOnly = True
        '
        'ColBorrowCirID
        '
        resources.ApplyResources(Me.ColBorrowCirID, "ColBorrowCirID")
        Me.ColBorrowCirID.Name = "ColBorrowCirID"
        '
        'ColBorrowFinID
        '
        resources.ApplyResources(Me.ColBorrowFinID, "ColBorrowFinID")
        Me.ColBorrowFinID.Name = "ColBorrowFinID"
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
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColHardBlockno.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.ColHardBlockno, "ColHardBlockno")
        Me.ColHardBlockno.Name = "ColHardBlockno"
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
        'ColSoftBlockCheck
        '
        resources.ApplyResources(Me.ColSoftBlockCheck, "ColSoftBlockCheck")
        Me.ColSoftBlockCheck.Name = "ColSoftBlockCheck"
        Me.ColSoftBlockCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSoftBlockCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColSoftBlockno
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColSoftBlockno.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Me.ColSoftBlockno, "ColSoftBlockno")
        Me.ColSoftBlockno.Name = "ColSoftBlockno"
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
        'ColPatronpayCheck
        '
        Me.ColPatronpayCheck.FalseValue = "False"
        resources.ApplyResources(Me.ColPatronpayCheck, "ColPatronpayCheck")
        Me.ColPatronpayCheck.Name = "ColPatronpayCheck"
        Me.ColPatronpayCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPatronpayCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPatronpayCheck.TrueValue = "True"
        '
        'ColPatronpayno
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColPatronpayno.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.ColPatronpayno, "ColPatronpayno")
        Me.ColPatronpayno.Name = "ColPatronpayno"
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
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColPatronpayItemfine.DefaultCellStyle = DataGridViewCellStyle42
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
        'collchk
        '
        Me.collchk.FalseValue = "False"
        resources.ApplyResources(Me.collchk, "collchk")
        Me.collchk.Name = "collchk"
        Me.collchk.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.collchk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.collchk.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn106
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn106.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(Me.DataGridViewTextBoxColumn106, "DataGridViewTextBoxColumn106")
        Me.DataGridViewTextBoxColumn106.Name = "DataGridViewTextBoxColumn106"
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
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.collfine.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(Me.collfine, "collfine")
        Me.collfine.Name = "collfine"
        Me.collfine.ReadOnly = True
        '
        'DataGridViewTextBoxColumn107
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn107, "DataGridViewTextBoxColumn107")
        Me.DataGridViewTextBoxColumn107.Name = "DataGridViewTextBoxColumn107"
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
        'ColitemholdCheck
        '
        resources.ApplyResources(Me.ColitemholdCheck, "ColitemholdCheck")
        Me.ColitemholdCheck.Name = "ColitemholdCheck"
        Me.ColitemholdCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColitemholdCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Colitemholdno
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colitemholdno.DefaultCellStyle = DataGridViewCellStyle45
        resources.ApplyResources(Me.Colitemholdno, "Colitemholdno")
        Me.Colitemholdno.Name = "Colitemholdno"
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
        resources.ApplyResources(Me.ColitemholdQueue, "ColitemholdQueue")
        Me.ColitemholdQueue.Name = "ColitemholdQueue"
        Me.ColitemholdQueue.ReadOnly = True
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
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColBibholdno.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(Me.ColBibholdno, "ColBibholdno")
        Me.ColBibholdno.Name = "ColBibholdno"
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
        resources.ApplyResources(Me.ColBibholdQueue, "ColBibholdQueue")
        Me.ColBibholdQueue.Name = "ColBibholdQueue"
        Me.ColBibholdQueue.ReadOnly = True
        '
        'collostcheck
        '
        resources.ApplyResources(Me.collostcheck, "collostcheck")
        Me.collostcheck.Name = "collostcheck"
        '
        'Collostno
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Collostno.DefaultCellStyle = DataGridViewCellStyle47
        resources.ApplyResources(Me.Collostno, "Collostno")
        Me.Collostno.Name = "Collostno"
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
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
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
        'ColReturnallCheck
        '
        Me.ColReturnallCheck.Frozen = True
        resources.ApplyResources(Me.ColReturnallCheck, "ColReturnallCheck")
        Me.ColReturnallCheck.Name = "ColReturnallCheck"
        Me.ColReturnallCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColReturnallCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColReturnallno
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColReturnallno.DefaultCellStyle = DataGridViewCellStyle49
        Me.ColReturnallno.Frozen = True
        resources.ApplyResources(Me.ColReturnallno, "ColReturnallno")
        Me.ColReturnallno.Name = "ColReturnallno"
        '
        'ColReturnallItemid
        '
        resources.ApplyResources(Me.ColReturnallItemid, "ColReturnallItemid")
        Me.ColReturnallItemid.Name = "ColReturnallItemid"
        '
        'ColReturnallBarcode
        '
        Me.ColReturnallBarcode.Frozen = True
        resources.ApplyResources(Me.ColReturnallBarcode, "ColReturnallBarcode")
        Me.ColReturnallBarcode.Name = "ColReturnallBarcode"
        Me.ColReturnallBarcode.ReadOnly = True
        '
        'ColReturnallCallno
        '
        Me.ColReturnallCallno.Frozen = True
        resources.ApplyResources(Me.ColReturnallCallno, "ColReturnallCallno")
        Me.ColReturnallCallno.Name = "ColReturnallCallno"
        Me.ColReturnallCallno.ReadOnly = True
        '
        'ColReturnallTitle
        '
        Me.ColReturnallTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColReturnallTitle, "ColReturnallTitle")
        Me.ColReturnallTitle.Name = "ColReturnallTitle"
        Me.ColReturnallTitle.ReadOnly = True
        '
        'ColReturnallitemclass
        '
        resources.ApplyResources(Me.ColReturnallitemclass, "ColReturnallitemclass")
        Me.ColReturnallitemclass.Name = "ColReturnallitemclass"
        Me.ColReturnallitemclass.ReadOnly = True
        '
        'ColReturnallCheckoutdate
        '
        resources.ApplyResources(Me.ColReturnallCheckoutdate, "ColReturnallCheckoutdate")
        Me.ColReturnallCheckoutdate.Name = "ColReturnallCheckoutdate"
        Me.ColReturnallCheckoutdate.ReadOnly = True
        '
        'ColReturnallduedate
        '
        resources.ApplyResources(Me.ColReturnallduedate, "ColReturnallduedate")
        Me.ColReturnallduedate.Name = "ColReturnallduedate"
        Me.ColReturnallduedate.ReadOnly = True
        '
        'ColReturnallItemfine
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColReturnallItemfine.DefaultCellStyle = DataGridViewCellStyle50
        resources.ApplyResources(Me.ColReturnallItemfine, "ColReturnallItemfine")
        Me.ColReturnallItemfine.Name = "ColReturnallItemfine"
        Me.ColReturnallItemfine.ReadOnly = True
        '
        'ColReturnallPatroncode
        '
        resources.ApplyResources(Me.ColReturnallPatroncode, "ColReturnallPatroncode")
        Me.ColReturnallPatroncode.Name = "ColReturnallPatroncode"
        '
        'ColReturnallPatronname
        '
        Me.ColReturnallPatronname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.ColReturnallPatronname, "ColReturnallPatronname")
        Me.ColReturnallPatronname.Name = "ColReturnallPatronname"
        Me.ColReturnallPatronname.ReadOnly = True
        '
        'ColReturnallCirid
        '
        resources.ApplyResources(Me.ColReturnallCirid, "ColReturnallCirid")
        Me.ColReturnallCirid.Name = "ColReturnallCirid"
        '
        'ColReturnallFinid
        '
        resources.ApplyResources(Me.ColReturnallFinid, "ColReturnallFinid")
        Me.ColReturnallFinid.Name = "ColReturnallFinid"
        '
        'ColReturnfineCheck
        '
        Me.ColReturnfineCheck.FalseValue = "False"
        resources.ApplyResources(Me.ColReturnfineCheck, "ColReturnfineCheck")
        Me.ColReturnfineCheck.Name = "ColReturnfineCheck"
        Me.ColReturnfineCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColReturnfineCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColReturnfineCheck.TrueValue = "True"
        '
        'ColReturnfineno
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColReturnfineno.DefaultCellStyle = DataGridViewCellStyle51
        resources.ApplyResources(Me.ColReturnfineno, "ColReturnfineno")
        Me.ColReturnfineno.Name = "ColReturnfineno"
        '
        'ColReturnfineItemid
        '
        resources.ApplyResources(Me.ColReturnfineItemid, "ColReturnfineItemid")
        Me.ColReturnfineItemid.Name = "ColReturnfineItemid"
        '
        'ColReturnfineBarcode
        '
        resources.ApplyResources(Me.ColReturnfineBarcode, "ColReturnfineBarcode")
        Me.ColReturnfineBarcode.Name = "ColReturnfineBarcode"
        Me.ColReturnfineBarcode.ReadOnly = True
        '
        'ColReturnfineTitle
        '
        Me.ColReturnfineTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColReturnfineTitle, "ColReturnfineTitle")
        Me.ColReturnfineTitle.Name = "ColReturnfineTitle"
        Me.ColReturnfineTitle.ReadOnly = True
        '
        'ColReturnfineitemclass
        '
        resources.ApplyResources(Me.ColReturnfineitemclass, "ColReturnfineitemclass")
        Me.ColReturnfineitemclass.Name = "ColReturnfineitemclass"
        Me.ColReturnfineitemclass.ReadOnly = True
        '
        'ColReturnfineCheckoutdate
        '
        resources.ApplyResources(Me.ColReturnfineCheckoutdate, "ColReturnfineCheckoutdate")
        Me.ColReturnfineCheckoutdate.Name = "ColReturnfineCheckoutdate"
        Me.ColReturnfineCheckoutdate.ReadOnly = True
        '
        'ColReturnfineduedate
        '
        resources.ApplyResources(Me.ColReturnfineduedate, "ColReturnfineduedate")
        Me.ColReturnfineduedate.Name = "ColReturnfineduedate"
        Me.ColReturnfineduedate.ReadOnly = True
        '
        'ColReturnfineItemfine
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColReturnfineItemfine.DefaultCellStyle = DataGridViewCellStyle52
        resources.ApplyResources(Me.ColReturnfineItemfine, "ColReturnfineItemfine")
        Me.ColReturnfineItemfine.Name = "ColReturnfineItemfine"
        Me.ColReturnfineItemfine.ReadOnly = True
        '
        'colreturnfinepatroncode
        '
        resources.ApplyResources(Me.colreturnfinepatroncode, "colreturnfinepatroncode")
        Me.colreturnfinepatroncode.Name = "colreturnfinepatroncode"
        '
        'colreturnfinepatronname
        '
        Me.colreturnfinepatronname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colreturnfinepatronname, "colreturnfinepatronname")
        Me.colreturnfinepatronname.Name = "colreturnfinepatronname"
        Me.colreturnfinepatronname.ReadOnly = True
        '
        'colrfineNote
        '
        resources.ApplyResources(Me.colrfineNote, "colrfineNote")
        Me.colrfineNote.Name = "colrfineNote"
        Me.colrfineNote.ReadOnly = True
        '
        'ColReturnfineCirID
        '
        resources.ApplyResources(Me.ColReturnfineCirID, "ColReturnfineCirID")
        Me.ColReturnfineCirID.Name = "ColReturnfineCirID"
        '
        'ColReturnfineFinID
        '
        resources.ApplyResources(Me.ColReturnfineFinID, "ColReturnfineFinID")
        Me.ColReturnfineFinID.Name = "ColReturnfineFinID"
        '
        'colreturnfineuserid
        '
        resources.ApplyResources(Me.colreturnfineuserid, "colreturnfineuserid")
        Me.colreturnfineuserid.Name = "colreturnfineuserid"
        Me.colreturnfineuserid.ReadOnly = True
        '
        'FrmCirReturn
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmCirReturn"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvReturnFine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvReturnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.dgvHardBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.dgvSoftBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.dgvPatronpay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.dgvlostrFine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        CType(Me.dgvBibHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tpReturn.ResumeLayout(False)
        Me.tpBorrow.ResumeLayout(False)
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpBlock.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.tpFine.ResumeLayout(False)
        Me.tpHold.ResumeLayout(False)
        Me.tpLost.ResumeLayout(False)
        CType(Me.dgvLost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPatron.ResumeLayout(False)
        Me.tpHistory.ResumeLayout(False)
        Me.tpHistory.PerformLayout()
        CType(Me.dgvReplayReturn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.cmuItem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuShowItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents munShowPatron As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cboRowPerPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnLastPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmudisplayitem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn74 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn79 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn80 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn81 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn82 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn83 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn84 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn85 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn86 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn87 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn88 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn89 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn90 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn91 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn92 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn93 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn94 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn95 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn96 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn97 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn98 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn99 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn101 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn102 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn103 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn104 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn105 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
