Partial Class FrmMainClaim
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainClaim))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.chkClaim = New System.Windows.Forms.CheckBox()
        Me.DtgClaimlist = New System.Windows.Forms.DataGridView()
        Me.ColClaimChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColClaimlist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClaimTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClaimIssn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClaimIssue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExpDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClaimVD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHoldID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColChkID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.tscPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tstCurrentPage = New System.Windows.Forms.ToolStripTextBox()
        Me.tslTotalPage = New System.Windows.Forms.ToolStripLabel()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.BntCancle = New System.Windows.Forms.Button()
        Me.BntPrint = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Txtvdname = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BntSplit = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.DtgvSetClaim = New System.Windows.Forms.DataGridView()
        Me.ColSntNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSnttitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSntIssn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSntIssue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSntExpDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSntCheckin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.TxtMessage = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnSendMail = New System.Windows.Forms.Button()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.BntPrintDoc = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtTitle = New System.Windows.Forms.TextBox()
        Me.TxtToDoner = New System.Windows.Forms.TextBox()
        Me.TabClaim = New System.Windows.Forms.TabControl()
        Me.TpNotReceive = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvdata = New System.Windows.Forms.DataGridView()
        Me.ColNolist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColChkckid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coledit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColVdID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tspBottom = New System.Windows.Forms.ToolStrip()
        Me.tsbLast1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext1 = New System.Windows.Forms.ToolStripButton()
        Me.tslTotalPage1 = New System.Windows.Forms.ToolStripLabel()
        Me.tstCurrentPage1 = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.tscPage1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.TpSelect = New System.Windows.Forms.TabPage()
        Me.TpFindHis = New System.Windows.Forms.TabPage()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.ChkSeList = New System.Windows.Forms.CheckBox()
        Me.dtgSearch = New System.Windows.Forms.DataGridView()
        Me.ColHchk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColHno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHtitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIssue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHvendor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHclaimdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHclaimcount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLinkHold = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColClaimhisID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCChkID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClaimBibID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStripT2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscPage2 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbLast2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext2 = New System.Windows.Forms.ToolStripButton()
        Me.tslTotalPage2 = New System.Windows.Forms.ToolStripLabel()
        Me.tstCurrentPage2 = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst2 = New System.Windows.Forms.ToolStripButton()
        Me.BntRepntclaim = New System.Windows.Forms.Button()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.BntSclaim = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.dtpEddate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpStdate = New System.Windows.Forms.DateTimePicker()
        Me.cmbIndex = New System.Windows.Forms.ComboBox()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.DtgClaimlist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.DtgvSetClaim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabClaim.SuspendLayout()
        Me.TpNotReceive.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvdata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tspBottom.SuspendLayout()
        Me.TpSelect.SuspendLayout()
        Me.TpFindHis.SuspendLayout()
        Me.Panel22.SuspendLayout()
        CType(Me.dtgSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel21.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStripT2.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabClaim)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel13)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel12)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel11)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel10)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel9)
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.chkClaim)
        Me.Panel8.Controls.Add(Me.DtgClaimlist)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'chkClaim
        '
        resources.ApplyResources(Me.chkClaim, "chkClaim")
        Me.chkClaim.Name = "chkClaim"
        Me.chkClaim.UseVisualStyleBackColor = True
        '
        'DtgClaimlist
        '
        Me.DtgClaimlist.AllowUserToAddRows = False
        Me.DtgClaimlist.AllowUserToDeleteRows = False
        Me.DtgClaimlist.AllowUserToOrderColumns = True
        Me.DtgClaimlist.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtgClaimlist.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DtgClaimlist.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtgClaimlist.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DtgClaimlist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DtgClaimlist.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColClaimChk, Me.ColClaimlist, Me.ColClaimTitle, Me.ColClaimIssn, Me.ColClaimIssue, Me.ColExpDate, Me.ColClaimVD, Me.ColHoldID, Me.ColChkID, Me.ColLoID})
        resources.ApplyResources(Me.DtgClaimlist, "DtgClaimlist")
        Me.DtgClaimlist.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DtgClaimlist.MultiSelect = False
        Me.DtgClaimlist.Name = "DtgClaimlist"
        Me.DtgClaimlist.RowHeadersVisible = False
        Me.DtgClaimlist.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColClaimChk
        '
        Me.ColClaimChk.FalseValue = "False"
        resources.ApplyResources(Me.ColClaimChk, "ColClaimChk")
        Me.ColClaimChk.Name = "ColClaimChk"
        Me.ColClaimChk.TrueValue = "True"
        '
        'ColClaimlist
        '
        resources.ApplyResources(Me.ColClaimlist, "ColClaimlist")
        Me.ColClaimlist.Name = "ColClaimlist"
        Me.ColClaimlist.ReadOnly = True
        '
        'ColClaimTitle
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColClaimTitle.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColClaimTitle, "ColClaimTitle")
        Me.ColClaimTitle.Name = "ColClaimTitle"
        Me.ColClaimTitle.ReadOnly = True
        '
        'ColClaimIssn
        '
        Me.ColClaimIssn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColClaimIssn.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColClaimIssn, "ColClaimIssn")
        Me.ColClaimIssn.Name = "ColClaimIssn"
        Me.ColClaimIssn.ReadOnly = True
        '
        'ColClaimIssue
        '
        resources.ApplyResources(Me.ColClaimIssue, "ColClaimIssue")
        Me.ColClaimIssue.Name = "ColClaimIssue"
        '
        'ColExpDate
        '
        resources.ApplyResources(Me.ColExpDate, "ColExpDate")
        Me.ColExpDate.Name = "ColExpDate"
        '
        'ColClaimVD
        '
        resources.ApplyResources(Me.ColClaimVD, "ColClaimVD")
        Me.ColClaimVD.Name = "ColClaimVD"
        '
        'ColHoldID
        '
        resources.ApplyResources(Me.ColHoldID, "ColHoldID")
        Me.ColHoldID.Name = "ColHoldID"
        '
        'ColChkID
        '
        resources.ApplyResources(Me.ColChkID, "ColChkID")
        Me.ColChkID.Name = "ColChkID"
        '
        'ColLoID
        '
        resources.ApplyResources(Me.ColLoID, "ColLoID")
        Me.ColLoID.Name = "ColLoID"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel18, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6, Me.tscPage, Me.ToolStripLabel3, Me.tsbFirst, Me.tsbPrev, Me.tstCurrentPage, Me.tslTotalPage, Me.tsbNext, Me.tsbLast})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        '
        'tscPage
        '
        resources.ApplyResources(Me.tscPage, "tscPage")
        Me.tscPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscPage.DropDownWidth = 50
        Me.tscPage.Items.AddRange(New Object() {resources.GetString("tscPage.Items"), resources.GetString("tscPage.Items1"), resources.GetString("tscPage.Items2"), resources.GetString("tscPage.Items3")})
        Me.tscPage.Name = "tscPage"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'tsbFirst
        '
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst, "tsbFirst")
        Me.tsbFirst.Name = "tsbFirst"
        '
        'tsbPrev
        '
        Me.tsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbPrev, "tsbPrev")
        Me.tsbPrev.Name = "tsbPrev"
        '
        'tstCurrentPage
        '
        resources.ApplyResources(Me.tstCurrentPage, "tstCurrentPage")
        Me.tstCurrentPage.BackColor = System.Drawing.SystemColors.Menu
        Me.tstCurrentPage.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.tstCurrentPage.Name = "tstCurrentPage"
        '
        'tslTotalPage
        '
        resources.ApplyResources(Me.tslTotalPage, "tslTotalPage")
        Me.tslTotalPage.Name = "tslTotalPage"
        Me.tslTotalPage.Padding = New System.Windows.Forms.Padding(0, 0, 16, 0)
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext, "tsbNext")
        Me.tsbNext.Name = "tsbNext"
        '
        'tsbLast
        '
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbLast, "tsbLast")
        Me.tsbLast.Name = "tsbLast"
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.BntCancle)
        Me.Panel18.Controls.Add(Me.BntPrint)
        resources.ApplyResources(Me.Panel18, "Panel18")
        Me.Panel18.Name = "Panel18"
        '
        'BntCancle
        '
        Me.BntCancle.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BntCancle, "BntCancle")
        Me.BntCancle.Name = "BntCancle"
        Me.BntCancle.UseVisualStyleBackColor = False
        '
        'BntPrint
        '
        Me.BntPrint.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BntPrint, "BntPrint")
        Me.BntPrint.Name = "BntPrint"
        Me.BntPrint.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel17)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.Txtvdname)
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.Name = "Panel17"
        '
        'Txtvdname
        '
        Me.Txtvdname.BackColor = System.Drawing.Color.White
        Me.Txtvdname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Txtvdname, "Txtvdname")
        Me.Txtvdname.Name = "Txtvdname"
        Me.Txtvdname.ReadOnly = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BntSplit)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'BntSplit
        '
        Me.BntSplit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BntSplit, "BntSplit")
        Me.BntSplit.FlatAppearance.BorderSize = 0
        Me.BntSplit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BntSplit.ImageList = Me.ImageList1
        Me.BntSplit.Name = "BntSplit"
        Me.BntSplit.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "RightArrow.png")
        Me.ImageList1.Images.SetKeyName(1, "LeftArrow.png")
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Name = "Panel13"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel16)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.DtgvSetClaim)
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.Name = "Panel16"
        '
        'DtgvSetClaim
        '
        Me.DtgvSetClaim.AllowUserToAddRows = False
        Me.DtgvSetClaim.AllowUserToDeleteRows = False
        Me.DtgvSetClaim.AllowUserToOrderColumns = True
        Me.DtgvSetClaim.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtgvSetClaim.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DtgvSetClaim.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtgvSetClaim.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DtgvSetClaim.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DtgvSetClaim.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSntNo, Me.ColSnttitle, Me.ColSntIssn, Me.ColSntIssue, Me.ColSntExpDate, Me.ColSntCheckin})
        resources.ApplyResources(Me.DtgvSetClaim, "DtgvSetClaim")
        Me.DtgvSetClaim.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DtgvSetClaim.MultiSelect = False
        Me.DtgvSetClaim.Name = "DtgvSetClaim"
        Me.DtgvSetClaim.RowHeadersVisible = False
        Me.DtgvSetClaim.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColSntNo
        '
        resources.ApplyResources(Me.ColSntNo, "ColSntNo")
        Me.ColSntNo.Name = "ColSntNo"
        Me.ColSntNo.ReadOnly = True
        '
        'ColSnttitle
        '
        Me.ColSnttitle.DataPropertyName = "TITLE"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColSnttitle.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.ColSnttitle, "ColSnttitle")
        Me.ColSnttitle.Name = "ColSnttitle"
        Me.ColSnttitle.ReadOnly = True
        '
        'ColSntIssn
        '
        Me.ColSntIssn.DataPropertyName = "ISSN"
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSntIssn.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.ColSntIssn, "ColSntIssn")
        Me.ColSntIssn.Name = "ColSntIssn"
        Me.ColSntIssn.ReadOnly = True
        '
        'ColSntIssue
        '
        Me.ColSntIssue.DataPropertyName = "VOL"
        resources.ApplyResources(Me.ColSntIssue, "ColSntIssue")
        Me.ColSntIssue.Name = "ColSntIssue"
        '
        'ColSntExpDate
        '
        Me.ColSntExpDate.DataPropertyName = "EXPECTDATE"
        resources.ApplyResources(Me.ColSntExpDate, "ColSntExpDate")
        Me.ColSntExpDate.Name = "ColSntExpDate"
        '
        'ColSntCheckin
        '
        Me.ColSntCheckin.DataPropertyName = "CHECKINID"
        resources.ApplyResources(Me.ColSntCheckin, "ColSntCheckin")
        Me.ColSntCheckin.Name = "ColSntCheckin"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel15)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.TxtMessage)
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Name = "Panel15"
        '
        'TxtMessage
        '
        Me.TxtMessage.AcceptsTab = True
        Me.TxtMessage.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TxtMessage, "TxtMessage")
        Me.TxtMessage.Name = "TxtMessage"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.BtnSendMail, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel19, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'BtnSendMail
        '
        Me.BtnSendMail.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnSendMail, "BtnSendMail")
        Me.BtnSendMail.Name = "BtnSendMail"
        Me.BtnSendMail.UseVisualStyleBackColor = False
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.BntPrintDoc)
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.Name = "Panel19"
        '
        'BntPrintDoc
        '
        resources.ApplyResources(Me.BntPrintDoc, "BntPrintDoc")
        Me.BntPrintDoc.Name = "BntPrintDoc"
        Me.BntPrintDoc.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel14)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label38, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label39, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtTitle, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtToDoner, 1, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label38.Name = "Label38"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label39.Name = "Label39"
        '
        'TxtTitle
        '
        resources.ApplyResources(Me.TxtTitle, "TxtTitle")
        Me.TxtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTitle.Name = "TxtTitle"
        '
        'TxtToDoner
        '
        resources.ApplyResources(Me.TxtToDoner, "TxtToDoner")
        Me.TxtToDoner.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtToDoner.Name = "TxtToDoner"
        '
        'TabClaim
        '
        Me.TabClaim.Controls.Add(Me.TpNotReceive)
        Me.TabClaim.Controls.Add(Me.TpSelect)
        Me.TabClaim.Controls.Add(Me.TpFindHis)
        resources.ApplyResources(Me.TabClaim, "TabClaim")
        Me.TabClaim.Name = "TabClaim"
        Me.TabClaim.SelectedIndex = 0
        '
        'TpNotReceive
        '
        Me.TpNotReceive.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TpNotReceive.Controls.Add(Me.Panel2)
        Me.TpNotReceive.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.TpNotReceive, "TpNotReceive")
        Me.TpNotReceive.Name = "TpNotReceive"
        Me.TpNotReceive.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvdata)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvdata
        '
        Me.dgvdata.AllowUserToAddRows = False
        Me.dgvdata.AllowUserToDeleteRows = False
        Me.dgvdata.AllowUserToResizeRows = False
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvdata.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvdata.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvdata.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvdata.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvdata.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvdata.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNolist, Me.ColVDname, Me.ColChkckid, Me.Coledit, Me.ColVdID, Me.ColLang, Me.ColLocID})
        resources.ApplyResources(Me.dgvdata, "dgvdata")
        Me.dgvdata.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvdata.Name = "dgvdata"
        Me.dgvdata.RowHeadersVisible = False
        Me.dgvdata.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNolist
        '
        Me.ColNolist.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNolist.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColNolist, "ColNolist")
        Me.ColNolist.Name = "ColNolist"
        Me.ColNolist.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColVDname
        '
        Me.ColVDname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColVDname.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColVDname, "ColVDname")
        Me.ColVDname.Name = "ColVDname"
        '
        'ColChkckid
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColChkckid.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColChkckid, "ColChkckid")
        Me.ColChkckid.Name = "ColChkckid"
        '
        'Coledit
        '
        resources.ApplyResources(Me.Coledit, "Coledit")
        Me.Coledit.Image = My.Resources.Resources.GridEdit16
        Me.Coledit.Name = "Coledit"
        '
        'ColVdID
        '
        resources.ApplyResources(Me.ColVdID, "ColVdID")
        Me.ColVdID.Name = "ColVdID"
        '
        'ColLang
        '
        resources.ApplyResources(Me.ColLang, "ColLang")
        Me.ColLang.Name = "ColLang"
        '
        'ColLocID
        '
        resources.ApplyResources(Me.ColLocID, "ColLocID")
        Me.ColLocID.Name = "ColLocID"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tspBottom)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'tspBottom
        '
        resources.ApplyResources(Me.tspBottom, "tspBottom")
        Me.tspBottom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspBottom.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast1, Me.tsbNext1, Me.tslTotalPage1, Me.tstCurrentPage1, Me.tsbPrev1, Me.tsbFirst1, Me.ToolStripLabel4, Me.tscPage1, Me.ToolStripLabel5})
        Me.tspBottom.Name = "tspBottom"
        Me.tspBottom.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbLast1
        '
        Me.tsbLast1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLast1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbLast1, "tsbLast1")
        Me.tsbLast1.Name = "tsbLast1"
        '
        'tsbNext1
        '
        Me.tsbNext1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext1, "tsbNext1")
        Me.tsbNext1.Name = "tsbNext1"
        '
        'tslTotalPage1
        '
        Me.tslTotalPage1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslTotalPage1.BackColor = System.Drawing.SystemColors.Control
        Me.tslTotalPage1.Name = "tslTotalPage1"
        Me.tslTotalPage1.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        resources.ApplyResources(Me.tslTotalPage1, "tslTotalPage1")
        '
        'tstCurrentPage1
        '
        Me.tstCurrentPage1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstCurrentPage1.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.tstCurrentPage1, "tstCurrentPage1")
        Me.tstCurrentPage1.Name = "tstCurrentPage1"
        '
        'tsbPrev1
        '
        Me.tsbPrev1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrev1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbPrev1, "tsbPrev1")
        Me.tsbPrev1.Name = "tsbPrev1"
        '
        'tsbFirst1
        '
        Me.tsbFirst1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst1, "tsbFirst1")
        Me.tsbFirst1.Name = "tsbFirst1"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        '
        'tscPage1
        '
        resources.ApplyResources(Me.tscPage1, "tscPage1")
        Me.tscPage1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscPage1.DropDownWidth = 50
        Me.tscPage1.Items.AddRange(New Object() {resources.GetString("tscPage1.Items"), resources.GetString("tscPage1.Items1"), resources.GetString("tscPage1.Items2"), resources.GetString("tscPage1.Items3")})
        Me.tscPage1.Name = "tscPage1"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        '
        'TpSelect
        '
        Me.TpSelect.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TpSelect.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.TpSelect, "TpSelect")
        Me.TpSelect.Name = "TpSelect"
        '
        'TpFindHis
        '
        Me.TpFindHis.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TpFindHis.Controls.Add(Me.Panel22)
        Me.TpFindHis.Controls.Add(Me.Panel21)
        Me.TpFindHis.Controls.Add(Me.Panel20)
        resources.ApplyResources(Me.TpFindHis, "TpFindHis")
        Me.TpFindHis.Name = "TpFindHis"
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.ChkSeList)
        Me.Panel22.Controls.Add(Me.dtgSearch)
        resources.ApplyResources(Me.Panel22, "Panel22")
        Me.Panel22.Name = "Panel22"
        '
        'ChkSeList
        '
        resources.ApplyResources(Me.ChkSeList, "ChkSeList")
        Me.ChkSeList.Name = "ChkSeList"
        Me.ChkSeList.UseVisualStyleBackColor = True
        '
        'dtgSearch
        '
        Me.dtgSearch.AllowUserToAddRows = False
        Me.dtgSearch.AllowUserToDeleteRows = False
        Me.dtgSearch.AllowUserToResizeColumns = False
        Me.dtgSearch.AllowUserToResizeRows = False
        Me.dtgSearch.BackgroundColor = System.Drawing.Color.White
        Me.dtgSearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dtgSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHchk, Me.ColHno, Me.ColHtitle, Me.ColISSN, Me.ColIssue, Me.ColHvendor, Me.ColHclaimdate, Me.ColHclaimcount, Me.ColSts, Me.ColLinkHold, Me.ColClaimhisID, Me.ColCChkID, Me.ColAVID, Me.ColHid, Me.ColClaimBibID})
        resources.ApplyResources(Me.dtgSearch, "dtgSearch")
        Me.dtgSearch.MultiSelect = False
        Me.dtgSearch.Name = "dtgSearch"
        Me.dtgSearch.RowHeadersVisible = False
        '
        'ColHchk
        '
        Me.ColHchk.FalseValue = "False"
        resources.ApplyResources(Me.ColHchk, "ColHchk")
        Me.ColHchk.Name = "ColHchk"
        Me.ColHchk.TrueValue = "True"
        '
        'ColHno
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColHno.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ColHno, "ColHno")
        Me.ColHno.Name = "ColHno"
        Me.ColHno.ReadOnly = True
        Me.ColHno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColHtitle
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColHtitle.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ColHtitle, "ColHtitle")
        Me.ColHtitle.Name = "ColHtitle"
        Me.ColHtitle.ReadOnly = True
        '
        'ColISSN
        '
        resources.ApplyResources(Me.ColISSN, "ColISSN")
        Me.ColISSN.Name = "ColISSN"
        '
        'ColIssue
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColIssue.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ColIssue, "ColIssue")
        Me.ColIssue.Name = "ColIssue"
        Me.ColIssue.ReadOnly = True
        '
        'ColHvendor
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColHvendor.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.ColHvendor, "ColHvendor")
        Me.ColHvendor.Name = "ColHvendor"
        Me.ColHvendor.ReadOnly = True
        '
        'ColHclaimdate
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle16.NullValue = Nothing
        Me.ColHclaimdate.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.ColHclaimdate, "ColHclaimdate")
        Me.ColHclaimdate.Name = "ColHclaimdate"
        Me.ColHclaimdate.ReadOnly = True
        '
        'ColHclaimcount
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColHclaimcount.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.ColHclaimcount, "ColHclaimcount")
        Me.ColHclaimcount.Name = "ColHclaimcount"
        Me.ColHclaimcount.ReadOnly = True
        '
        'ColSts
        '
        Me.ColSts.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColSts, "ColSts")
        Me.ColSts.Name = "ColSts"
        '
        'ColLinkHold
        '
        resources.ApplyResources(Me.ColLinkHold, "ColLinkHold")
        Me.ColLinkHold.Name = "ColLinkHold"
        Me.ColLinkHold.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ColClaimhisID
        '
        resources.ApplyResources(Me.ColClaimhisID, "ColClaimhisID")
        Me.ColClaimhisID.Name = "ColClaimhisID"
        '
        'ColCChkID
        '
        resources.ApplyResources(Me.ColCChkID, "ColCChkID")
        Me.ColCChkID.Name = "ColCChkID"
        '
        'ColAVID
        '
        resources.ApplyResources(Me.ColAVID, "ColAVID")
        Me.ColAVID.Name = "ColAVID"
        '
        'ColHid
        '
        resources.ApplyResources(Me.ColHid, "ColHid")
        Me.ColHid.Name = "ColHid"
        '
        'ColClaimBibID
        '
        resources.ApplyResources(Me.ColClaimBibID, "ColClaimBibID")
        Me.ColClaimBibID.Name = "ColClaimBibID"
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel21, "Panel21")
        Me.Panel21.Name = "Panel21"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStripT2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BntRepntclaim, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'ToolStripT2
        '
        resources.ApplyResources(Me.ToolStripT2, "ToolStripT2")
        Me.ToolStripT2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripT2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStripT2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscPage2, Me.ToolStripLabel2, Me.tsbLast2, Me.tsbNext2, Me.tslTotalPage2, Me.tstCurrentPage2, Me.tsbPrev2, Me.tsbFirst2})
        Me.ToolStripT2.Name = "ToolStripT2"
        Me.ToolStripT2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'tscPage2
        '
        resources.ApplyResources(Me.tscPage2, "tscPage2")
        Me.tscPage2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscPage2.DropDownWidth = 50
        Me.tscPage2.Items.AddRange(New Object() {resources.GetString("tscPage2.Items"), resources.GetString("tscPage2.Items1"), resources.GetString("tscPage2.Items2"), resources.GetString("tscPage2.Items3")})
        Me.tscPage2.Name = "tscPage2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'tsbLast2
        '
        Me.tsbLast2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLast2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbLast2, "tsbLast2")
        Me.tsbLast2.Name = "tsbLast2"
        '
        'tsbNext2
        '
        Me.tsbNext2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext2, "tsbNext2")
        Me.tsbNext2.Name = "tsbNext2"
        '
        'tslTotalPage2
        '
        Me.tslTotalPage2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslTotalPage2.Name = "tslTotalPage2"
        Me.tslTotalPage2.Padding = New System.Windows.Forms.Padding(0, 0, 16, 0)
        resources.ApplyResources(Me.tslTotalPage2, "tslTotalPage2")
        '
        'tstCurrentPage2
        '
        Me.tstCurrentPage2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tstCurrentPage2, "tstCurrentPage2")
        Me.tstCurrentPage2.BackColor = System.Drawing.SystemColors.Menu
        Me.tstCurrentPage2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.tstCurrentPage2.Name = "tstCurrentPage2"
        '
        'tsbPrev2
        '
        Me.tsbPrev2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrev2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbPrev2, "tsbPrev2")
        Me.tsbPrev2.Name = "tsbPrev2"
        '
        'tsbFirst2
        '
        Me.tsbFirst2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst2, "tsbFirst2")
        Me.tsbFirst2.Name = "tsbFirst2"
        '
        'BntRepntclaim
        '
        Me.BntRepntclaim.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BntRepntclaim, "BntRepntclaim")
        Me.BntRepntclaim.Name = "BntRepntclaim"
        Me.BntRepntclaim.UseVisualStyleBackColor = False
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.Panel20, "Panel20")
        Me.Panel20.Name = "Panel20"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.BntSclaim, 7, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtSearch, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.dtpEddate, 6, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label2, 5, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.dtpStdate, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbIndex, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'BntSclaim
        '
        Me.BntSclaim.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BntSclaim, "BntSclaim")
        Me.BntSclaim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BntSclaim.Name = "BntSclaim"
        Me.BntSclaim.UseVisualStyleBackColor = False
        '
        'txtSearch
        '
        Me.txtSearch.AcceptsReturn = True
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.Name = "txtSearch"
        '
        'dtpEddate
        '
        resources.ApplyResources(Me.dtpEddate, "dtpEddate")
        Me.dtpEddate.Name = "dtpEddate"
        Me.dtpEddate.Value = New Date(2017, 9, 8, 0, 0, 0, 0)
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Name = "Label17"
        '
        'dtpStdate
        '
        resources.ApplyResources(Me.dtpStdate, "dtpStdate")
        Me.dtpStdate.Name = "dtpStdate"
        Me.dtpStdate.Value = New Date(2017, 9, 8, 0, 0, 0, 0)
        '
        'cmbIndex
        '
        Me.cmbIndex.FormattingEnabled = True
        Me.cmbIndex.Items.AddRange(New Object() {resources.GetString("cmbIndex.Items"), resources.GetString("cmbIndex.Items1")})
        resources.ApplyResources(Me.cmbIndex, "cmbIndex")
        Me.cmbIndex.Name = "cmbIndex"
        '
        'FrmMainClaim
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmMainClaim"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.DtgClaimlist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        CType(Me.DtgvSetClaim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabClaim.ResumeLayout(False)
        Me.TpNotReceive.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvdata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tspBottom.ResumeLayout(False)
        Me.tspBottom.PerformLayout()
        Me.TpSelect.ResumeLayout(False)
        Me.TpFindHis.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        CType(Me.dtgSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStripT2.ResumeLayout(False)
        Me.ToolStripT2.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
