Partial Class FrmPTRenew
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPTRenew))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpexpire = New System.Windows.Forms.TabPage()
        Me.dgvExpired = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUsercode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cboRowPerPagee = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.btnLastPagee = New System.Windows.Forms.ToolStripButton()
        Me.btnNexte = New System.Windows.Forms.ToolStripButton()
        Me.lblAllpagee = New System.Windows.Forms.ToolStripLabel()
        Me.txtPagee = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrve = New System.Windows.Forms.ToolStripButton()
        Me.btnFirstPagee = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cbosfilter = New System.Windows.Forms.ComboBox()
        Me.txtsfilter = New System.Windows.Forms.TextBox()
        Me.cbospttype = New System.Windows.Forms.ComboBox()
        Me.dtpsexpiredate = New System.Windows.Forms.DateTimePicker()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.lblexpiretab = New System.Windows.Forms.Label()
        Me.tpWillexpire = New System.Windows.Forms.TabPage()
        Me.dgvWillExpire = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWUsercid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWUsercode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cboRowPerPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.btnLastPage = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.lblAllpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtPage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrv = New System.Windows.Forms.ToolStripButton()
        Me.btnFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnMemberWillExpire = New System.Windows.Forms.Button()
        Me.dtpRangeEnd = New System.Windows.Forms.DateTimePicker()
        Me.lblrangeto = New System.Windows.Forms.Label()
        Me.dtpRangeStart = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblrangeexpire = New System.Windows.Forms.Label()
        Me.lblresultwillexpire = New System.Windows.Forms.Label()
        Me.tpUserRenew = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.txtUserCode = New System.Windows.Forms.TextBox()
        Me.lblUsercode = New System.Windows.Forms.Label()
        Me.lbluserType = New System.Windows.Forms.Label()
        Me.lblexpired = New System.Windows.Forms.Label()
        Me.lblSetExpire = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.txtuserType = New System.Windows.Forms.TextBox()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.btnData = New System.Windows.Forms.Button()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.btnRenew = New System.Windows.Forms.Button()
        Me.txtexpiredate = New System.Windows.Forms.TextBox()
        Me.rbtnotset = New System.Windows.Forms.RadioButton()
        Me.rbtset = New System.Windows.Forms.RadioButton()
        Me.dtpSetExpire = New System.Windows.Forms.DateTimePicker()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgvfac = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colfacuserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.cboRowPerPageFac = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.btnfacLastPage = New System.Windows.Forms.ToolStripButton()
        Me.btnfacNext = New System.Windows.Forms.ToolStripButton()
        Me.lblfacAllpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtfacPage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnfacPrv = New System.Windows.Forms.ToolStripButton()
        Me.btnfacFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.tsbFacRenewSelect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFacRenewAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFacRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbfacsort = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbSortbynamefac = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSortbyexpiredateFac = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSortascFac = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSortdescFac = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblProgramName = New System.Windows.Forms.Label()
        Me.txtfacultyName = New System.Windows.Forms.TextBox()
        Me.lblfacultyName = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtProgramName = New System.Windows.Forms.TextBox()
        Me.txtStudIden = New System.Windows.Forms.TextBox()
        Me.btnSelectFacculty = New System.Windows.Forms.Button()
        Me.lblresultfac = New System.Windows.Forms.Label()
        Me.lblfacSetExpire = New System.Windows.Forms.Label()
        Me.rbtfacnotset = New System.Windows.Forms.RadioButton()
        Me.rbtfacset = New System.Windows.Forms.RadioButton()
        Me.dtpfacSetExpire = New System.Windows.Forms.DateTimePicker()
        Me.btnFacultyView = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.dgvuserpttype = New System.Windows.Forms.DataGridView()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbrenewpttypeselect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbrenewpttypeall = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbpttyperefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbsort = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbSortbyname = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbsortbyexpiredate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSortAsc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSortDesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.cboRowPerPaget = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.btntLastPage = New System.Windows.Forms.ToolStripButton()
        Me.btntNext = New System.Windows.Forms.ToolStripButton()
        Me.lbltAllpage = New System.Windows.Forms.ToolStripLabel()
        Me.txttPage = New System.Windows.Forms.ToolStripTextBox()
        Me.btntPrv = New System.Windows.Forms.ToolStripButton()
        Me.btntFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPTTypeSetExpire = New System.Windows.Forms.Label()
        Me.rbtpttypeNotset = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbtstsNormalexpired = New System.Windows.Forms.RadioButton()
        Me.rbtstsNormal = New System.Windows.Forms.RadioButton()
        Me.lblPTType = New System.Windows.Forms.Label()
        Me.cboPTType = New System.Windows.Forms.ComboBox()
        Me.lblresultpttype = New System.Windows.Forms.Label()
        Me.rbtpttypeset = New System.Windows.Forms.RadioButton()
        Me.btnpttypeview = New System.Windows.Forms.Button()
        Me.imglist16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dtpPTTypeSetExpire = New System.Windows.Forms.DateTimePicker()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpttypeuserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpexpire.SuspendLayout()
        CType(Me.dgvExpired, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.tpWillexpire.SuspendLayout()
        CType(Me.dgvWillExpire, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tpUserRenew.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvfac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip6.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvuserpttype, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpexpire)
        Me.TabControl1.Controls.Add(Me.tpWillexpire)
        Me.TabControl1.Controls.Add(Me.tpUserRenew)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tpexpire
        '
        Me.tpexpire.Controls.Add(Me.dgvExpired)
        Me.tpexpire.Controls.Add(Me.ToolStrip5)
        Me.tpexpire.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.tpexpire, "tpexpire")
        Me.tpexpire.Name = "tpexpire"
        Me.tpexpire.UseVisualStyleBackColor = True
        '
        'dgvExpired
        '
        Me.dgvExpired.AllowUserToAddRows = False
        Me.dgvExpired.AllowUserToDeleteRows = False
        Me.dgvExpired.AllowUserToResizeColumns = False
        Me.dgvExpired.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvExpired.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvExpired.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExpired.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvExpired.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExpired.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.colUserid, Me.colUsercode, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        resources.ApplyResources(Me.dgvExpired, "dgvExpired")
        Me.dgvExpired.MultiSelect = False
        Me.dgvExpired.Name = "dgvExpired"
        Me.dgvExpired.RowHeadersVisible = False
        Me.dgvExpired.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'colUserid
        '
        resources.ApplyResources(Me.colUserid, "colUserid")
        Me.colUserid.Name = "colUserid"
        '
        'colUsercode
        '
        resources.ApplyResources(Me.colUsercode, "colUsercode")
        Me.colUsercode.Name = "colUsercode"
        Me.colUsercode.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        '
        'ToolStrip5
        '
        resources.ApplyResources(Me.ToolStrip5, "ToolStrip5")
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cboRowPerPagee, Me.ToolStripLabel3, Me.btnLastPagee, Me.btnNexte, Me.lblAllpagee, Me.txtPagee, Me.btnPrve, Me.btnFirstPagee})
        Me.ToolStrip5.Name = "ToolStrip5"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'cboRowPerPagee
        '
        resources.ApplyResources(Me.cboRowPerPagee, "cboRowPerPagee")
        Me.cboRowPerPagee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRowPerPagee.Items.AddRange(New Object() {resources.GetString("cboRowPerPagee.Items"), resources.GetString("cboRowPerPagee.Items1"), resources.GetString("cboRowPerPagee.Items2"), resources.GetString("cboRowPerPagee.Items3")})
        Me.cboRowPerPagee.Name = "cboRowPerPagee"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'btnLastPagee
        '
        Me.btnLastPagee.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLastPagee.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnLastPagee, "btnLastPagee")
        Me.btnLastPagee.Name = "btnLastPagee"
        '
        'btnNexte
        '
        Me.btnNexte.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNexte.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnNexte, "btnNexte")
        Me.btnNexte.Name = "btnNexte"
        '
        'lblAllpagee
        '
        Me.lblAllpagee.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblAllpagee.Name = "lblAllpagee"
        resources.ApplyResources(Me.lblAllpagee, "lblAllpagee")
        '
        'txtPagee
        '
        Me.txtPagee.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.txtPagee, "txtPagee")
        Me.txtPagee.Name = "txtPagee"
        '
        'btnPrve
        '
        Me.btnPrve.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPrve.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnPrve, "btnPrve")
        Me.btnPrve.Name = "btnPrve"
        '
        'btnFirstPagee
        '
        Me.btnFirstPagee.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirstPagee.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnFirstPagee, "btnFirstPagee")
        Me.btnFirstPagee.Name = "btnFirstPagee"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.lblresult)
        Me.Panel1.Controls.Add(Me.lblexpiretab)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.FlowLayoutPanel1)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.cbosfilter)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtsfilter)
        Me.FlowLayoutPanel1.Controls.Add(Me.cbospttype)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpsexpiredate)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'cbosfilter
        '
        Me.cbosfilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbosfilter.FormattingEnabled = True
        resources.ApplyResources(Me.cbosfilter, "cbosfilter")
        Me.cbosfilter.Name = "cbosfilter"
        '
        'txtsfilter
        '
        resources.ApplyResources(Me.txtsfilter, "txtsfilter")
        Me.txtsfilter.Name = "txtsfilter"
        '
        'cbospttype
        '
        Me.cbospttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbospttype.FormattingEnabled = True
        resources.ApplyResources(Me.cbospttype, "cbospttype")
        Me.cbospttype.Name = "cbospttype"
        '
        'dtpsexpiredate
        '
        resources.ApplyResources(Me.dtpsexpiredate, "dtpsexpiredate")
        Me.dtpsexpiredate.Name = "dtpsexpiredate"
        '
        'lblresult
        '
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.Name = "lblresult"
        '
        'lblexpiretab
        '
        resources.ApplyResources(Me.lblexpiretab, "lblexpiretab")
        Me.lblexpiretab.ForeColor = System.Drawing.Color.Blue
        Me.lblexpiretab.Name = "lblexpiretab"
        '
        'tpWillexpire
        '
        Me.tpWillexpire.Controls.Add(Me.dgvWillExpire)
        Me.tpWillexpire.Controls.Add(Me.ToolStrip1)
        Me.tpWillexpire.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.tpWillexpire, "tpWillexpire")
        Me.tpWillexpire.Name = "tpWillexpire"
        Me.tpWillexpire.UseVisualStyleBackColor = True
        '
        'dgvWillExpire
        '
        Me.dgvWillExpire.AllowUserToAddRows = False
        Me.dgvWillExpire.AllowUserToDeleteRows = False
        Me.dgvWillExpire.AllowUserToResizeColumns = False
        Me.dgvWillExpire.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvWillExpire.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvWillExpire.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWillExpire.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvWillExpire.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWillExpire.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.colWUsercid, Me.colWUsercode, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        resources.ApplyResources(Me.dgvWillExpire, "dgvWillExpire")
        Me.dgvWillExpire.MultiSelect = False
        Me.dgvWillExpire.Name = "dgvWillExpire"
        Me.dgvWillExpire.RowHeadersVisible = False
        Me.dgvWillExpire.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'colWUsercid
        '
        resources.ApplyResources(Me.colWUsercid, "colWUsercid")
        Me.colWUsercid.Name = "colWUsercid"
        '
        'colWUsercode
        '
        resources.ApplyResources(Me.colWUsercode, "colWUsercode")
        Me.colWUsercode.Name = "colWUsercode"
        Me.colWUsercode.ReadOnly = True
        '
        'Column5
        '
        resources.ApplyResources(Me.Column5, "Column5")
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column6, "Column6")
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column7, "Column7")
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        resources.ApplyResources(Me.Column8, "Column8")
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Column9
        '
        resources.ApplyResources(Me.Column9, "Column9")
        Me.Column9.Name = "Column9"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cboRowPerPage, Me.ToolStripLabel4, Me.btnLastPage, Me.btnNext, Me.lblAllpage, Me.txtPage, Me.btnPrv, Me.btnFirstPage})
        Me.ToolStrip1.Name = "ToolStrip1"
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
        Me.cboRowPerPage.Items.AddRange(New Object() {resources.GetString("cboRowPerPage.Items"), resources.GetString("cboRowPerPage.Items1"), resources.GetString("cboRowPerPage.Items2"), resources.GetString("cboRowPerPage.Items3"), resources.GetString("cboRowPerPage.Items4")})
        Me.cboRowPerPage.Name = "cboRowPerPage"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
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
        'lblAllpage
        '
        Me.lblAllpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblAllpage.Name = "lblAllpage"
        resources.ApplyResources(Me.lblAllpage, "lblAllpage")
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.lblresultwillexpire)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnMemberWillExpire)
        Me.GroupBox4.Controls.Add(Me.dtpRangeEnd)
        Me.GroupBox4.Controls.Add(Me.lblrangeto)
        Me.GroupBox4.Controls.Add(Me.dtpRangeStart)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.lblrangeexpire)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'btnMemberWillExpire
        '
        resources.ApplyResources(Me.btnMemberWillExpire, "btnMemberWillExpire")
        Me.btnMemberWillExpire.Image = Global.Patron.My.Resources.Resources.FormSearch20
        Me.btnMemberWillExpire.Name = "btnMemberWillExpire"
        Me.ToolTip1.SetToolTip(Me.btnMemberWillExpire, resources.GetString("btnMemberWillExpire.ToolTip"))
        Me.btnMemberWillExpire.UseVisualStyleBackColor = True
        '
        'dtpRangeEnd
        '
        resources.ApplyResources(Me.dtpRangeEnd, "dtpRangeEnd")
        Me.dtpRangeEnd.Name = "dtpRangeEnd"
        '
        'lblrangeto
        '
        resources.ApplyResources(Me.lblrangeto, "lblrangeto")
        Me.lblrangeto.Name = "lblrangeto"
        '
        'dtpRangeStart
        '
        resources.ApplyResources(Me.dtpRangeStart, "dtpRangeStart")
        Me.dtpRangeStart.Name = "dtpRangeStart"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Name = "Label1"
        '
        'lblrangeexpire
        '
        resources.ApplyResources(Me.lblrangeexpire, "lblrangeexpire")
        Me.lblrangeexpire.Name = "lblrangeexpire"
        '
        'lblresultwillexpire
        '
        resources.ApplyResources(Me.lblresultwillexpire, "lblresultwillexpire")
        Me.lblresultwillexpire.Name = "lblresultwillexpire"
        '
        'tpUserRenew
        '
        Me.tpUserRenew.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.tpUserRenew, "tpUserRenew")
        Me.tpUserRenew.Name = "tpUserRenew"
        Me.tpUserRenew.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblUser, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUserCode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUsercode, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbluserType, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblexpired, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSetExpire, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUser, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtuserType, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkSearchPatron, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnClear, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnData, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnsearch, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnRenew, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtexpiredate, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtnotset, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtset, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpSetExpire, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblUser
        '
        resources.ApplyResources(Me.lblUser, "lblUser")
        Me.lblUser.Name = "lblUser"
        '
        'txtUserCode
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtUserCode, 3)
        resources.ApplyResources(Me.txtUserCode, "txtUserCode")
        Me.txtUserCode.Name = "txtUserCode"
        '
        'lblUsercode
        '
        resources.ApplyResources(Me.lblUsercode, "lblUsercode")
        Me.lblUsercode.Name = "lblUsercode"
        '
        'lbluserType
        '
        resources.ApplyResources(Me.lbluserType, "lbluserType")
        Me.lbluserType.Name = "lbluserType"
        '
        'lblexpired
        '
        resources.ApplyResources(Me.lblexpired, "lblexpired")
        Me.lblexpired.Name = "lblexpired"
        '
        'lblSetExpire
        '
        resources.ApplyResources(Me.lblSetExpire, "lblSetExpire")
        Me.lblSetExpire.Name = "lblSetExpire"
        '
        'txtUser
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtUser, 7)
        resources.ApplyResources(Me.txtUser, "txtUser")
        Me.txtUser.Name = "txtUser"
        Me.txtUser.ReadOnly = True
        '
        'txtuserType
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtuserType, 7)
        resources.ApplyResources(Me.txtuserType, "txtuserType")
        Me.txtuserType.Name = "txtuserType"
        Me.txtuserType.ReadOnly = True
        '
        'lnkSearchPatron
        '
        resources.ApplyResources(Me.lnkSearchPatron, "lnkSearchPatron")
        Me.lnkSearchPatron.Name = "lnkSearchPatron"
        Me.lnkSearchPatron.TabStop = True
        '
        'BtnClear
        '
        resources.ApplyResources(Me.BtnClear, "BtnClear")
        Me.BtnClear.Image = Global.Patron.My.Resources.Resources.FormClear20
        Me.BtnClear.Name = "BtnClear"
        Me.ToolTip1.SetToolTip(Me.BtnClear, resources.GetString("BtnClear.ToolTip"))
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'btnData
        '
        Me.btnData.Image = Global.Patron.My.Resources.Resources.Member16
        resources.ApplyResources(Me.btnData, "btnData")
        Me.btnData.Name = "btnData"
        Me.ToolTip1.SetToolTip(Me.btnData, resources.GetString("btnData.ToolTip"))
        Me.btnData.UseVisualStyleBackColor = True
        '
        'btnsearch
        '
        Me.btnsearch.Image = Global.Patron.My.Resources.Resources.FormSearch20
        resources.ApplyResources(Me.btnsearch, "btnsearch")
        Me.btnsearch.Name = "btnsearch"
        Me.ToolTip1.SetToolTip(Me.btnsearch, resources.GetString("btnsearch.ToolTip"))
        Me.btnsearch.UseVisualStyleBackColor = True
        '
        'btnRenew
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.btnRenew, 6)
        resources.ApplyResources(Me.btnRenew, "btnRenew")
        Me.btnRenew.Name = "btnRenew"
        Me.btnRenew.UseVisualStyleBackColor = True
        '
        'txtexpiredate
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtexpiredate, 3)
        resources.ApplyResources(Me.txtexpiredate, "txtexpiredate")
        Me.txtexpiredate.Name = "txtexpiredate"
        '
        'rbtnotset
        '
        resources.ApplyResources(Me.rbtnotset, "rbtnotset")
        Me.rbtnotset.Name = "rbtnotset"
        Me.rbtnotset.UseVisualStyleBackColor = True
        '
        'rbtset
        '
        resources.ApplyResources(Me.rbtset, "rbtset")
        Me.rbtset.Checked = True
        Me.rbtset.Name = "rbtset"
        Me.rbtset.TabStop = True
        Me.rbtset.UseVisualStyleBackColor = True
        '
        'dtpSetExpire
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.dtpSetExpire, 5)
        resources.ApplyResources(Me.dtpSetExpire, "dtpSetExpire")
        Me.dtpSetExpire.Name = "dtpSetExpire"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvfac)
        Me.TabPage4.Controls.Add(Me.ToolStrip6)
        Me.TabPage4.Controls.Add(Me.ToolStrip4)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvfac
        '
        Me.dgvfac.AllowUserToAddRows = False
        Me.dgvfac.AllowUserToDeleteRows = False
        Me.dgvfac.AllowUserToResizeColumns = False
        Me.dgvfac.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvfac.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvfac.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvfac.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvfac.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvfac.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn3, Me.colfacuserid, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.Column3, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21})
        resources.ApplyResources(Me.dgvfac, "dgvfac")
        Me.dgvfac.MultiSelect = False
        Me.dgvfac.Name = "dgvfac"
        Me.dgvfac.RowHeadersVisible = False
        Me.dgvfac.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn3, "DataGridViewCheckBoxColumn3")
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'colfacuserid
        '
        resources.ApplyResources(Me.colfacuserid, "colfacuserid")
        Me.colfacuserid.Name = "colfacuserid"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        '
        'DataGridViewTextBoxColumn20
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'ToolStrip6
        '
        resources.ApplyResources(Me.ToolStrip6, "ToolStrip6")
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel7, Me.cboRowPerPageFac, Me.ToolStripLabel8, Me.btnfacLastPage, Me.btnfacNext, Me.lblfacAllpage, Me.txtfacPage, Me.btnfacPrv, Me.btnfacFirstPage})
        Me.ToolStrip6.Name = "ToolStrip6"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        resources.ApplyResources(Me.ToolStripLabel7, "ToolStripLabel7")
        '
        'cboRowPerPageFac
        '
        resources.ApplyResources(Me.cboRowPerPageFac, "cboRowPerPageFac")
        Me.cboRowPerPageFac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRowPerPageFac.Items.AddRange(New Object() {resources.GetString("cboRowPerPageFac.Items"), resources.GetString("cboRowPerPageFac.Items1"), resources.GetString("cboRowPerPageFac.Items2"), resources.GetString("cboRowPerPageFac.Items3")})
        Me.cboRowPerPageFac.Name = "cboRowPerPageFac"
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        resources.ApplyResources(Me.ToolStripLabel8, "ToolStripLabel8")
        '
        'btnfacLastPage
        '
        Me.btnfacLastPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnfacLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnfacLastPage, "btnfacLastPage")
        Me.btnfacLastPage.Name = "btnfacLastPage"
        '
        'btnfacNext
        '
        Me.btnfacNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnfacNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnfacNext, "btnfacNext")
        Me.btnfacNext.Name = "btnfacNext"
        '
        'lblfacAllpage
        '
        Me.lblfacAllpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblfacAllpage.Name = "lblfacAllpage"
        resources.ApplyResources(Me.lblfacAllpage, "lblfacAllpage")
        '
        'txtfacPage
        '
        Me.txtfacPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.txtfacPage, "txtfacPage")
        Me.txtfacPage.Name = "txtfacPage"
        '
        'btnfacPrv
        '
        Me.btnfacPrv.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnfacPrv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnfacPrv, "btnfacPrv")
        Me.btnfacPrv.Name = "btnfacPrv"
        '
        'btnfacFirstPage
        '
        Me.btnfacFirstPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnfacFirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnfacFirstPage, "btnfacFirstPage")
        Me.btnfacFirstPage.Name = "btnfacFirstPage"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbFacRenewSelect, Me.ToolStripSeparator5, Me.tsbFacRenewAll, Me.ToolStripSeparator6, Me.tsbFacRefresh, Me.ToolStripSeparator7, Me.tsbfacsort})
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'tsbFacRenewSelect
        '
        resources.ApplyResources(Me.tsbFacRenewSelect, "tsbFacRenewSelect")
        Me.tsbFacRenewSelect.ForeColor = System.Drawing.Color.DimGray
        Me.tsbFacRenewSelect.Image = Global.Patron.My.Resources.Resources.RenewUser32
        Me.tsbFacRenewSelect.Name = "tsbFacRenewSelect"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'tsbFacRenewAll
        '
        resources.ApplyResources(Me.tsbFacRenewAll, "tsbFacRenewAll")
        Me.tsbFacRenewAll.ForeColor = System.Drawing.Color.DimGray
        Me.tsbFacRenewAll.Image = Global.Patron.My.Resources.Resources.RenewAllUser32
        Me.tsbFacRenewAll.Name = "tsbFacRenewAll"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'tsbFacRefresh
        '
        resources.ApplyResources(Me.tsbFacRefresh, "tsbFacRefresh")
        Me.tsbFacRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbFacRefresh.Image = Global.Patron.My.Resources.Resources.Refresh32
        Me.tsbFacRefresh.Name = "tsbFacRefresh"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'tsbfacsort
        '
        Me.tsbfacsort.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbfacsort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSortbynamefac, Me.tsbSortbyexpiredateFac, Me.ToolStripSeparator8, Me.tsbSortascFac, Me.tsbSortdescFac})
        resources.ApplyResources(Me.tsbfacsort, "tsbfacsort")
        Me.tsbfacsort.ForeColor = System.Drawing.Color.DimGray
        Me.tsbfacsort.Image = Global.Patron.My.Resources.Resources.OrderColumn32
        Me.tsbfacsort.Name = "tsbfacsort"
        '
        'tsbSortbynamefac
        '
        Me.tsbSortbynamefac.Checked = True
        Me.tsbSortbynamefac.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbSortbynamefac.Name = "tsbSortbynamefac"
        resources.ApplyResources(Me.tsbSortbynamefac, "tsbSortbynamefac")
        '
        'tsbSortbyexpiredateFac
        '
        Me.tsbSortbyexpiredateFac.Name = "tsbSortbyexpiredateFac"
        resources.ApplyResources(Me.tsbSortbyexpiredateFac, "tsbSortbyexpiredateFac")
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'tsbSortascFac
        '
        Me.tsbSortascFac.Checked = True
        Me.tsbSortascFac.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbSortascFac.Name = "tsbSortascFac"
        resources.ApplyResources(Me.tsbSortascFac, "tsbSortascFac")
        '
        'tsbSortdescFac
        '
        Me.tsbSortdescFac.Name = "tsbSortdescFac"
        resources.ApplyResources(Me.tsbSortdescFac, "tsbSortdescFac")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblProgramName, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtfacultyName, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblfacultyName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtProgramName, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtStudIden, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSelectFacculty, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblresultfac, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblfacSetExpire, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.rbtfacnotset, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.rbtfacset, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpfacSetExpire, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.btnFacultyView, 2, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblProgramName
        '
        resources.ApplyResources(Me.lblProgramName, "lblProgramName")
        Me.lblProgramName.Name = "lblProgramName"
        '
        'txtfacultyName
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtfacultyName, 3)
        resources.ApplyResources(Me.txtfacultyName, "txtfacultyName")
        Me.txtfacultyName.Name = "txtfacultyName"
        Me.txtfacultyName.ReadOnly = True
        '
        'lblfacultyName
        '
        resources.ApplyResources(Me.lblfacultyName, "lblfacultyName")
        Me.lblfacultyName.Name = "lblfacultyName"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtProgramName
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtProgramName, 3)
        resources.ApplyResources(Me.txtProgramName, "txtProgramName")
        Me.txtProgramName.Name = "txtProgramName"
        Me.txtProgramName.ReadOnly = True
        '
        'txtStudIden
        '
        resources.ApplyResources(Me.txtStudIden, "txtStudIden")
        Me.txtStudIden.Name = "txtStudIden"
        '
        'btnSelectFacculty
        '
        Me.btnSelectFacculty.Image = Global.Patron.My.Resources.Resources.FormSearch20
        resources.ApplyResources(Me.btnSelectFacculty, "btnSelectFacculty")
        Me.btnSelectFacculty.Name = "btnSelectFacculty"
        Me.ToolTip1.SetToolTip(Me.btnSelectFacculty, resources.GetString("btnSelectFacculty.ToolTip"))
        Me.btnSelectFacculty.UseVisualStyleBackColor = True
        '
        'lblresultfac
        '
        resources.ApplyResources(Me.lblresultfac, "lblresultfac")
        Me.lblresultfac.ForeColor = System.Drawing.Color.Blue
        Me.lblresultfac.Name = "lblresultfac"
        '
        'lblfacSetExpire
        '
        resources.ApplyResources(Me.lblfacSetExpire, "lblfacSetExpire")
        Me.lblfacSetExpire.Name = "lblfacSetExpire"
        '
        'rbtfacnotset
        '
        resources.ApplyResources(Me.rbtfacnotset, "rbtfacnotset")
        Me.rbtfacnotset.Name = "rbtfacnotset"
        Me.rbtfacnotset.UseVisualStyleBackColor = True
        '
        'rbtfacset
        '
        resources.ApplyResources(Me.rbtfacset, "rbtfacset")
        Me.rbtfacset.Checked = True
        Me.rbtfacset.Name = "rbtfacset"
        Me.rbtfacset.TabStop = True
        Me.rbtfacset.UseVisualStyleBackColor = True
        '
        'dtpfacSetExpire
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.dtpfacSetExpire, 2)
        resources.ApplyResources(Me.dtpfacSetExpire, "dtpfacSetExpire")
        Me.dtpfacSetExpire.Name = "dtpfacSetExpire"
        '
        'btnFacultyView
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.btnFacultyView, 3)
        resources.ApplyResources(Me.btnFacultyView, "btnFacultyView")
        Me.btnFacultyView.Name = "btnFacultyView"
        Me.btnFacultyView.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgvuserpttype)
        Me.TabPage5.Controls.Add(Me.ToolStrip3)
        Me.TabPage5.Controls.Add(Me.ToolStrip2)
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgvuserpttype
        '
        Me.dgvuserpttype.AllowUserToAddRows = False
        Me.dgvuserpttype.AllowUserToDeleteRows = False
        Me.dgvuserpttype.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvuserpttype.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvuserpttype.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvuserpttype.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvuserpttype.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvuserpttype.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn2, Me.colpttypeuserid, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.Column4, Me.Column10})
        resources.ApplyResources(Me.dgvuserpttype, "dgvuserpttype")
        Me.dgvuserpttype.MultiSelect = False
        Me.dgvuserpttype.Name = "dgvuserpttype"
        Me.dgvuserpttype.RowHeadersVisible = False
        Me.dgvuserpttype.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbrenewpttypeselect, Me.ToolStripSeparator2, Me.tsbrenewpttypeall, Me.ToolStripSeparator4, Me.tsbpttyperefresh, Me.ToolStripSeparator1, Me.tsbsort})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tsbrenewpttypeselect
        '
        resources.ApplyResources(Me.tsbrenewpttypeselect, "tsbrenewpttypeselect")
        Me.tsbrenewpttypeselect.ForeColor = System.Drawing.Color.DimGray
        Me.tsbrenewpttypeselect.Image = Global.Patron.My.Resources.Resources.RenewUser32
        Me.tsbrenewpttypeselect.Name = "tsbrenewpttypeselect"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tsbrenewpttypeall
        '
        resources.ApplyResources(Me.tsbrenewpttypeall, "tsbrenewpttypeall")
        Me.tsbrenewpttypeall.ForeColor = System.Drawing.Color.DimGray
        Me.tsbrenewpttypeall.Image = Global.Patron.My.Resources.Resources.RenewAllUser32
        Me.tsbrenewpttypeall.Name = "tsbrenewpttypeall"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'tsbpttyperefresh
        '
        resources.ApplyResources(Me.tsbpttyperefresh, "tsbpttyperefresh")
        Me.tsbpttyperefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbpttyperefresh.Image = Global.Patron.My.Resources.Resources.Refresh32
        Me.tsbpttyperefresh.Name = "tsbpttyperefresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbsort
        '
        Me.tsbsort.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbsort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSortbyname, Me.tsbsortbyexpiredate, Me.ToolStripSeparator3, Me.tsbSortAsc, Me.tsbSortDesc})
        resources.ApplyResources(Me.tsbsort, "tsbsort")
        Me.tsbsort.ForeColor = System.Drawing.Color.DimGray
        Me.tsbsort.Image = Global.Patron.My.Resources.Resources.OrderColumn32
        Me.tsbsort.Name = "tsbsort"
        '
        'tsbSortbyname
        '
        Me.tsbSortbyname.Checked = True
        Me.tsbSortbyname.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbSortbyname.Name = "tsbSortbyname"
        resources.ApplyResources(Me.tsbSortbyname, "tsbSortbyname")
        '
        'tsbsortbyexpiredate
        '
        Me.tsbsortbyexpiredate.Name = "tsbsortbyexpiredate"
        resources.ApplyResources(Me.tsbsortbyexpiredate, "tsbsortbyexpiredate")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tsbSortAsc
        '
        Me.tsbSortAsc.Checked = True
        Me.tsbSortAsc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbSortAsc.Name = "tsbSortAsc"
        resources.ApplyResources(Me.tsbSortAsc, "tsbSortAsc")
        '
        'tsbSortDesc
        '
        Me.tsbSortDesc.Name = "tsbSortDesc"
        resources.ApplyResources(Me.tsbSortDesc, "tsbSortDesc")
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel5, Me.cboRowPerPaget, Me.ToolStripLabel6, Me.btntLastPage, Me.btntNext, Me.lbltAllpage, Me.txttPage, Me.btntPrv, Me.btntFirstPage})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        '
        'cboRowPerPaget
        '
        resources.ApplyResources(Me.cboRowPerPaget, "cboRowPerPaget")
        Me.cboRowPerPaget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRowPerPaget.Items.AddRange(New Object() {resources.GetString("cboRowPerPaget.Items"), resources.GetString("cboRowPerPaget.Items1"), resources.GetString("cboRowPerPaget.Items2"), resources.GetString("cboRowPerPaget.Items3")})
        Me.cboRowPerPaget.Name = "cboRowPerPaget"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        '
        'btntLastPage
        '
        Me.btntLastPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btntLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btntLastPage, "btntLastPage")
        Me.btntLastPage.Name = "btntLastPage"
        '
        'btntNext
        '
        Me.btntNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btntNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btntNext, "btntNext")
        Me.btntNext.Name = "btntNext"
        '
        'lbltAllpage
        '
        Me.lbltAllpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lbltAllpage.Name = "lbltAllpage"
        resources.ApplyResources(Me.lbltAllpage, "lbltAllpage")
        '
        'txttPage
        '
        Me.txttPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.txttPage, "txttPage")
        Me.txttPage.Name = "txttPage"
        '
        'btntPrv
        '
        Me.btntPrv.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btntPrv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btntPrv, "btntPrv")
        Me.btntPrv.Name = "btntPrv"
        '
        'btntFirstPage
        '
        Me.btntFirstPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btntFirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btntFirstPage, "btntFirstPage")
        Me.btntFirstPage.Name = "btntFirstPage"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.lblPTTypeSetExpire, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.rbtpttypeNotset, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.rbtpttypeset, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.dtpPTTypeSetExpire, 4, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'lblPTTypeSetExpire
        '
        resources.ApplyResources(Me.lblPTTypeSetExpire, "lblPTTypeSetExpire")
        Me.lblPTTypeSetExpire.Name = "lblPTTypeSetExpire"
        '
        'rbtpttypeNotset
        '
        resources.ApplyResources(Me.rbtpttypeNotset, "rbtpttypeNotset")
        Me.rbtpttypeNotset.Name = "rbtpttypeNotset"
        Me.rbtpttypeNotset.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.rbtstsNormalexpired, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.rbtstsNormal, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPTType, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cboPTType, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblresultpttype, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnpttypeview, 2, 4)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'rbtstsNormalexpired
        '
        resources.ApplyResources(Me.rbtstsNormalexpired, "rbtstsNormalexpired")
        Me.TableLayoutPanel3.SetColumnSpan(Me.rbtstsNormalexpired, 3)
        Me.rbtstsNormalexpired.Name = "rbtstsNormalexpired"
        Me.rbtstsNormalexpired.UseVisualStyleBackColor = True
        '
        'rbtstsNormal
        '
        resources.ApplyResources(Me.rbtstsNormal, "rbtstsNormal")
        Me.rbtstsNormal.Checked = True
        Me.rbtstsNormal.Name = "rbtstsNormal"
        Me.rbtstsNormal.TabStop = True
        Me.rbtstsNormal.UseVisualStyleBackColor = True
        '
        'lblPTType
        '
        resources.ApplyResources(Me.lblPTType, "lblPTType")
        Me.lblPTType.Name = "lblPTType"
        '
        'cboPTType
        '
        resources.ApplyResources(Me.cboPTType, "cboPTType")
        Me.TableLayoutPanel3.SetColumnSpan(Me.cboPTType, 3)
        Me.cboPTType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPTType.FormattingEnabled = True
        Me.cboPTType.Name = "cboPTType"
        '
        'lblresultpttype
        '
        resources.ApplyResources(Me.lblresultpttype, "lblresultpttype")
        Me.lblresultpttype.ForeColor = System.Drawing.Color.Blue
        Me.lblresultpttype.Name = "lblresultpttype"
        '
        'rbtpttypeset
        '
        resources.ApplyResources(Me.rbtpttypeset, "rbtpttypeset")
        Me.rbtpttypeset.Checked = True
        Me.rbtpttypeset.Name = "rbtpttypeset"
        Me.rbtpttypeset.TabStop = True
        Me.rbtpttypeset.UseVisualStyleBackColor = True
        '
        'btnpttypeview
        '
        resources.ApplyResources(Me.btnpttypeview, "btnpttypeview")
        Me.btnpttypeview.Name = "btnpttypeview"
        Me.btnpttypeview.UseVisualStyleBackColor = True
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
        Me.imglist16.Images.SetKeyName(7, "leftarrow2.png")
        Me.imglist16.Images.SetKeyName(8, "leftarrow1.png")
        Me.imglist16.Images.SetKeyName(9, "rightarrow.png")
        Me.imglist16.Images.SetKeyName(10, "rightarrow2.png")
        '
        'dtpPTTypeSetExpire
        '
        resources.ApplyResources(Me.dtpPTTypeSetExpire, "dtpPTTypeSetExpire")
        Me.dtpPTTypeSetExpire.Name = "dtpPTTypeSetExpire"
        '
        'DataGridViewCheckBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'colpttypeuserid
        '
        resources.ApplyResources(Me.colpttypeuserid, "colpttypeuserid")
        Me.colpttypeuserid.Name = "colpttypeuserid"
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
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
        '
        'Column4
        '
        resources.ApplyResources(Me.Column4, "Column4")
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column10
        '
        resources.ApplyResources(Me.Column10, "Column10")
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'FrmPTRenew
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPTRenew"
        Me.pnlBackground.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpexpire.ResumeLayout(False)
        Me.tpexpire.PerformLayout()
        CType(Me.dgvExpired, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.tpWillexpire.ResumeLayout(False)
        Me.tpWillexpire.PerformLayout()
        CType(Me.dgvWillExpire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tpUserRenew.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.dgvfac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.dgvuserpttype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
