Partial Class FrmCirLostItem
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirLostItem))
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvCheckout = New System.Windows.Forms.DataGridView()
        Me.colCheckoutCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colCheckoutno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckouttitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutcheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInformLost = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colCheckoutCirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutfinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutcollection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtPriceLost = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lbFineLost = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LbMsg = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.Label()
        Me.LbCallNo = New System.Windows.Forms.Label()
        Me.txtItemClass = New System.Windows.Forms.Label()
        Me.lbcollection = New System.Windows.Forms.Label()
        Me.lbItemName = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.btninfclear = New System.Windows.Forms.Button()
        Me.tsbInformLost = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvlost = New System.Windows.Forms.DataGridView()
        Me.collostcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.collostno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collosttitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostinformdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLostitemfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLostitemprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.collostcirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostmfinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostcollection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collostid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbMultiply = New System.Windows.Forms.Label()
        Me.lbshowprice = New System.Windows.Forms.Label()
        Me.lbL2fee = New System.Windows.Forms.Label()
        Me.lbFine = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbL3itemfine = New System.Windows.Forms.Label()
        Me.lbMulNotFind = New System.Windows.Forms.Label()
        Me.lbFineSum = New System.Windows.Forms.Label()
        Me.lbL1baht = New System.Windows.Forms.Label()
        Me.lbL2baht = New System.Windows.Forms.Label()
        Me.lbfee = New System.Windows.Forms.TextBox()
        Me.lbBaht4 = New System.Windows.Forms.Label()
        Me.lbL3Baht = New System.Windows.Forms.Label()
        Me.lbL1price = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbtFound = New System.Windows.Forms.RadioButton()
        Me.rbtLibAcq = New System.Windows.Forms.RadioButton()
        Me.rbtBuy = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtlostbarcode = New System.Windows.Forms.Label()
        Me.lblostcallno = New System.Windows.Forms.Label()
        Me.lblostitemclass = New System.Windows.Forms.Label()
        Me.lblostcollection = New System.Windows.Forms.Label()
        Me.txtlostTitle = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtrefdoc = New BelsaVik.WaterMarkTextBox()
        Me.cboPaymenttype = New System.Windows.Forms.ComboBox()
        Me.btnOtherPay = New System.Windows.Forms.Button()
        Me.btnPrintReturn = New System.Windows.Forms.Button()
        Me.btnPayLost = New System.Windows.Forms.Button()
        Me.btnCancelNotfound = New System.Windows.Forms.Button()
        Me.gbxSearchPatron = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblres = New System.Windows.Forms.Label()
        Me.btnPatronOk = New System.Windows.Forms.Button()
        Me.txtPatroncode = New System.Windows.Forms.TextBox()
        Me.gbxPatron = New System.Windows.Forms.GroupBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tpBorrow = New System.Windows.Forms.TabPage()
        Me.tpinformlost = New System.Windows.Forms.TabPage()
        Me.tplosthistory = New System.Windows.Forms.TabPage()
        Me.dgvlosthistory = New System.Windows.Forms.DataGridView()
        Me.colhischeck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colhisno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhiscallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhistitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhischeckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisinformdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisclosedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisclosetype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhislostfee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisitemfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisTotalpay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisitemclassid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisauthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhisedition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhispublisher = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhispubyear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collosthisnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhispaytype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colhiscirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colfinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbCheckoutHistory = New System.Windows.Forms.ToolStripButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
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
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvCheckout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvlost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.gbxSearchPatron.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tpBorrow.SuspendLayout()
        Me.tpinformlost.SuspendLayout()
        Me.tplosthistory.SuspendLayout()
        CType(Me.dgvlosthistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel10)
        Me.pnlBackground.Controls.Add(Me.Panel9)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel13)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.dgvCheckout)
        Me.Panel4.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'dgvCheckout
        '
        Me.dgvCheckout.AllowUserToAddRows = False
        Me.dgvCheckout.AllowUserToDeleteRows = False
        Me.dgvCheckout.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCheckout.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCheckout.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCheckout.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCheckout.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCheckout.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheckoutCheck, Me.colCheckoutno, Me.colCheckoutitemid, Me.colCheckoutBarcode, Me.colCheckoutCallno, Me.colCheckouttitle, Me.colCheckoutitemclass, Me.colCheckoutcheckoutdate, Me.colCheckoutduedate, Me.colCheckoutNote, Me.colInformLost, Me.colCheckoutCirid, Me.colCheckoutfinid, Me.colCheckoutcollection})
        resources.ApplyResources(Me.dgvCheckout, "dgvCheckout")
        Me.dgvCheckout.MultiSelect = False
        Me.dgvCheckout.Name = "dgvCheckout"
        Me.dgvCheckout.RowHeadersVisible = False
        Me.dgvCheckout.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colCheckoutCheck
        '
        Me.colCheckoutCheck.FalseValue = "False"
        resources.ApplyResources(Me.colCheckoutCheck, "colCheckoutCheck")
        Me.colCheckoutCheck.Name = "colCheckoutCheck"
        Me.colCheckoutCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCheckoutCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colCheckoutCheck.TrueValue = "True"
        '
        'colCheckoutno
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCheckoutno.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.colCheckoutno, "colCheckoutno")
        Me.colCheckoutno.Name = "colCheckoutno"
        Me.colCheckoutno.ReadOnly = True
        '
        'colCheckoutitemid
        '
        resources.ApplyResources(Me.colCheckoutitemid, "colCheckoutitemid")
        Me.colCheckoutitemid.Name = "colCheckoutitemid"
        '
        'colCheckoutBarcode
        '
        resources.ApplyResources(Me.colCheckoutBarcode, "colCheckoutBarcode")
        Me.colCheckoutBarcode.Name = "colCheckoutBarcode"
        Me.colCheckoutBarcode.ReadOnly = True
        '
        'colCheckoutCallno
        '
        resources.ApplyResources(Me.colCheckoutCallno, "colCheckoutCallno")
        Me.colCheckoutCallno.Name = "colCheckoutCallno"
        Me.colCheckoutCallno.ReadOnly = True
        '
        'colCheckouttitle
        '
        resources.ApplyResources(Me.colCheckouttitle, "colCheckouttitle")
        Me.colCheckouttitle.Name = "colCheckouttitle"
        Me.colCheckouttitle.ReadOnly = True
        '
        'colCheckoutitemclass
        '
        resources.ApplyResources(Me.colCheckoutitemclass, "colCheckoutitemclass")
        Me.colCheckoutitemclass.Name = "colCheckoutitemclass"
        Me.colCheckoutitemclass.ReadOnly = True
        '
        'colCheckoutcheckoutdate
        '
        resources.ApplyResources(Me.colCheckoutcheckoutdate, "colCheckoutcheckoutdate")
        Me.colCheckoutcheckoutdate.Name = "colCheckoutcheckoutdate"
        Me.colCheckoutcheckoutdate.ReadOnly = True
        '
        'colCheckoutduedate
        '
        resources.ApplyResources(Me.colCheckoutduedate, "colCheckoutduedate")
        Me.colCheckoutduedate.Name = "colCheckoutduedate"
        Me.colCheckoutduedate.ReadOnly = True
        '
        'colCheckoutNote
        '
        Me.colCheckoutNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colCheckoutNote, "colCheckoutNote")
        Me.colCheckoutNote.Name = "colCheckoutNote"
        Me.colCheckoutNote.ReadOnly = True
        '
        'colInformLost
        '
        resources.ApplyResources(Me.colInformLost, "colInformLost")
        Me.colInformLost.Name = "colInformLost"
        Me.colInformLost.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colInformLost.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colCheckoutCirid
        '
        resources.ApplyResources(Me.colCheckoutCirid, "colCheckoutCirid")
        Me.colCheckoutCirid.Name = "colCheckoutCirid"
        '
        'colCheckoutfinid
        '
        resources.ApplyResources(Me.colCheckoutfinid, "colCheckoutfinid")
        Me.colCheckoutfinid.Name = "colCheckoutfinid"
        '
        'colCheckoutcollection
        '
        resources.ApplyResources(Me.colCheckoutcollection, "colCheckoutcollection")
        Me.colCheckoutcollection.Name = "colCheckoutcollection"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPriceLost, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label33, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbFineLost, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LbMsg, 1, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'txtPriceLost
        '
        resources.ApplyResources(Me.txtPriceLost, "txtPriceLost")
        Me.txtPriceLost.BackColor = System.Drawing.Color.White
        Me.txtPriceLost.Name = "txtPriceLost"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'lbFineLost
        '
        resources.ApplyResources(Me.lbFineLost, "lbFineLost")
        Me.lbFineLost.BackColor = System.Drawing.SystemColors.Window
        Me.lbFineLost.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbFineLost.Name = "lbFineLost"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'LbMsg
        '
        resources.ApplyResources(Me.LbMsg, "LbMsg")
        Me.LbMsg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.SetColumnSpan(Me.LbMsg, 3)
        Me.LbMsg.ForeColor = System.Drawing.Color.Red
        Me.LbMsg.Name = "LbMsg"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBarcode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LbCallNo, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtItemClass, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbcollection, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbItemName, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtBarcode
        '
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.BackColor = System.Drawing.Color.Transparent
        Me.txtBarcode.Name = "txtBarcode"
        '
        'LbCallNo
        '
        resources.ApplyResources(Me.LbCallNo, "LbCallNo")
        Me.LbCallNo.BackColor = System.Drawing.Color.Transparent
        Me.LbCallNo.Name = "LbCallNo"
        '
        'txtItemClass
        '
        resources.ApplyResources(Me.txtItemClass, "txtItemClass")
        Me.txtItemClass.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtItemClass, 2)
        Me.txtItemClass.Name = "txtItemClass"
        '
        'lbcollection
        '
        resources.ApplyResources(Me.lbcollection, "lbcollection")
        Me.lbcollection.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.lbcollection, 2)
        Me.lbcollection.Name = "lbcollection"
        '
        'lbItemName
        '
        resources.ApplyResources(Me.lbItemName, "lbItemName")
        Me.lbItemName.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.lbItemName, 4)
        Me.lbItemName.Name = "lbItemName"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel13.Controls.Add(Me.btninfclear)
        Me.Panel13.Controls.Add(Me.tsbInformLost)
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Name = "Panel13"
        '
        'btninfclear
        '
        resources.ApplyResources(Me.btninfclear, "btninfclear")
        Me.btninfclear.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btninfclear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btninfclear.ForeColor = System.Drawing.Color.Black
        Me.btninfclear.Image = My.Resources.Resources.Save32
        Me.btninfclear.Name = "btninfclear"
        Me.btninfclear.UseVisualStyleBackColor = False
        '
        'tsbInformLost
        '
        resources.ApplyResources(Me.tsbInformLost, "tsbInformLost")
        Me.tsbInformLost.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tsbInformLost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tsbInformLost.ForeColor = System.Drawing.Color.Black
        Me.tsbInformLost.Image = My.Resources.Resources.Save32
        Me.tsbInformLost.Name = "tsbInformLost"
        Me.tsbInformLost.UseVisualStyleBackColor = False
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel1)
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.dgvlost)
        Me.Panel3.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgvlost
        '
        Me.dgvlost.AllowUserToAddRows = False
        Me.dgvlost.AllowUserToDeleteRows = False
        Me.dgvlost.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvlost.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvlost.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvlost.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvlost.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvlost.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.collostcheck, Me.collostno, Me.collostitemid, Me.collostbarcode, Me.collostCallno, Me.collosttitle, Me.collostitemclass, Me.collostCheckoutdate, Me.collostduedate, Me.collostinformdate, Me.colLostitemfine, Me.colLostitemprice, Me.collostnote, Me.collostDel, Me.collostcirid, Me.collostmfinid, Me.collostcollection, Me.collostid})
        resources.ApplyResources(Me.dgvlost, "dgvlost")
        Me.dgvlost.MultiSelect = False
        Me.dgvlost.Name = "dgvlost"
        Me.dgvlost.RowHeadersVisible = False
        Me.dgvlost.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'collostcheck
        '
        Me.collostcheck.FalseValue = "False"
        resources.ApplyResources(Me.collostcheck, "collostcheck")
        Me.collostcheck.Name = "collostcheck"
        Me.collostcheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.collostcheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.collostcheck.TrueValue = "True"
        '
        'collostno
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.collostno.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.collostno, "collostno")
        Me.collostno.Name = "collostno"
        Me.collostno.ReadOnly = True
        '
        'collostitemid
        '
        resources.ApplyResources(Me.collostitemid, "collostitemid")
        Me.collostitemid.Name = "collostitemid"
        '
        'collostbarcode
        '
        resources.ApplyResources(Me.collostbarcode, "collostbarcode")
        Me.collostbarcode.Name = "collostbarcode"
        Me.collostbarcode.ReadOnly = True
        '
        'collostCallno
        '
        resources.ApplyResources(Me.collostCallno, "collostCallno")
        Me.collostCallno.Name = "collostCallno"
        Me.collostCallno.ReadOnly = True
        '
        'collosttitle
        '
        resources.ApplyResources(Me.collosttitle, "collosttitle")
        Me.collosttitle.Name = "collosttitle"
        Me.collosttitle.ReadOnly = True
        '
        'collostitemclass
        '
        resources.ApplyResources(Me.collostitemclass, "collostitemclass")
        Me.collostitemclass.Name = "collostitemclass"
        Me.collostitemclass.ReadOnly = True
        '
        'collostCheckoutdate
        '
        resources.ApplyResources(Me.collostCheckoutdate, "collostCheckoutdate")
        Me.collostCheckoutdate.Name = "collostCheckoutdate"
        Me.collostCheckoutdate.ReadOnly = True
        '
        'collostduedate
        '
        resources.ApplyResources(Me.collostduedate, "collostduedate")
        Me.collostduedate.Name = "collostduedate"
        Me.collostduedate.ReadOnly = True
        '
        'collostinformdate
        '
        resources.ApplyResources(Me.collostinformdate, "collostinformdate")
        Me.collostinformdate.Name = "collostinformdate"
        Me.collostinformdate.ReadOnly = True
        '
        'colLostitemfine
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colLostitemfine.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.colLostitemfine, "colLostitemfine")
        Me.colLostitemfine.Name = "colLostitemfine"
        Me.colLostitemfine.ReadOnly = True
        '
        'colLostitemprice
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colLostitemprice.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.colLostitemprice, "colLostitemprice")
        Me.colLostitemprice.Name = "colLostitemprice"
        Me.colLostitemprice.ReadOnly = True
        '
        'collostnote
        '
        Me.collostnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.collostnote, "collostnote")
        Me.collostnote.Name = "collostnote"
        Me.collostnote.ReadOnly = True
        '
        'collostDel
        '
        resources.ApplyResources(Me.collostDel, "collostDel")
        Me.collostDel.Image = My.Resources.Resources.GridDelete16
        Me.collostDel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.collostDel.Name = "collostDel"
        Me.collostDel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.collostDel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'collostcirid
        '
        resources.ApplyResources(Me.collostcirid, "collostcirid")
        Me.collostcirid.Name = "collostcirid"
        '
        'collostmfinid
        '
        resources.ApplyResources(Me.collostmfinid, "collostmfinid")
        Me.collostmfinid.Name = "collostmfinid"
        '
        'collostcollection
        '
        resources.ApplyResources(Me.collostcollection, "collostcollection")
        Me.collostcollection.Name = "collostcollection"
        '
        'collostid
        '
        resources.ApplyResources(Me.collostid, "collostid")
        Me.collostid.Name = "collostid"
        Me.collostid.ReadOnly = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel8.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Name = "Label10"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel12)
        Me.Panel1.Controls.Add(Me.Panel11)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.GroupBox3)
        Me.Panel12.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox3.Controls.Add(Me.Panel6)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel6.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lbMultiply, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbshowprice, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbL2fee, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbFine, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lbL3itemfine, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lbMulNotFind, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbFineSum, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lbL1baht, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbL2baht, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbfee, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbBaht4, 4, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lbL3Baht, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lbL1price, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lbMultiply
        '
        resources.ApplyResources(Me.lbMultiply, "lbMultiply")
        Me.lbMultiply.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbMultiply.ForeColor = System.Drawing.Color.Blue
        Me.lbMultiply.Name = "lbMultiply"
        '
        'lbshowprice
        '
        resources.ApplyResources(Me.lbshowprice, "lbshowprice")
        Me.lbshowprice.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbshowprice.ForeColor = System.Drawing.Color.Blue
        Me.lbshowprice.Name = "lbshowprice"
        '
        'lbL2fee
        '
        resources.ApplyResources(Me.lbL2fee, "lbL2fee")
        Me.TableLayoutPanel3.SetColumnSpan(Me.lbL2fee, 3)
        Me.lbL2fee.Name = "lbL2fee"
        '
        'lbFine
        '
        resources.ApplyResources(Me.lbFine, "lbFine")
        Me.lbFine.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbFine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbFine.Name = "lbFine"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label14, 3)
        Me.Label14.Name = "Label14"
        '
        'lbL3itemfine
        '
        resources.ApplyResources(Me.lbL3itemfine, "lbL3itemfine")
        Me.TableLayoutPanel3.SetColumnSpan(Me.lbL3itemfine, 3)
        Me.lbL3itemfine.Name = "lbL3itemfine"
        '
        'lbMulNotFind
        '
        resources.ApplyResources(Me.lbMulNotFind, "lbMulNotFind")
        Me.lbMulNotFind.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbMulNotFind.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbMulNotFind.Name = "lbMulNotFind"
        '
        'lbFineSum
        '
        resources.ApplyResources(Me.lbFineSum, "lbFineSum")
        Me.lbFineSum.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbFineSum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbFineSum.Name = "lbFineSum"
        '
        'lbL1baht
        '
        resources.ApplyResources(Me.lbL1baht, "lbL1baht")
        Me.lbL1baht.Name = "lbL1baht"
        '
        'lbL2baht
        '
        resources.ApplyResources(Me.lbL2baht, "lbL2baht")
        Me.lbL2baht.Name = "lbL2baht"
        '
        'lbfee
        '
        resources.ApplyResources(Me.lbfee, "lbfee")
        Me.lbfee.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbfee.Name = "lbfee"
        '
        'lbBaht4
        '
        resources.ApplyResources(Me.lbBaht4, "lbBaht4")
        Me.lbBaht4.Name = "lbBaht4"
        '
        'lbL3Baht
        '
        resources.ApplyResources(Me.lbL3Baht, "lbL3Baht")
        Me.lbL3Baht.Name = "lbL3Baht"
        '
        'lbL1price
        '
        resources.ApplyResources(Me.lbL1price, "lbL1price")
        Me.lbL1price.Name = "lbL1price"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.rbtFound, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.rbtLibAcq, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.rbtBuy, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'rbtFound
        '
        resources.ApplyResources(Me.rbtFound, "rbtFound")
        Me.rbtFound.Name = "rbtFound"
        Me.rbtFound.TabStop = True
        Me.rbtFound.UseVisualStyleBackColor = True
        '
        'rbtLibAcq
        '
        resources.ApplyResources(Me.rbtLibAcq, "rbtLibAcq")
        Me.rbtLibAcq.Checked = True
        Me.rbtLibAcq.Name = "rbtLibAcq"
        Me.rbtLibAcq.TabStop = True
        Me.rbtLibAcq.UseVisualStyleBackColor = True
        '
        'rbtBuy
        '
        resources.ApplyResources(Me.rbtBuy, "rbtBuy")
        Me.rbtBuy.Name = "rbtBuy"
        Me.rbtBuy.TabStop = True
        Me.rbtBuy.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label27, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label32, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label31, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtlostbarcode, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblostcallno, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblostitemclass, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblostcollection, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtlostTitle, 1, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtlostbarcode
        '
        resources.ApplyResources(Me.txtlostbarcode, "txtlostbarcode")
        Me.txtlostbarcode.BackColor = System.Drawing.Color.Transparent
        Me.txtlostbarcode.Name = "txtlostbarcode"
        '
        'lblostcallno
        '
        resources.ApplyResources(Me.lblostcallno, "lblostcallno")
        Me.lblostcallno.BackColor = System.Drawing.Color.Transparent
        Me.lblostcallno.Name = "lblostcallno"
        '
        'lblostitemclass
        '
        resources.ApplyResources(Me.lblostitemclass, "lblostitemclass")
        Me.lblostitemclass.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.SetColumnSpan(Me.lblostitemclass, 2)
        Me.lblostitemclass.Name = "lblostitemclass"
        '
        'lblostcollection
        '
        resources.ApplyResources(Me.lblostcollection, "lblostcollection")
        Me.lblostcollection.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.SetColumnSpan(Me.lblostcollection, 2)
        Me.lblostcollection.Name = "lblostcollection"
        '
        'txtlostTitle
        '
        resources.ApplyResources(Me.txtlostTitle, "txtlostTitle")
        Me.txtlostTitle.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtlostTitle, 4)
        Me.txtlostTitle.Name = "txtlostTitle"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel11.Controls.Add(Me.txtrefdoc)
        Me.Panel11.Controls.Add(Me.cboPaymenttype)
        Me.Panel11.Controls.Add(Me.btnOtherPay)
        Me.Panel11.Controls.Add(Me.btnPrintReturn)
        Me.Panel11.Controls.Add(Me.btnPayLost)
        Me.Panel11.Controls.Add(Me.btnCancelNotfound)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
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
        'btnOtherPay
        '
        resources.ApplyResources(Me.btnOtherPay, "btnOtherPay")
        Me.btnOtherPay.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnOtherPay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOtherPay.ForeColor = System.Drawing.Color.Black
        Me.btnOtherPay.Name = "btnOtherPay"
        Me.btnOtherPay.UseVisualStyleBackColor = False
        '
        'btnPrintReturn
        '
        resources.ApplyResources(Me.btnPrintReturn, "btnPrintReturn")
        Me.btnPrintReturn.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnPrintReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrintReturn.ForeColor = System.Drawing.Color.Black
        Me.btnPrintReturn.Name = "btnPrintReturn"
        Me.btnPrintReturn.UseVisualStyleBackColor = False
        '
        'btnPayLost
        '
        resources.ApplyResources(Me.btnPayLost, "btnPayLost")
        Me.btnPayLost.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnPayLost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPayLost.ForeColor = System.Drawing.Color.Black
        Me.btnPayLost.Name = "btnPayLost"
        Me.btnPayLost.UseVisualStyleBackColor = False
        '
        'btnCancelNotfound
        '
        resources.ApplyResources(Me.btnCancelNotfound, "btnCancelNotfound")
        Me.btnCancelNotfound.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnCancelNotfound.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelNotfound.ForeColor = System.Drawing.Color.Black
        Me.btnCancelNotfound.Name = "btnCancelNotfound"
        Me.btnCancelNotfound.UseVisualStyleBackColor = False
        '
        'gbxSearchPatron
        '
        Me.gbxSearchPatron.Controls.Add(Me.btnRefresh)
        Me.gbxSearchPatron.Controls.Add(Me.lblresult)
        Me.gbxSearchPatron.Controls.Add(Me.lnkSearchPatron)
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
        'lblresult
        '
        Me.lblresult.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblresult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.ForeColor = System.Drawing.Color.Red
        Me.lblresult.Name = "lblresult"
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
        Me.btnClear.Image = My.Resources.Resources.FormClear20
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
        Me.btnPatronOk.Image = My.Resources.Resources.FormSearch20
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
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tpBorrow)
        Me.TabControl2.Controls.Add(Me.tpinformlost)
        Me.TabControl2.Controls.Add(Me.tplosthistory)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'tpBorrow
        '
        Me.tpBorrow.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.tpBorrow, "tpBorrow")
        Me.tpBorrow.Name = "tpBorrow"
        Me.tpBorrow.UseVisualStyleBackColor = True
        '
        'tpinformlost
        '
        Me.tpinformlost.Controls.Add(Me.SplitContainer2)
        resources.ApplyResources(Me.tpinformlost, "tpinformlost")
        Me.tpinformlost.Name = "tpinformlost"
        Me.tpinformlost.UseVisualStyleBackColor = True
        '
        'tplosthistory
        '
        Me.tplosthistory.Controls.Add(Me.dgvlosthistory)
        Me.tplosthistory.Controls.Add(Me.ToolStrip1)
        Me.tplosthistory.Controls.Add(Me.Panel7)
        resources.ApplyResources(Me.tplosthistory, "tplosthistory")
        Me.tplosthistory.Name = "tplosthistory"
        Me.tplosthistory.UseVisualStyleBackColor = True
        '
        'dgvlosthistory
        '
        Me.dgvlosthistory.AllowUserToAddRows = False
        Me.dgvlosthistory.AllowUserToDeleteRows = False
        Me.dgvlosthistory.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvlosthistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvlosthistory.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvlosthistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvlosthistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvlosthistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colhischeck, Me.colhisno, Me.colhisitemid, Me.colhisbarcode, Me.colhiscallno, Me.colhistitle, Me.colhisitemclass, Me.colhischeckoutdate, Me.colhisduedate, Me.colhisinformdate, Me.colhisclosedate, Me.colhisclosetype, Me.colhisprice, Me.colhislostfee, Me.colhisitemfine, Me.colhisTotalpay, Me.colhisitemclassid, Me.colhisauthor, Me.colhisedition, Me.colhispublisher, Me.colhispubyear, Me.collosthisnote, Me.colhispaytype, Me.colhiscirid, Me.colfinid})
        resources.ApplyResources(Me.dgvlosthistory, "dgvlosthistory")
        Me.dgvlosthistory.MultiSelect = False
        Me.dgvlosthistory.Name = "dgvlosthistory"
        Me.dgvlosthistory.RowHeadersVisible = False
        Me.dgvlosthistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colhischeck
        '
        Me.colhischeck.FalseValue = "False"
        resources.ApplyResources(Me.colhischeck, "colhischeck")
        Me.colhischeck.Name = "colhischeck"
        Me.colhischeck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colhischeck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colhischeck.TrueValue = "True"
        '
        'colhisno
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colhisno.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.colhisno, "colhisno")
        Me.colhisno.Name = "colhisno"
        Me.colhisno.ReadOnly = True
        '
        'colhisitemid
        '
        resources.ApplyResources(Me.colhisitemid, "colhisitemid")
        Me.colhisitemid.Name = "colhisitemid"
        '
        'colhisbarcode
        '
        resources.ApplyResources(Me.colhisbarcode, "colhisbarcode")
        Me.colhisbarcode.Name = "colhisbarcode"
        Me.colhisbarcode.ReadOnly = True
        '
        'colhiscallno
        '
        resources.ApplyResources(Me.colhiscallno, "colhiscallno")
        Me.colhiscallno.Name = "colhiscallno"
        Me.colhiscallno.ReadOnly = True
        '
        'colhistitle
        '
        resources.ApplyResources(Me.colhistitle, "colhistitle")
        Me.colhistitle.Name = "colhistitle"
        Me.colhistitle.ReadOnly = True
        '
        'colhisitemclass
        '
        resources.ApplyResources(Me.colhisitemclass, "colhisitemclass")
        Me.colhisitemclass.Name = "colhisitemclass"
        Me.colhisitemclass.ReadOnly = True
        '
        'colhischeckoutdate
        '
        Me.colhischeckoutdate.FillWeight = 150.0!
        resources.ApplyResources(Me.colhischeckoutdate, "colhischeckoutdate")
        Me.colhischeckoutdate.Name = "colhischeckoutdate"
        Me.colhischeckoutdate.ReadOnly = True
        '
        'colhisduedate
        '
        resources.ApplyResources(Me.colhisduedate, "colhisduedate")
        Me.colhisduedate.Name = "colhisduedate"
        Me.colhisduedate.ReadOnly = True
        '
        'colhisinformdate
        '
        Me.colhisinformdate.FillWeight = 150.0!
        resources.ApplyResources(Me.colhisinformdate, "colhisinformdate")
        Me.colhisinformdate.Name = "colhisinformdate"
        Me.colhisinformdate.ReadOnly = True
        '
        'colhisclosedate
        '
        Me.colhisclosedate.FillWeight = 150.0!
        resources.ApplyResources(Me.colhisclosedate, "colhisclosedate")
        Me.colhisclosedate.Name = "colhisclosedate"
        Me.colhisclosedate.ReadOnly = True
        '
        'colhisclosetype
        '
        resources.ApplyResources(Me.colhisclosetype, "colhisclosetype")
        Me.colhisclosetype.Name = "colhisclosetype"
        Me.colhisclosetype.ReadOnly = True
        '
        'colhisprice
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colhisprice.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.colhisprice, "colhisprice")
        Me.colhisprice.Name = "colhisprice"
        Me.colhisprice.ReadOnly = True
        '
        'colhislostfee
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colhislostfee.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.colhislostfee, "colhislostfee")
        Me.colhislostfee.Name = "colhislostfee"
        Me.colhislostfee.ReadOnly = True
        '
        'colhisitemfine
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colhisitemfine.DefaultCellStyle = DataGridViewCellStyle14
        Me.colhisitemfine.FillWeight = 150.0!
        resources.ApplyResources(Me.colhisitemfine, "colhisitemfine")
        Me.colhisitemfine.Name = "colhisitemfine"
        Me.colhisitemfine.ReadOnly = True
        '
        'colhisTotalpay
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colhisTotalpay.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.colhisTotalpay, "colhisTotalpay")
        Me.colhisTotalpay.Name = "colhisTotalpay"
        Me.colhisTotalpay.ReadOnly = True
        '
        'colhisitemclassid
        '
        resources.ApplyResources(Me.colhisitemclassid, "colhisitemclassid")
        Me.colhisitemclassid.Name = "colhisitemclassid"
        '
        'colhisauthor
        '
        resources.ApplyResources(Me.colhisauthor, "colhisauthor")
        Me.colhisauthor.Name = "colhisauthor"
        Me.colhisauthor.ReadOnly = True
        '
        'colhisedition
        '
        resources.ApplyResources(Me.colhisedition, "colhisedition")
        Me.colhisedition.Name = "colhisedition"
        Me.colhisedition.ReadOnly = True
        '
        'colhispublisher
        '
        resources.ApplyResources(Me.colhispublisher, "colhispublisher")
        Me.colhispublisher.Name = "colhispublisher"
        Me.colhispublisher.ReadOnly = True
        '
        'colhispubyear
        '
        resources.ApplyResources(Me.colhispubyear, "colhispubyear")
        Me.colhispubyear.Name = "colhispubyear"
        Me.colhispubyear.ReadOnly = True
        '
        'collosthisnote
        '
        Me.collosthisnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.collosthisnote, "collosthisnote")
        Me.collosthisnote.Name = "collosthisnote"
        Me.collosthisnote.ReadOnly = True
        '
        'colhispaytype
        '
        resources.ApplyResources(Me.colhispaytype, "colhispaytype")
        Me.colhispaytype.Name = "colhispaytype"
        Me.colhispaytype.ReadOnly = True
        '
        'colhiscirid
        '
        resources.ApplyResources(Me.colhiscirid, "colhiscirid")
        Me.colhiscirid.Name = "colhiscirid"
        '
        'colfinid
        '
        resources.ApplyResources(Me.colfinid, "colfinid")
        Me.colfinid.Name = "colfinid"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCheckoutHistory})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbCheckoutHistory
        '
        Me.tsbCheckoutHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCheckoutHistory.Image = My.Resources.Resources.Print32
        resources.ApplyResources(Me.tsbCheckoutHistory, "tsbCheckoutHistory")
        Me.tsbCheckoutHistory.Name = "tsbCheckoutHistory"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel7.Controls.Add(Me.Label23)
        Me.Panel7.Controls.Add(Me.Label30)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Name = "Label23"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Name = "Label30"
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
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.gbxSearchPatron)
        Me.Panel9.Controls.Add(Me.gbxPatron)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.TabControl2)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'FrmCirLostItem
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirLostItem"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvCheckout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvlost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.gbxSearchPatron.ResumeLayout(False)
        Me.gbxSearchPatron.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.tpBorrow.ResumeLayout(False)
        Me.tpinformlost.ResumeLayout(False)
        Me.tplosthistory.ResumeLayout(False)
        Me.tplosthistory.PerformLayout()
        CType(Me.dgvlosthistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
