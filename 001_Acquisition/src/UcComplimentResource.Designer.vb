Partial Class UcComplimentResource
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcComplimentResource))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grbDgv = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckbAll = New System.Windows.Forms.CheckBox()
        Me.dgvSuggestion = New System.Windows.Forms.DataGridView()
        Me.pnNav = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnLast = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.lblAllpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtPage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrev = New System.Windows.Forms.ToolStripButton()
        Me.btnFirst = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbListNum = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.pnSave = New System.Windows.Forms.Panel()
        Me.btnNoAcq = New System.Windows.Forms.Button()
        Me.btnCompliment = New System.Windows.Forms.Button()
        Me.ckbVendor = New System.Windows.Forms.CheckBox()
        Me.tsbControl = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditDetail = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.pnSplit = New System.Windows.Forms.Panel()
        Me.lblSplit = New System.Windows.Forms.Label()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.pnAll = New System.Windows.Forms.Panel()
        Me.pnUserBudget = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtApprover = New System.Windows.Forms.TextBox()
        Me.btnSelectUser = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSuggestDate = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.pnBook = New System.Windows.Forms.Panel()
        Me.pnType = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBookType = New System.Windows.Forms.Label()
        Me.cmbMatType = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tabSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbclear = New System.Windows.Forms.ToolStripButton()
        Me.pnCondition1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmblocation = New System.Windows.Forms.ComboBox()
        Me.cmbSearchVendor = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbSearchType = New System.Windows.Forms.ComboBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnClearSearch = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRIONAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQITEMID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQBIBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colrepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColComplete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCompleteComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYEAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPUBLISHERID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coluser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grbDgv.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnNav.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.pnSave.SuspendLayout()
        Me.tsbControl.SuspendLayout()
        Me.pnSplit.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.pnAll.SuspendLayout()
        Me.pnUserBudget.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.pnType.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnCondition1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbDgv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnSplit)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grbResource)
        '
        'grbDgv
        '
        Me.grbDgv.Controls.Add(Me.Panel1)
        Me.grbDgv.Controls.Add(Me.pnNav)
        Me.grbDgv.Controls.Add(Me.pnSave)
        Me.grbDgv.Controls.Add(Me.tsbControl)
        resources.ApplyResources(Me.grbDgv, "grbDgv")
        Me.grbDgv.Name = "grbDgv"
        Me.grbDgv.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ckbAll)
        Me.Panel1.Controls.Add(Me.dgvSuggestion)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ckbAll
        '
        resources.ApplyResources(Me.ckbAll, "ckbAll")
        Me.ckbAll.Name = "ckbAll"
        Me.ckbAll.UseVisualStyleBackColor = True
        '
        'dgvSuggestion
        '
        Me.dgvSuggestion.AllowUserToAddRows = False
        Me.dgvSuggestion.AllowUserToDeleteRows = False
        Me.dgvSuggestion.AllowUserToOrderColumns = True
        Me.dgvSuggestion.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSuggestion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvSuggestion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSuggestion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuggestion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSuggestion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo1, Me.ColPRIONAME, Me.ColACQITEMID, Me.ColACQBIBID, Me.ColPic, Me.Colrepeat, Me.ColComplete, Me.ColCompleteComment, Me.ColitemTitle, Me.ColISBN, Me.ColVDNAME, Me.ColYEAR, Me.ColEDITION, Me.ColPUBLISHERID, Me.Colquantity, Me.Coluser})
        resources.ApplyResources(Me.dgvSuggestion, "dgvSuggestion")
        Me.dgvSuggestion.MultiSelect = False
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'pnNav
        '
        Me.pnNav.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.pnNav, "pnNav")
        Me.pnNav.Name = "pnNav"
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLast, Me.btnNext, Me.lblAllpage, Me.txtPage, Me.btnPrev, Me.btnFirst, Me.ToolStripLabel2, Me.cmbListNum, Me.ToolStripLabel3})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'btnLast
        '
        Me.btnLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLast.Image = My.Resources.Resources.Arrow6
        resources.ApplyResources(Me.btnLast, "btnLast")
        Me.btnLast.Name = "btnLast"
        '
        'btnNext
        '
        Me.btnNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNext.Image = My.Resources.Resources.Arrow4
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        '
        'lblAllpage
        '
        Me.lblAllpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.lblAllpage, "lblAllpage")
        Me.lblAllpage.Name = "lblAllpage"
        '
        'txtPage
        '
        Me.txtPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.txtPage, "txtPage")
        Me.txtPage.Name = "txtPage"
        '
        'btnPrev
        '
        Me.btnPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrev.Image = My.Resources.Resources.Arrow3
        resources.ApplyResources(Me.btnPrev, "btnPrev")
        Me.btnPrev.Name = "btnPrev"
        '
        'btnFirst
        '
        Me.btnFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirst.Image = My.Resources.Resources.Arrow1
        resources.ApplyResources(Me.btnFirst, "btnFirst")
        Me.btnFirst.Name = "btnFirst"
        '
        'ToolStripLabel2
        '
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'cmbListNum
        '
        resources.ApplyResources(Me.cmbListNum, "cmbListNum")
        Me.cmbListNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListNum.Items.AddRange(New Object() {resources.GetString("cmbListNum.Items"), resources.GetString("cmbListNum.Items1"), resources.GetString("cmbListNum.Items2"), resources.GetString("cmbListNum.Items3")})
        Me.cmbListNum.Name = "cmbListNum"
        '
        'ToolStripLabel3
        '
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'pnSave
        '
        resources.ApplyResources(Me.pnSave, "pnSave")
        Me.pnSave.Controls.Add(Me.btnNoAcq)
        Me.pnSave.Controls.Add(Me.btnCompliment)
        Me.pnSave.Controls.Add(Me.ckbVendor)
        Me.pnSave.Name = "pnSave"
        '
        'btnNoAcq
        '
        resources.ApplyResources(Me.btnNoAcq, "btnNoAcq")
        Me.btnNoAcq.Name = "btnNoAcq"
        Me.btnNoAcq.UseVisualStyleBackColor = True
        '
        'btnCompliment
        '
        resources.ApplyResources(Me.btnCompliment, "btnCompliment")
        Me.btnCompliment.Name = "btnCompliment"
        Me.btnCompliment.UseVisualStyleBackColor = True
        '
        'ckbVendor
        '
        resources.ApplyResources(Me.ckbVendor, "ckbVendor")
        Me.ckbVendor.Name = "ckbVendor"
        Me.ckbVendor.UseVisualStyleBackColor = True
        '
        'tsbControl
        '
        resources.ApplyResources(Me.tsbControl, "tsbControl")
        Me.tsbControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsbControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbNew, Me.tsbEditDetail, Me.tsbPrint, Me.tsbImport, Me.tsbExport, Me.tsbRefresh})
        Me.tsbControl.Name = "tsbControl"
        '
        'tsbSearch
        '
        Me.tsbSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSearch.Image = My.Resources.Resources.Search32
        resources.ApplyResources(Me.tsbSearch, "tsbSearch")
        Me.tsbSearch.Name = "tsbSearch"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbNew
        '
        Me.tsbNew.ForeColor = System.Drawing.Color.DimGray
        Me.tsbNew.Image = My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbNew, "tsbNew")
        Me.tsbNew.Name = "tsbNew"
        '
        'tsbEditDetail
        '
        Me.tsbEditDetail.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEditDetail.Image = My.Resources.Resources.Edit32
        resources.ApplyResources(Me.tsbEditDetail, "tsbEditDetail")
        Me.tsbEditDetail.Name = "tsbEditDetail"
        '
        'tsbPrint
        '
        Me.tsbPrint.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrint.Image = My.Resources.Resources.Print32
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.Name = "tsbPrint"
        '
        'tsbImport
        '
        Me.tsbImport.ForeColor = System.Drawing.Color.DimGray
        Me.tsbImport.Image = My.Resources.Resources.Import32
        resources.ApplyResources(Me.tsbImport, "tsbImport")
        Me.tsbImport.Name = "tsbImport"
        '
        'tsbExport
        '
        Me.tsbExport.ForeColor = System.Drawing.Color.DimGray
        Me.tsbExport.Image = My.Resources.Resources.Export32
        resources.ApplyResources(Me.tsbExport, "tsbExport")
        Me.tsbExport.Name = "tsbExport"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = My.Resources.Resources.Refresh32
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'pnSplit
        '
        Me.pnSplit.Controls.Add(Me.lblSplit)
        resources.ApplyResources(Me.pnSplit, "pnSplit")
        Me.pnSplit.Name = "pnSplit"
        '
        'lblSplit
        '
        resources.ApplyResources(Me.lblSplit, "lblSplit")
        Me.lblSplit.ImageList = Me.imgLst
        Me.lblSplit.Name = "lblSplit"
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLst.Images.SetKeyName(0, "Hidden32.png")
        Me.imgLst.Images.SetKeyName(1, "Show32.png")
        '
        'grbResource
        '
        Me.grbResource.Controls.Add(Me.pnAll)
        Me.grbResource.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.grbResource, "grbResource")
        Me.grbResource.Name = "grbResource"
        Me.grbResource.TabStop = False
        '
        'pnAll
        '
        resources.ApplyResources(Me.pnAll, "pnAll")
        Me.pnAll.Controls.Add(Me.pnUserBudget)
        Me.pnAll.Controls.Add(Me.pnlDetail)
        Me.pnAll.Controls.Add(Me.pnBook)
        Me.pnAll.Controls.Add(Me.pnType)
        Me.pnAll.Name = "pnAll"
        '
        'pnUserBudget
        '
        resources.ApplyResources(Me.pnUserBudget, "pnUserBudget")
        Me.pnUserBudget.Controls.Add(Me.GroupBox4)
        Me.pnUserBudget.Name = "pnUserBudget"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.txtApprover, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSelectUser, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label19, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtSuggestDate, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEmail, 1, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'txtApprover
        '
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.BackColor = System.Drawing.SystemColors.Control
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtApprover, 2)
        Me.txtApprover.Name = "txtApprover"
        Me.txtApprover.ReadOnly = True
        '
        'btnSelectUser
        '
        resources.ApplyResources(Me.btnSelectUser, "btnSelectUser")
        Me.btnSelectUser.Image = My.Resources.Resources.View24
        Me.btnSelectUser.Name = "btnSelectUser"
        Me.btnSelectUser.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSuggestDate
        '
        resources.ApplyResources(Me.txtSuggestDate, "txtSuggestDate")
        Me.txtSuggestDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtSuggestDate, 2)
        Me.txtSuggestDate.Name = "txtSuggestDate"
        Me.txtSuggestDate.ReadOnly = True
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Control
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        '
        'pnlDetail
        '
        resources.ApplyResources(Me.pnlDetail, "pnlDetail")
        Me.pnlDetail.Name = "pnlDetail"
        '
        'pnBook
        '
        resources.ApplyResources(Me.pnBook, "pnBook")
        Me.pnBook.Name = "pnBook"
        '
        'pnType
        '
        resources.ApplyResources(Me.pnType, "pnType")
        Me.pnType.Controls.Add(Me.TableLayoutPanel11)
        Me.pnType.Name = "pnType"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.lblBookType, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmbMatType, 1, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'lblBookType
        '
        resources.ApplyResources(Me.lblBookType, "lblBookType")
        Me.lblBookType.Name = "lblBookType"
        '
        'cmbMatType
        '
        resources.ApplyResources(Me.cmbMatType, "cmbMatType")
        Me.cmbMatType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatType.FormattingEnabled = True
        Me.cmbMatType.Name = "cmbMatType"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEdit, Me.tabSave, Me.tsbclear})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbEdit
        '
        Me.tsbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEdit.Image = My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.Name = "tsbEdit"
        '
        'tabSave
        '
        resources.ApplyResources(Me.tabSave, "tabSave")
        Me.tabSave.ForeColor = System.Drawing.Color.DimGray
        Me.tabSave.Image = My.Resources.Resources.Save32
        Me.tabSave.Name = "tabSave"
        '
        'tsbclear
        '
        Me.tsbclear.ForeColor = System.Drawing.Color.DimGray
        Me.tsbclear.Image = My.Resources.Resources.Undo32
        resources.ApplyResources(Me.tsbclear, "tsbclear")
        Me.tsbclear.Name = "tsbclear"
        '
        'pnCondition1
        '
        resources.ApplyResources(Me.pnCondition1, "pnCondition1")
        Me.pnCondition1.Controls.Add(Me.GroupBox2)
        Me.pnCondition1.Name = "pnCondition1"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel19
        '
        resources.ApplyResources(Me.TableLayoutPanel19, "TableLayoutPanel19")
        Me.TableLayoutPanel19.Controls.Add(Me.Label52, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label46, 0, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.cmblocation, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchVendor, 1, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.Label15, 0, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchType, 1, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.txtSearch, 2, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.btnClearSearch, 6, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.btnSearch, 5, 4)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.Name = "Label52"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label46.Name = "Label46"
        '
        'cmblocation
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmblocation, 3)
        Me.cmblocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmblocation, "cmblocation")
        Me.cmblocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmblocation.FormattingEnabled = True
        Me.cmblocation.Name = "cmblocation"
        Me.cmblocation.TabStop = False
        '
        'cmbSearchVendor
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmbSearchVendor, 3)
        Me.cmbSearchVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbSearchVendor, "cmbSearchVendor")
        Me.cmbSearchVendor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSearchVendor.FormattingEnabled = True
        Me.cmbSearchVendor.Name = "cmbSearchVendor"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Name = "Label15"
        '
        'cmbSearchType
        '
        Me.cmbSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbSearchType, "cmbSearchType")
        Me.cmbSearchType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSearchType.FormattingEnabled = True
        Me.cmbSearchType.Items.AddRange(New Object() {resources.GetString("cmbSearchType.Items"), resources.GetString("cmbSearchType.Items1"), resources.GetString("cmbSearchType.Items2")})
        Me.cmbSearchType.Name = "cmbSearchType"
        Me.cmbSearchType.TabStop = False
        '
        'txtSearch
        '
        Me.txtSearch.AcceptsReturn = True
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel19.SetColumnSpan(Me.txtSearch, 3)
        Me.txtSearch.Name = "txtSearch"
        '
        'btnClearSearch
        '
        resources.ApplyResources(Me.btnClearSearch, "btnClearSearch")
        Me.btnClearSearch.Name = "btnClearSearch"
        Me.btnClearSearch.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "PRIONAME"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "ACQITEMID"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ACQBIBID"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "repeat"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "ToolTip"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "CompleteComment"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "itemTitle"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "ISBN"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "YEAR"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "EDITION"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "vdid"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "quantity"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        '
        'ColNo1
        '
        Me.ColNo1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo1.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.ColNo1, "ColNo1")
        Me.ColNo1.Name = "ColNo1"
        Me.ColNo1.ReadOnly = True
        '
        'ColPRIONAME
        '
        Me.ColPRIONAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRIONAME.DataPropertyName = "PRIONAME"
        resources.ApplyResources(Me.ColPRIONAME, "ColPRIONAME")
        Me.ColPRIONAME.Name = "ColPRIONAME"
        Me.ColPRIONAME.ReadOnly = True
        '
        'ColACQITEMID
        '
        Me.ColACQITEMID.DataPropertyName = "ACQITEMID"
        resources.ApplyResources(Me.ColACQITEMID, "ColACQITEMID")
        Me.ColACQITEMID.Name = "ColACQITEMID"
        Me.ColACQITEMID.ReadOnly = True
        '
        'ColACQBIBID
        '
        Me.ColACQBIBID.DataPropertyName = "ACQBIBID"
        resources.ApplyResources(Me.ColACQBIBID, "ColACQBIBID")
        Me.ColACQBIBID.Name = "ColACQBIBID"
        Me.ColACQBIBID.ReadOnly = True
        '
        'ColPic
        '
        Me.ColPic.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColPic.DataPropertyName = "Complete"
        resources.ApplyResources(Me.ColPic, "ColPic")
        Me.ColPic.Name = "ColPic"
        Me.ColPic.ReadOnly = True
        '
        'Colrepeat
        '
        Me.Colrepeat.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colrepeat.DataPropertyName = "repeat"
        resources.ApplyResources(Me.Colrepeat, "Colrepeat")
        Me.Colrepeat.Name = "Colrepeat"
        Me.Colrepeat.ReadOnly = True
        '
        'ColComplete
        '
        Me.ColComplete.DataPropertyName = "ToolTip"
        resources.ApplyResources(Me.ColComplete, "ColComplete")
        Me.ColComplete.Name = "ColComplete"
        Me.ColComplete.ReadOnly = True
        '
        'ColCompleteComment
        '
        Me.ColCompleteComment.DataPropertyName = "CompleteComment"
        resources.ApplyResources(Me.ColCompleteComment, "ColCompleteComment")
        Me.ColCompleteComment.Name = "ColCompleteComment"
        Me.ColCompleteComment.ReadOnly = True
        '
        'ColitemTitle
        '
        Me.ColitemTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColitemTitle.DataPropertyName = "itemTitle"
        resources.ApplyResources(Me.ColitemTitle, "ColitemTitle")
        Me.ColitemTitle.Name = "ColitemTitle"
        Me.ColitemTitle.ReadOnly = True
        '
        'ColISBN
        '
        Me.ColISBN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColISBN.DataPropertyName = "ISBN"
        resources.ApplyResources(Me.ColISBN, "ColISBN")
        Me.ColISBN.Name = "ColISBN"
        Me.ColISBN.ReadOnly = True
        '
        'ColVDNAME
        '
        Me.ColVDNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColVDNAME.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.ColVDNAME, "ColVDNAME")
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        '
        'ColYEAR
        '
        Me.ColYEAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ColYEAR, "ColYEAR")
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        '
        'ColEDITION
        '
        Me.ColEDITION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ColEDITION, "ColEDITION")
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        '
        'ColPUBLISHERID
        '
        Me.ColPUBLISHERID.DataPropertyName = "vdid"
        resources.ApplyResources(Me.ColPUBLISHERID, "ColPUBLISHERID")
        Me.ColPUBLISHERID.Name = "ColPUBLISHERID"
        Me.ColPUBLISHERID.ReadOnly = True
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colquantity.DataPropertyName = "quantity"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Colquantity, "Colquantity")
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        '
        'Coluser
        '
        Me.Coluser.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Coluser, "Coluser")
        Me.Coluser.Name = "Coluser"
        Me.Coluser.ReadOnly = True
        '
        'UcComplimentResource
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnCondition1)
        resources.ApplyResources(Me, "$this")
        Me.Name = "UcComplimentResource"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grbDgv.ResumeLayout(False)
        Me.grbDgv.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNav.ResumeLayout(False)
        Me.pnNav.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.pnSave.ResumeLayout(False)
        Me.pnSave.PerformLayout()
        Me.tsbControl.ResumeLayout(False)
        Me.tsbControl.PerformLayout()
        Me.pnSplit.ResumeLayout(False)
        Me.grbResource.ResumeLayout(False)
        Me.grbResource.PerformLayout()
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        Me.pnUserBudget.ResumeLayout(False)
        Me.pnUserBudget.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.pnType.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnCondition1.ResumeLayout(False)
        Me.pnCondition1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
