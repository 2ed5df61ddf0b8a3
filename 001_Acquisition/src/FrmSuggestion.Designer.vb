Partial Class FrmSuggestion
    Inherits BelsaVik._inheritForm

    Friend WithEvents pnSuggestionFromWeb As System.Windows.Forms.Panel
    Friend WithEvents pnCondition1 As System.Windows.Forms.Panel
    Friend WithEvents grbDgv As System.Windows.Forms.GroupBox
    Friend WithEvents ckbAll As System.Windows.Forms.CheckBox
    Friend WithEvents tspControl As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnNav As System.Windows.Forms.Panel
    Friend WithEvents pnSplit As System.Windows.Forms.Panel
    Friend WithEvents lblSplit As System.Windows.Forms.Label
    Friend WithEvents pnSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnACQ As System.Windows.Forms.Button
    Friend WithEvents btnNoAcq As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cmblocation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSearchBudget As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbPatron As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbCycle As System.Windows.Forms.ComboBox
    Friend WithEvents tsEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSGDate As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbSearchType As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents pnAll As System.Windows.Forms.Panel
    Friend WithEvents pnUserBudget As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtBAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtBBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBBalanceTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents cmbBudget As System.Windows.Forms.ComboBox
    Friend WithEvents txtBCode As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSuggestion))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnMerge = New System.Windows.Forms.Button()
        Me.btnCMP = New System.Windows.Forms.Button()
        Me.tsbSort = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grbDgv = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckbAll = New System.Windows.Forms.CheckBox()
        Me.dgvSuggestion = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColRepeatNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColComplete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCompleteComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYEAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coluser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colupid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSUGGESTUSERID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collangcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnACQ = New System.Windows.Forms.Button()
        Me.btnNoAcq = New System.Windows.Forms.Button()
        Me.tspControl = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.pnSplit = New System.Windows.Forms.Panel()
        Me.lblSplit = New System.Windows.Forms.Label()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.pnAll = New System.Windows.Forms.Panel()
        Me.pnUserBudget = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtBAmount = New System.Windows.Forms.TextBox()
        Me.txtBBalance = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBBalanceTemp = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBName = New System.Windows.Forms.TextBox()
        Me.cmbBudget = New System.Windows.Forms.ComboBox()
        Me.txtBCode = New System.Windows.Forms.TextBox()
        Me.btnSelectBudget = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtApprover = New System.Windows.Forms.TextBox()
        Me.btnSelectUser = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSuggestDate = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCheckRepeat = New System.Windows.Forms.Button()
        Me.txtRepeat = New System.Windows.Forms.TextBox()
        Me.pnBook = New System.Windows.Forms.Panel()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.pnType = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBookType = New System.Windows.Forms.Label()
        Me.cmbMatType = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tabSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbclear = New System.Windows.Forms.ToolStripButton()
        Me.pnCondition1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmblocation = New System.Windows.Forms.ComboBox()
        Me.cmbSearchBudget = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbPatron = New System.Windows.Forms.ComboBox()
        Me.lblSGDate = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbSearchType = New System.Windows.Forms.ComboBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.cmbCycle = New System.Windows.Forms.ComboBox()
        Me.lblSearchPriority = New System.Windows.Forms.Label()
        Me.cmbSearchPriority = New System.Windows.Forms.ComboBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ckDate = New System.Windows.Forms.CheckBox()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tspControl.SuspendLayout()
        Me.pnSplit.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.pnAll.SuspendLayout()
        Me.pnUserBudget.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pnBook.SuspendLayout()
        Me.pnType.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnCondition1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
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
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        Me.SplitContainer1.Panel2.Controls.Add(Me.grbResource)
        '
        'grbDgv
        '
        Me.grbDgv.Controls.Add(Me.Panel1)
        Me.grbDgv.Controls.Add(Me.pnNav)
        Me.grbDgv.Controls.Add(Me.pnSave)
        Me.grbDgv.Controls.Add(Me.tspControl)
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
        Me.dgvSuggestion.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSuggestion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSuggestion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSuggestion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuggestion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSuggestion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.ColPRIO, Me.ColSGID, Me.ColPic, Me.ColRepeatNote, Me.ColComplete, Me.ColCompleteComment, Me.ColitemTitle, Me.ColISBN, Me.ColVDNAME, Me.ColYEAR, Me.ColEDITION, Me.Colquantity, Me.ColPRICE, Me.Colunitname, Me.Colupid, Me.ColSUGGESTUSERID, Me.Collangcode, Me.Coluser})
        resources.ApplyResources(Me.dgvSuggestion, "dgvSuggestion")
        Me.dgvSuggestion.MultiSelect = False
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgvSuggestion.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColPRIO
        '
        Me.ColPRIO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRIO.DataPropertyName = "PRIONAME"
        resources.ApplyResources(Me.ColPRIO, "ColPRIO")
        Me.ColPRIO.Name = "ColPRIO"
        Me.ColPRIO.ReadOnly = True
        '
        'ColSGID
        '
        Me.ColSGID.DataPropertyName = "SGID"
        resources.ApplyResources(Me.ColSGID, "ColSGID")
        Me.ColSGID.Name = "ColSGID"
        Me.ColSGID.ReadOnly = True
        '
        'ColPic
        '
        Me.ColPic.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColPic.DataPropertyName = "Complete"
        resources.ApplyResources(Me.ColPic, "ColPic")
        Me.ColPic.Name = "ColPic"
        Me.ColPic.ReadOnly = True
        '
        'ColRepeatNote
        '
        Me.ColRepeatNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColRepeatNote.DataPropertyName = "repeatflag"
        resources.ApplyResources(Me.ColRepeatNote, "ColRepeatNote")
        Me.ColRepeatNote.Name = "ColRepeatNote"
        Me.ColRepeatNote.ReadOnly = True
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
        Me.ColVDNAME.DataPropertyName = "PUBLISHER"
        resources.ApplyResources(Me.ColVDNAME, "ColVDNAME")
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        '
        'ColYEAR
        '
        Me.ColYEAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColYEAR, "ColYEAR")
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        '
        'ColEDITION
        '
        Me.ColEDITION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColEDITION, "ColEDITION")
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colquantity.DataPropertyName = "quantity"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Colquantity, "Colquantity")
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        '
        'ColPRICE
        '
        Me.ColPRICE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRICE.DataPropertyName = "PRICE"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.ColPRICE.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColPRICE, "ColPRICE")
        Me.ColPRICE.Name = "ColPRICE"
        Me.ColPRICE.ReadOnly = True
        '
        'Coluser
        '
        Me.Coluser.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Coluser, "Coluser")
        Me.Coluser.Name = "Coluser"
        Me.Coluser.ReadOnly = True
        '
        'Colunitname
        '
        Me.Colunitname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colunitname.DataPropertyName = "unitname"
        resources.ApplyResources(Me.Colunitname, "Colunitname")
        Me.Colunitname.Name = "Colunitname"
        Me.Colunitname.ReadOnly = True
        '
        'Colupid
        '
        Me.Colupid.DataPropertyName = "upid"
        resources.ApplyResources(Me.Colupid, "Colupid")
        Me.Colupid.Name = "Colupid"
        Me.Colupid.ReadOnly = True
        '
        'ColSUGGESTUSERID
        '
        Me.ColSUGGESTUSERID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColSUGGESTUSERID, "ColSUGGESTUSERID")
        Me.ColSUGGESTUSERID.Name = "ColSUGGESTUSERID"
        Me.ColSUGGESTUSERID.ReadOnly = True
        Me.ColSUGGESTUSERID.Visible = False
        '
        'Collangcode
        '
        resources.ApplyResources(Me.Collangcode, "Collangcode")
        Me.Collangcode.Name = "Collangcode"
        Me.Collangcode.ReadOnly = True
        Me.Collangcode.Visible = False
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
        Me.pnSave.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnSave, "pnSave")
        Me.pnSave.Name = "pnSave"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnMerge, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCMP, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnACQ, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNoAcq, 4, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'BtnACQ
        '
        resources.ApplyResources(Me.BtnACQ, "BtnACQ")
        Me.BtnACQ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnACQ.ForeColor = System.Drawing.Color.Black
        Me.BtnACQ.Name = "BtnACQ"
        Me.BtnACQ.Tag = ""
        Me.BtnACQ.UseVisualStyleBackColor = True
        '
        'btnNoAcq
        '
        resources.ApplyResources(Me.btnNoAcq, "btnNoAcq")
        Me.btnNoAcq.Name = "btnNoAcq"
        Me.btnNoAcq.UseVisualStyleBackColor = True
        '
        'tspControl
        '
        Me.tspControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbNew, Me.tsEdit, Me.tsbSort, Me.tsbPrint, Me.tsbExport, Me.tsbRefresh})
        resources.ApplyResources(Me.tspControl, "tspControl")
        Me.tspControl.Name = "tspControl"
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
        'tsbNew
        '
        Me.tsbNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNew.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.tsbNew, "tsbNew")
        Me.tsbNew.Name = "tsbNew"
        '
        'tsEdit
        '
        Me.tsEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsEdit.Image = My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.tsEdit, "tsEdit")
        Me.tsEdit.Name = "tsEdit"
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = My.Resources.Resources.Print24x24
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.Name = "tsbPrint"
        '
        'tsbExport
        '
        Me.tsbExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExport.Image = My.Resources.Resources.Export24x24
        resources.ApplyResources(Me.tsbExport, "tsbExport")
        Me.tsbExport.Name = "tsbExport"
        '
        'tsbRefresh
        '
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = My.Resources.Resources.Refresh32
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
        resources.ApplyResources(Me.grbResource, "grbResource")
        Me.grbResource.Controls.Add(Me.pnAll)
        Me.grbResource.Controls.Add(Me.ToolStrip1)
        Me.grbResource.Name = "grbResource"
        Me.grbResource.TabStop = False
        '
        'pnAll
        '
        resources.ApplyResources(Me.pnAll, "pnAll")
        Me.pnAll.Controls.Add(Me.pnUserBudget)
        Me.pnAll.Controls.Add(Me.pnBook)
        Me.pnAll.Controls.Add(Me.pnType)
        Me.pnAll.Name = "pnAll"
        '
        'pnUserBudget
        '
        resources.ApplyResources(Me.pnUserBudget, "pnUserBudget")
        Me.pnUserBudget.Controls.Add(Me.GroupBox3)
        Me.pnUserBudget.Controls.Add(Me.GroupBox4)
        Me.pnUserBudget.Controls.Add(Me.GroupBox1)
        Me.pnUserBudget.Name = "pnUserBudget"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label49, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBAmount, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBBalance, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBBalanceTemp, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 2, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBName, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbBudget, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBCode, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnSelectBudget, 4, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'txtBAmount
        '
        Me.txtBAmount.BackColor = System.Drawing.SystemColors.Control
        Me.txtBAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBAmount, "txtBAmount")
        Me.txtBAmount.Name = "txtBAmount"
        Me.txtBAmount.ReadOnly = True
        '
        'txtBBalance
        '
        Me.txtBBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBBalance, "txtBBalance")
        Me.txtBBalance.Name = "txtBBalance"
        Me.txtBBalance.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtBBalanceTemp
        '
        Me.txtBBalanceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBBalanceTemp, "txtBBalanceTemp")
        Me.txtBBalanceTemp.Name = "txtBBalanceTemp"
        Me.txtBBalanceTemp.ReadOnly = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtBName
        '
        resources.ApplyResources(Me.txtBName, "txtBName")
        Me.txtBName.BackColor = System.Drawing.SystemColors.Control
        Me.txtBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBName, 2)
        Me.txtBName.Name = "txtBName"
        Me.txtBName.ReadOnly = True
        '
        'cmbBudget
        '
        Me.cmbBudget.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbBudget.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel5.SetColumnSpan(Me.cmbBudget, 2)
        Me.cmbBudget.FormattingEnabled = True
        resources.ApplyResources(Me.cmbBudget, "cmbBudget")
        Me.cmbBudget.Name = "cmbBudget"
        '
        'txtBCode
        '
        resources.ApplyResources(Me.txtBCode, "txtBCode")
        Me.txtBCode.BackColor = System.Drawing.SystemColors.Control
        Me.txtBCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBCode, 2)
        Me.txtBCode.Name = "txtBCode"
        Me.txtBCode.ReadOnly = True
        '
        'btnSelectBudget
        '
        resources.ApplyResources(Me.btnSelectBudget, "btnSelectBudget")
        Me.btnSelectBudget.Image = My.Resources.Resources.View24
        Me.btnSelectBudget.Name = "btnSelectBudget"
        Me.btnSelectBudget.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanel6.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtSuggestDate, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEmail, 1, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'txtApprover
        '
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.BackColor = System.Drawing.SystemColors.Control
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtSuggestDate
        '
        resources.ApplyResources(Me.txtSuggestDate, "txtSuggestDate")
        Me.txtSuggestDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btnCheckRepeat, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtRepeat, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'btnCheckRepeat
        '
        resources.ApplyResources(Me.btnCheckRepeat, "btnCheckRepeat")
        Me.btnCheckRepeat.Image = My.Resources.Resources.DuplicateCheck24
        Me.btnCheckRepeat.Name = "btnCheckRepeat"
        Me.ToolTip1.SetToolTip(Me.btnCheckRepeat, resources.GetString("btnCheckRepeat.ToolTip"))
        Me.btnCheckRepeat.UseVisualStyleBackColor = True
        '
        'txtRepeat
        '
        resources.ApplyResources(Me.txtRepeat, "txtRepeat")
        Me.txtRepeat.BackColor = System.Drawing.SystemColors.Control
        Me.txtRepeat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRepeat.Name = "txtRepeat"
        Me.txtRepeat.ReadOnly = True
        '
        'pnBook
        '
        resources.ApplyResources(Me.pnBook, "pnBook")
        Me.pnBook.Controls.Add(Me.pnlDetail)
        Me.pnBook.Name = "pnBook"
        '
        'pnlDetail
        '
        resources.ApplyResources(Me.pnlDetail, "pnlDetail")
        Me.pnlDetail.Name = "pnlDetail"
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
        Me.TableLayoutPanel11.Controls.Add(Me.Label14, 2, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'lblBookType
        '
        resources.ApplyResources(Me.lblBookType, "lblBookType")
        Me.lblBookType.Name = "lblBookType"
        '
        'cmbMatType
        '
        Me.cmbMatType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbMatType, "cmbMatType")
        Me.cmbMatType.FormattingEnabled = True
        Me.cmbMatType.Name = "cmbMatType"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Name = "Label14"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tabSave, Me.tsbEdit, Me.tsbclear})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tabSave
        '
        Me.tabSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tabSave, "tabSave")
        Me.tabSave.Image = My.Resources.Resources.Save24x24
        Me.tabSave.Name = "tabSave"
        '
        'tsbEdit
        '
        Me.tsbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEdit.Image = My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.Name = "tsbEdit"
        '
        'tsbclear
        '
        Me.tsbclear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbclear.Image = My.Resources.Resources.Redo24x24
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
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchBudget, 1, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.Label17, 0, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbPatron, 1, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.lblSGDate, 0, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.Label15, 0, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchType, 1, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.txtSearch, 2, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.Label18, 4, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.btnSearch, 6, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbCycle, 5, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.lblSearchPriority, 4, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchPriority, 5, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.FlowLayoutPanel1, 1, 5)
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
        'cmbSearchBudget
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmbSearchBudget, 3)
        Me.cmbSearchBudget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbSearchBudget, "cmbSearchBudget")
        Me.cmbSearchBudget.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSearchBudget.FormattingEnabled = True
        Me.cmbSearchBudget.Name = "cmbSearchBudget"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'cmbPatron
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmbPatron, 3)
        Me.cmbPatron.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbPatron, "cmbPatron")
        Me.cmbPatron.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPatron.FormattingEnabled = True
        Me.cmbPatron.Name = "cmbPatron"
        Me.cmbPatron.TabStop = False
        '
        'lblSGDate
        '
        resources.ApplyResources(Me.lblSGDate, "lblSGDate")
        Me.lblSGDate.Name = "lblSGDate"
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
        Me.cmbSearchType.Items.AddRange(New Object() {resources.GetString("cmbSearchType.Items"), resources.GetString("cmbSearchType.Items1"), resources.GetString("cmbSearchType.Items2"), resources.GetString("cmbSearchType.Items3")})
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
        Me.TableLayoutPanel19.SetColumnSpan(Me.txtSearch, 4)
        Me.txtSearch.Name = "txtSearch"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'cmbCycle
        '
        resources.ApplyResources(Me.cmbCycle, "cmbCycle")
        Me.cmbCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCycle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCycle.FormattingEnabled = True
        Me.cmbCycle.Name = "cmbCycle"
        Me.cmbCycle.TabStop = False
        '
        'lblSearchPriority
        '
        resources.ApplyResources(Me.lblSearchPriority, "lblSearchPriority")
        Me.lblSearchPriority.Name = "lblSearchPriority"
        '
        'cmbSearchPriority
        '
        resources.ApplyResources(Me.cmbSearchPriority, "cmbSearchPriority")
        Me.cmbSearchPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchPriority.FormattingEnabled = True
        Me.cmbSearchPriority.Name = "cmbSearchPriority"
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.ckDate)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpFrom)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label23)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpTo)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'ckDate
        '
        resources.ApplyResources(Me.ckDate, "ckDate")
        Me.ckDate.Name = "ckDate"
        Me.ckDate.UseVisualStyleBackColor = True
        '
        'dtpFrom
        '
        resources.ApplyResources(Me.dtpFrom, "dtpFrom")
        Me.dtpFrom.Name = "dtpFrom"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'dtpTo
        '
        resources.ApplyResources(Me.dtpTo, "dtpTo")
        Me.dtpTo.Name = "dtpTo"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = My.Resources.Resources.Add16x16
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        resources.ApplyResources(Me.NewToolStripMenuItem, "NewToolStripMenuItem")
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Image = My.Resources.Resources.Edit16x16
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        resources.ApplyResources(Me.EditToolStripMenuItem, "EditToolStripMenuItem")
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.Delete16x16
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        resources.ApplyResources(Me.DeleteToolStripMenuItem, "DeleteToolStripMenuItem")
        '
        'btnMerge
        '
        resources.ApplyResources(Me.btnMerge, "btnMerge")
        Me.btnMerge.Name = "btnMerge"
        Me.btnMerge.UseVisualStyleBackColor = True
        '
        'btnCMP
        '
        resources.ApplyResources(Me.btnCMP, "btnCMP")
        Me.btnCMP.Name = "btnCMP"
        Me.btnCMP.UseVisualStyleBackColor = True
        '
        'tsbSort
        '
        Me.tsbSort.Image = Global.Acquisition.My.Resources.Resources.OrderColumn24
        resources.ApplyResources(Me.tsbSort, "tsbSort")
        Me.tsbSort.Name = "tsbSort"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Controls.Add(Me.pnCondition1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'FrmSuggestion
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmSuggestion"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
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
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tspControl.ResumeLayout(False)
        Me.tspControl.PerformLayout()
        Me.pnSplit.ResumeLayout(False)
        Me.grbResource.ResumeLayout(False)
        Me.grbResource.PerformLayout()
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        Me.pnUserBudget.ResumeLayout(False)
        Me.pnUserBudget.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.pnBook.ResumeLayout(False)
        Me.pnBook.PerformLayout()
        Me.pnType.ResumeLayout(False)
        Me.pnType.PerformLayout()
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
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.pnlBackground.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
