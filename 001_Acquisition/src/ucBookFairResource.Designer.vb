Partial Class UcBookFairResource
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcBookFairResource))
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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ckDate = New System.Windows.Forms.CheckBox()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmbSearchType = New System.Windows.Forms.ComboBox()
        Me.lblSearchPrio = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbSearchPriority = New System.Windows.Forms.ComboBox()
        Me.cmbCycle = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbOfficer = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grbDgv = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvSuggestion = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQBIBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQITEMID = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Coldiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnetprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colusersuggest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbookshop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colexpand = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colupid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsbControl = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditDetail = New System.Windows.Forms.ToolStripButton()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbSort = New System.Windows.Forms.ToolStripButton()
        Me.pnNav = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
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
        Me.btnQuotation = New System.Windows.Forms.Button()
        Me.btnCompare = New System.Windows.Forms.Button()
        Me.btnNoAcq = New System.Windows.Forms.Button()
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
        Me.Label9 = New System.Windows.Forms.Label()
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
        Me.pnCondition1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grbDgv.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsbControl.SuspendLayout()
        Me.pnNav.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.pnSave.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.SuspendLayout()
        '
        'pnCondition1
        '
        Me.pnCondition1.AutoSize = True
        Me.pnCondition1.Controls.Add(Me.GroupBox2)
        Me.pnCondition1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnCondition1.Location = New System.Drawing.Point(0, 0)
        Me.pnCondition1.Name = "pnCondition1"
        Me.pnCondition1.Size = New System.Drawing.Size(1184, 202)
        Me.pnCondition1.TabIndex = 4
        Me.pnCondition1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel19)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox2.Size = New System.Drawing.Size(1184, 202)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เงื่อนไขการสืบค้น"
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.AutoSize = True
        Me.TableLayoutPanel19.ColumnCount = 8
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.Controls.Add(Me.Label52, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label46, 0, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.cmblocation, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchBudget, 1, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.Label17, 0, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbPatron, 1, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.lblSGDate, 0, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.FlowLayoutPanel1, 1, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.Label15, 0, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.txtSearch, 2, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchType, 1, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.lblSearchPrio, 4, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label18, 4, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchPriority, 5, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbCycle, 5, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.Label6, 4, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbOfficer, 5, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.btnSearch, 6, 6)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(5, 25)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 7
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(1174, 172)
        Me.TableLayoutPanel19.TabIndex = 292
        '
        'Label52
        '
        Me.Label52.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label52.Location = New System.Drawing.Point(3, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(105, 33)
        Me.Label52.TabIndex = 284
        Me.Label52.Text = "สาขาห้องสมุด"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label46.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label46.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label46.Location = New System.Drawing.Point(3, 33)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(105, 33)
        Me.Label46.TabIndex = 280
        Me.Label46.Text = "งบประมาณ"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmblocation
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmblocation, 3)
        Me.cmblocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblocation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmblocation.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmblocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmblocation.FormattingEnabled = True
        Me.cmblocation.Location = New System.Drawing.Point(114, 3)
        Me.cmblocation.Name = "cmblocation"
        Me.cmblocation.Size = New System.Drawing.Size(380, 27)
        Me.cmblocation.TabIndex = 283
        Me.cmblocation.TabStop = False
        '
        'cmbSearchBudget
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmbSearchBudget, 3)
        Me.cmbSearchBudget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchBudget.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbSearchBudget.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbSearchBudget.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSearchBudget.FormattingEnabled = True
        Me.cmbSearchBudget.Location = New System.Drawing.Point(114, 36)
        Me.cmbSearchBudget.Name = "cmbSearchBudget"
        Me.cmbSearchBudget.Size = New System.Drawing.Size(380, 27)
        Me.cmbSearchBudget.TabIndex = 281
        '
        'Label17
        '
        Me.Label17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(3, 66)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 33)
        Me.Label17.TabIndex = 291
        Me.Label17.Text = "ผู้เสนอซื้อ"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPatron
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmbPatron, 3)
        Me.cmbPatron.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatron.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbPatron.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbPatron.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPatron.FormattingEnabled = True
        Me.cmbPatron.Location = New System.Drawing.Point(114, 69)
        Me.cmbPatron.Name = "cmbPatron"
        Me.cmbPatron.Size = New System.Drawing.Size(380, 27)
        Me.cmbPatron.TabIndex = 292
        Me.cmbPatron.TabStop = False
        '
        'lblSGDate
        '
        Me.lblSGDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSGDate.AutoSize = True
        Me.lblSGDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSGDate.Location = New System.Drawing.Point(3, 99)
        Me.lblSGDate.Name = "lblSGDate"
        Me.lblSGDate.Size = New System.Drawing.Size(105, 39)
        Me.lblSGDate.TabIndex = 297
        Me.lblSGDate.Text = "วันที่เสนอซื้อ"
        Me.lblSGDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.ckDate)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpFrom)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label23)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpTo)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(114, 102)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(420, 33)
        Me.FlowLayoutPanel1.TabIndex = 302
        '
        'ckDate
        '
        Me.ckDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckDate.AutoSize = True
        Me.ckDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckDate.Location = New System.Drawing.Point(3, 3)
        Me.ckDate.Name = "ckDate"
        Me.ckDate.Size = New System.Drawing.Size(18, 27)
        Me.ckDate.TabIndex = 0
        Me.ckDate.UseVisualStyleBackColor = True
        '
        'dtpFrom
        '
        Me.dtpFrom.Enabled = False
        Me.dtpFrom.Location = New System.Drawing.Point(27, 3)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(163, 27)
        Me.dtpFrom.TabIndex = 296
        '
        'Label23
        '
        Me.Label23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(196, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 33)
        Me.Label23.TabIndex = 298
        Me.Label23.Text = "ถึง"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpTo
        '
        Me.dtpTo.Enabled = False
        Me.dtpTo.Location = New System.Drawing.Point(230, 3)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(164, 27)
        Me.dtpTo.TabIndex = 297
        '
        'Label15
        '
        Me.Label15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(3, 138)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 34)
        Me.Label15.TabIndex = 282
        Me.Label15.Text = "ประเภทคำค้น"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSearch
        '
        Me.txtSearch.AcceptsReturn = True
        Me.txtSearch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel19.SetColumnSpan(Me.txtSearch, 4)
        Me.txtSearch.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtSearch.Location = New System.Drawing.Point(277, 141)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(633, 27)
        Me.txtSearch.TabIndex = 286
        '
        'cmbSearchType
        '
        Me.cmbSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbSearchType.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbSearchType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSearchType.FormattingEnabled = True
        Me.cmbSearchType.Items.AddRange(New Object() {"ชื่อเรื่อง", "ชื่อผู้แต่ง", "ISBN", "สำนักพิมพ์"})
        Me.cmbSearchType.Location = New System.Drawing.Point(114, 141)
        Me.cmbSearchType.Name = "cmbSearchType"
        Me.cmbSearchType.Size = New System.Drawing.Size(157, 27)
        Me.cmbSearchType.TabIndex = 279
        Me.cmbSearchType.TabStop = False
        '
        'lblSearchPrio
        '
        Me.lblSearchPrio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchPrio.AutoSize = True
        Me.lblSearchPrio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSearchPrio.Location = New System.Drawing.Point(540, 0)
        Me.lblSearchPrio.Name = "lblSearchPrio"
        Me.lblSearchPrio.Size = New System.Drawing.Size(135, 33)
        Me.lblSearchPrio.TabIndex = 295
        Me.lblSearchPrio.Text = "ระดับความต้องการ"
        Me.lblSearchPrio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(540, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(135, 33)
        Me.Label18.TabIndex = 293
        Me.Label18.Text = "รอบการจัดซื้อ"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSearchPriority
        '
        Me.cmbSearchPriority.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSearchPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchPriority.FormattingEnabled = True
        Me.cmbSearchPriority.Location = New System.Drawing.Point(681, 3)
        Me.cmbSearchPriority.Name = "cmbSearchPriority"
        Me.cmbSearchPriority.Size = New System.Drawing.Size(229, 27)
        Me.cmbSearchPriority.TabIndex = 296
        '
        'cmbCycle
        '
        Me.cmbCycle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCycle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbCycle.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbCycle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCycle.FormattingEnabled = True
        Me.cmbCycle.Location = New System.Drawing.Point(681, 36)
        Me.cmbCycle.Name = "cmbCycle"
        Me.cmbCycle.Size = New System.Drawing.Size(229, 27)
        Me.cmbCycle.TabIndex = 294
        Me.cmbCycle.TabStop = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(540, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 33)
        Me.Label6.TabIndex = 293
        Me.Label6.Text = "ผู้ทำรายการ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbOfficer
        '
        Me.cmbOfficer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmbOfficer, 2)
        Me.cmbOfficer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOfficer.FormattingEnabled = True
        Me.cmbOfficer.Location = New System.Drawing.Point(681, 69)
        Me.cmbOfficer.Name = "cmbOfficer"
        Me.cmbOfficer.Size = New System.Drawing.Size(409, 27)
        Me.cmbOfficer.TabIndex = 303
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSearch.Image = My.Resources.Resources.View24
        Me.btnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSearch.Location = New System.Drawing.Point(916, 141)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(30, 28)
        Me.btnSearch.TabIndex = 290
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 202)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1184, 469)
        Me.SplitContainer1.SplitterDistance = 521
        Me.SplitContainer1.TabIndex = 9
        '
        'grbDgv
        '
        Me.grbDgv.Controls.Add(Me.Panel2)
        Me.grbDgv.Controls.Add(Me.tsbControl)
        Me.grbDgv.Controls.Add(Me.pnNav)
        Me.grbDgv.Controls.Add(Me.pnSave)
        Me.grbDgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbDgv.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grbDgv.Location = New System.Drawing.Point(0, 0)
        Me.grbDgv.Name = "grbDgv"
        Me.grbDgv.Size = New System.Drawing.Size(497, 469)
        Me.grbDgv.TabIndex = 7
        Me.grbDgv.TabStop = False
        Me.grbDgv.Text = "รายการทรัพยากรรอจัดซื้อแบบ Book Fair"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvSuggestion)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel2.Location = New System.Drawing.Point(3, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(491, 321)
        Me.Panel2.TabIndex = 16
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
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.ColPRIO, Me.ColACQBIBID, Me.ColACQITEMID, Me.ColPic, Me.ColRepeatNote, Me.ColComplete, Me.ColCompleteComment, Me.ColitemTitle, Me.ColISBN, Me.ColVDNAME, Me.ColYEAR, Me.ColEDITION, Me.Colquantity, Me.ColPRICE, Me.Coldiscount, Me.Colnetprice, Me.Colusersuggest, Me.Colunitname, Me.Colbookshop, Me.Colexpand, Me.Colupid, Me.Collocationid, Me.Colpatronid})
        Me.dgvSuggestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSuggestion.Location = New System.Drawing.Point(0, 0)
        Me.dgvSuggestion.MultiSelect = False
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgvSuggestion.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSuggestion.Size = New System.Drawing.Size(491, 321)
        Me.dgvSuggestion.TabIndex = 13
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.MinimumWidth = 30
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        Me.ColCheck.Width = 30
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColNo.HeaderText = "ลำดับ"
        Me.ColNo.MinimumWidth = 40
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 40
        '
        'ColPRIO
        '
        Me.ColPRIO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRIO.DataPropertyName = "PRIONAME"
        Me.ColPRIO.HeaderText = "ระดับความต้องการ"
        Me.ColPRIO.Name = "ColPRIO"
        Me.ColPRIO.ReadOnly = True
        Me.ColPRIO.Width = 127
        '
        'ColACQBIBID
        '
        Me.ColACQBIBID.DataPropertyName = "ACQBIBID"
        Me.ColACQBIBID.HeaderText = "ACQBIBID"
        Me.ColACQBIBID.Name = "ColACQBIBID"
        Me.ColACQBIBID.ReadOnly = True
        Me.ColACQBIBID.Visible = False
        Me.ColACQBIBID.Width = 116
        '
        'ColACQITEMID
        '
        Me.ColACQITEMID.DataPropertyName = "ACQITEMID"
        Me.ColACQITEMID.HeaderText = "ACQITEMID"
        Me.ColACQITEMID.Name = "ColACQITEMID"
        Me.ColACQITEMID.ReadOnly = True
        Me.ColACQITEMID.Visible = False
        Me.ColACQITEMID.Width = 129
        '
        'ColPic
        '
        Me.ColPic.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColPic.DataPropertyName = "Complete"
        Me.ColPic.HeaderText = "ข้อมูลครบ"
        Me.ColPic.Name = "ColPic"
        Me.ColPic.ReadOnly = True
        Me.ColPic.Width = 76
        '
        'ColRepeatNote
        '
        Me.ColRepeatNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColRepeatNote.DataPropertyName = "repeatflag"
        Me.ColRepeatNote.HeaderText = "ผลการตรวจซ้ำ"
        Me.ColRepeatNote.Name = "ColRepeatNote"
        Me.ColRepeatNote.ReadOnly = True
        Me.ColRepeatNote.Width = 109
        '
        'ColComplete
        '
        Me.ColComplete.DataPropertyName = "ToolTip"
        Me.ColComplete.HeaderText = "Complete"
        Me.ColComplete.Name = "ColComplete"
        Me.ColComplete.ReadOnly = True
        Me.ColComplete.Visible = False
        Me.ColComplete.Width = 109
        '
        'ColCompleteComment
        '
        Me.ColCompleteComment.DataPropertyName = "CompleteComment"
        Me.ColCompleteComment.HeaderText = "CompleteComment"
        Me.ColCompleteComment.Name = "ColCompleteComment"
        Me.ColCompleteComment.ReadOnly = True
        Me.ColCompleteComment.Visible = False
        Me.ColCompleteComment.Width = 180
        '
        'ColitemTitle
        '
        Me.ColitemTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColitemTitle.DataPropertyName = "itemTitle"
        Me.ColitemTitle.HeaderText = "ชื่อเรื่อง/ชื่อผู้แต่ง"
        Me.ColitemTitle.MinimumWidth = 100
        Me.ColitemTitle.Name = "ColitemTitle"
        Me.ColitemTitle.ReadOnly = True
        Me.ColitemTitle.Width = 119
        '
        'ColISBN
        '
        Me.ColISBN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColISBN.DataPropertyName = "ISBN"
        Me.ColISBN.HeaderText = "ISBN"
        Me.ColISBN.MinimumWidth = 120
        Me.ColISBN.Name = "ColISBN"
        Me.ColISBN.ReadOnly = True
        Me.ColISBN.Width = 120
        '
        'ColVDNAME
        '
        Me.ColVDNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColVDNAME.DataPropertyName = "PUBLISHER"
        Me.ColVDNAME.HeaderText = "สำนักพิมพ์"
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        Me.ColVDNAME.Width = 102
        '
        'ColYEAR
        '
        Me.ColYEAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColYEAR.HeaderText = "ปีที่พิมพ์"
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        Me.ColYEAR.Width = 89
        '
        'ColEDITION
        '
        Me.ColEDITION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColEDITION.HeaderText = "ครั้งที่พิมพ์"
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        Me.ColEDITION.Width = 101
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colquantity.DataPropertyName = "quantity"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle7
        Me.Colquantity.HeaderText = "จำนวน(เล่ม)"
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        Me.Colquantity.Width = 124
        '
        'ColPRICE
        '
        Me.ColPRICE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRICE.DataPropertyName = "PRICE"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.ColPRICE.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColPRICE.HeaderText = "ราคา"
        Me.ColPRICE.Name = "ColPRICE"
        Me.ColPRICE.ReadOnly = True
        Me.ColPRICE.Width = 72
        '
        'Coldiscount
        '
        Me.Coldiscount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Coldiscount.DefaultCellStyle = DataGridViewCellStyle9
        Me.Coldiscount.HeaderText = "ส่วนลด(%)"
        Me.Coldiscount.Name = "Coldiscount"
        Me.Coldiscount.ReadOnly = True
        Me.Coldiscount.Width = 109
        '
        'Colnetprice
        '
        Me.Colnetprice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colnetprice.DefaultCellStyle = DataGridViewCellStyle10
        Me.Colnetprice.HeaderText = "ราคาสุทธิ"
        Me.Colnetprice.Name = "Colnetprice"
        Me.Colnetprice.ReadOnly = True
        Me.Colnetprice.Width = 95
        '
        'Colusersuggest
        '
        Me.Colusersuggest.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colusersuggest.HeaderText = "ผู้เสนอซื้อ"
        Me.Colusersuggest.Name = "Colusersuggest"
        Me.Colusersuggest.ReadOnly = True
        '
        'Colunitname
        '
        Me.Colunitname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colunitname.DataPropertyName = "unitname"
        Me.Colunitname.HeaderText = "งบประมาณ"
        Me.Colunitname.Name = "Colunitname"
        Me.Colunitname.ReadOnly = True
        Me.Colunitname.Width = 108
        '
        'Colbookshop
        '
        Me.Colbookshop.HeaderText = "ร้านค้า"
        Me.Colbookshop.Name = "Colbookshop"
        Me.Colbookshop.ReadOnly = True
        Me.Colbookshop.Width = 76
        '
        'Colexpand
        '
        Me.Colexpand.DataPropertyName = "expand"
        Me.Colexpand.HeaderText = "expand"
        Me.Colexpand.Name = "Colexpand"
        Me.Colexpand.ReadOnly = True
        Me.Colexpand.Visible = False
        Me.Colexpand.Width = 92
        '
        'Colupid
        '
        Me.Colupid.DataPropertyName = "upid"
        Me.Colupid.HeaderText = "upid"
        Me.Colupid.Name = "Colupid"
        Me.Colupid.ReadOnly = True
        Me.Colupid.Visible = False
        Me.Colupid.Width = 70
        '
        'Collocationid
        '
        Me.Collocationid.HeaderText = "locationid"
        Me.Collocationid.Name = "Collocationid"
        Me.Collocationid.ReadOnly = True
        Me.Collocationid.Visible = False
        Me.Collocationid.Width = 110
        '
        'Colpatronid
        '
        Me.Colpatronid.HeaderText = "patronid"
        Me.Colpatronid.Name = "Colpatronid"
        Me.Colpatronid.ReadOnly = True
        Me.Colpatronid.Visible = False
        '
        'tsbControl
        '
        Me.tsbControl.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsbControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbNew, Me.tsbEditDetail, Me.tsbImport, Me.tsbExport, Me.tsbRefresh, Me.tsbSort})
        Me.tsbControl.Location = New System.Drawing.Point(3, 23)
        Me.tsbControl.Name = "tsbControl"
        Me.tsbControl.Size = New System.Drawing.Size(491, 48)
        Me.tsbControl.TabIndex = 12
        '
        'tsbSearch
        '
        Me.tsbSearch.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSearch.Image = My.Resources.Resources.Search32
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(48, 45)
        Me.tsbSearch.Text = "สืบค้น"
        Me.tsbSearch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 48)
        '
        'tsbNew
        '
        Me.tsbNew.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbNew.ForeColor = System.Drawing.Color.DimGray
        Me.tsbNew.Image = My.Resources.Resources.Add32
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(35, 45)
        Me.tsbNew.Text = "เพิ่ม"
        Me.tsbNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbEditDetail
        '
        Me.tsbEditDetail.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbEditDetail.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEditDetail.Image = My.Resources.Resources.Edit32
        Me.tsbEditDetail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditDetail.Name = "tsbEditDetail"
        Me.tsbEditDetail.Size = New System.Drawing.Size(44, 45)
        Me.tsbEditDetail.Text = "แก้ไข"
        Me.tsbEditDetail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbImport
        '
        Me.tsbImport.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbImport.ForeColor = System.Drawing.Color.DimGray
        Me.tsbImport.Image = My.Resources.Resources.Import32
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(49, 45)
        Me.tsbImport.Text = "นำเข้า"
        Me.tsbImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbImport.Visible = False
        '
        'tsbExport
        '
        Me.tsbExport.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbExport.ForeColor = System.Drawing.Color.DimGray
        Me.tsbExport.Image = My.Resources.Resources.Export32
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Size = New System.Drawing.Size(52, 45)
        Me.tsbExport.Text = "ส่งออก"
        Me.tsbExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = My.Resources.Resources.Refresh32
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(48, 45)
        Me.tsbRefresh.Text = "รีเฟรช"
        Me.tsbRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSort
        '
        Me.tsbSort.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSort.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSort.Image = My.Resources.Resources.Filter32
        Me.tsbSort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSort.Name = "tsbSort"
        Me.tsbSort.Size = New System.Drawing.Size(72, 45)
        Me.tsbSort.Text = "เรียงลำดับ"
        Me.tsbSort.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'pnNav
        '
        Me.pnNav.Controls.Add(Me.Panel1)
        Me.pnNav.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnNav.Location = New System.Drawing.Point(3, 392)
        Me.pnNav.Name = "pnNav"
        Me.pnNav.Size = New System.Drawing.Size(491, 37)
        Me.pnNav.TabIndex = 15
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(491, 37)
        Me.Panel1.TabIndex = 16
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip2, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(491, 37)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLast, Me.btnNext, Me.lblAllpage, Me.txtPage, Me.btnPrev, Me.btnFirst, Me.ToolStripLabel2, Me.cmbListNum, Me.ToolStripLabel3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(491, 37)
        Me.ToolStrip2.TabIndex = 70
        '
        'btnLast
        '
        Me.btnLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLast.Image = My.Resources.Resources.Arrow6
        Me.btnLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(24, 34)
        Me.btnLast.Text = "Last"
        '
        'btnNext
        '
        Me.btnNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNext.Image = My.Resources.Resources.Arrow4
        Me.btnNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(24, 34)
        Me.btnNext.Text = "Next"
        '
        'lblAllpage
        '
        Me.lblAllpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblAllpage.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblAllpage.Name = "lblAllpage"
        Me.lblAllpage.Size = New System.Drawing.Size(17, 34)
        Me.lblAllpage.Text = "/"
        '
        'txtPage
        '
        Me.txtPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtPage.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(40, 37)
        Me.txtPage.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPrev
        '
        Me.btnPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrev.Image = My.Resources.Resources.Arrow3
        Me.btnPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(24, 34)
        Me.btnPrev.Text = "Previous"
        '
        'btnFirst
        '
        Me.btnFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirst.Image = My.Resources.Resources.Arrow1
        Me.btnFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(24, 34)
        Me.btnFirst.Text = "First"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(48, 34)
        Me.ToolStripLabel2.Text = "แสดง"
        '
        'cmbListNum
        '
        Me.cmbListNum.AutoSize = False
        Me.cmbListNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListNum.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmbListNum.Items.AddRange(New Object() {"20", "30", "50", "100"})
        Me.cmbListNum.Name = "cmbListNum"
        Me.cmbListNum.Size = New System.Drawing.Size(50, 28)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(60, 34)
        Me.ToolStripLabel3.Text = "รายการ"
        '
        'pnSave
        '
        Me.pnSave.AutoScroll = True
        Me.pnSave.Controls.Add(Me.TableLayoutPanel1)
        Me.pnSave.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnSave.Location = New System.Drawing.Point(3, 429)
        Me.pnSave.Name = "pnSave"
        Me.pnSave.Size = New System.Drawing.Size(491, 37)
        Me.pnSave.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnQuotation, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCompare, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNoAcq, 6, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(491, 37)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnQuotation
        '
        Me.btnQuotation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnQuotation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnQuotation.Location = New System.Drawing.Point(3, 6)
        Me.btnQuotation.Name = "btnQuotation"
        Me.btnQuotation.Size = New System.Drawing.Size(210, 28)
        Me.btnQuotation.TabIndex = 48
        Me.btnQuotation.Text = "ตกลงราคา/ขอใบเสนอราคา"
        Me.btnQuotation.UseVisualStyleBackColor = True
        '
        'btnCompare
        '
        Me.btnCompare.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCompare.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCompare.Location = New System.Drawing.Point(219, 6)
        Me.btnCompare.Name = "btnCompare"
        Me.btnCompare.Size = New System.Drawing.Size(138, 28)
        Me.btnCompare.TabIndex = 48
        Me.btnCompare.Text = "เปรียบเทียบราคา"
        Me.btnCompare.UseVisualStyleBackColor = True
        '
        'btnNoAcq
        '
        Me.btnNoAcq.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNoAcq.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnNoAcq.Location = New System.Drawing.Point(410, 6)
        Me.btnNoAcq.Name = "btnNoAcq"
        Me.btnNoAcq.Size = New System.Drawing.Size(78, 28)
        Me.btnNoAcq.TabIndex = 50
        Me.btnNoAcq.Text = "ไม่จัดซื้อ"
        Me.btnNoAcq.UseVisualStyleBackColor = True
        '
        'pnSplit
        '
        Me.pnSplit.Controls.Add(Me.lblSplit)
        Me.pnSplit.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnSplit.Location = New System.Drawing.Point(497, 0)
        Me.pnSplit.Name = "pnSplit"
        Me.pnSplit.Size = New System.Drawing.Size(24, 469)
        Me.pnSplit.TabIndex = 8
        '
        'lblSplit
        '
        Me.lblSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSplit.ImageIndex = 1
        Me.lblSplit.ImageList = Me.imgLst
        Me.lblSplit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSplit.Location = New System.Drawing.Point(0, 0)
        Me.lblSplit.Name = "lblSplit"
        Me.lblSplit.Size = New System.Drawing.Size(24, 469)
        Me.lblSplit.TabIndex = 0
        Me.lblSplit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.grbResource.AutoSize = True
        Me.grbResource.Controls.Add(Me.pnAll)
        Me.grbResource.Controls.Add(Me.ToolStrip1)
        Me.grbResource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbResource.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grbResource.Location = New System.Drawing.Point(0, 0)
        Me.grbResource.Name = "grbResource"
        Me.grbResource.Padding = New System.Windows.Forms.Padding(5)
        Me.grbResource.Size = New System.Drawing.Size(659, 469)
        Me.grbResource.TabIndex = 7
        Me.grbResource.TabStop = False
        Me.grbResource.Text = "ข้อมูลทรัพยากร"
        '
        'pnAll
        '
        Me.pnAll.AutoScroll = True
        Me.pnAll.Controls.Add(Me.pnUserBudget)
        Me.pnAll.Controls.Add(Me.pnBook)
        Me.pnAll.Controls.Add(Me.pnType)
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(5, 73)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(649, 391)
        Me.pnAll.TabIndex = 9
        '
        'pnUserBudget
        '
        Me.pnUserBudget.AutoSize = True
        Me.pnUserBudget.Controls.Add(Me.GroupBox3)
        Me.pnUserBudget.Controls.Add(Me.GroupBox4)
        Me.pnUserBudget.Controls.Add(Me.GroupBox1)
        Me.pnUserBudget.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnUserBudget.Location = New System.Drawing.Point(0, 35)
        Me.pnUserBudget.Name = "pnUserBudget"
        Me.pnUserBudget.Size = New System.Drawing.Size(628, 404)
        Me.pnUserBudget.TabIndex = 15
        '
        'GroupBox3
        '
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(0, 208)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox3.Size = New System.Drawing.Size(628, 196)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "งบประมาณ"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.ColumnCount = 5
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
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
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(5, 25)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(618, 166)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 34)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ชื่องบประมาณ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(3, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 33)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "รหัสงบประมาณ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(3, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(173, 33)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "จำนวนเงินที่ได้รับ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Visible = False
        '
        'Label49
        '
        Me.Label49.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label49.AutoSize = True
        Me.Label49.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label49.Location = New System.Drawing.Point(3, 100)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(173, 33)
        Me.Label49.TabIndex = 4
        Me.Label49.Text = "เงินคงเหลือ"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBAmount
        '
        Me.txtBAmount.BackColor = System.Drawing.SystemColors.Control
        Me.txtBAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBAmount.Location = New System.Drawing.Point(182, 70)
        Me.txtBAmount.Name = "txtBAmount"
        Me.txtBAmount.ReadOnly = True
        Me.txtBAmount.Size = New System.Drawing.Size(109, 27)
        Me.txtBAmount.TabIndex = 19
        Me.txtBAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBAmount.Visible = False
        '
        'txtBBalance
        '
        Me.txtBBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBBalance.Location = New System.Drawing.Point(182, 103)
        Me.txtBBalance.Name = "txtBBalance"
        Me.txtBBalance.ReadOnly = True
        Me.txtBBalance.Size = New System.Drawing.Size(109, 27)
        Me.txtBBalance.TabIndex = 20
        Me.txtBBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(297, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(268, 33)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "บาท"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(297, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(268, 33)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "บาท"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBBalanceTemp
        '
        Me.txtBBalanceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBBalanceTemp.Location = New System.Drawing.Point(182, 136)
        Me.txtBBalanceTemp.Name = "txtBBalanceTemp"
        Me.txtBBalanceTemp.ReadOnly = True
        Me.txtBBalanceTemp.Size = New System.Drawing.Size(109, 27)
        Me.txtBBalanceTemp.TabIndex = 21
        Me.txtBBalanceTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(3, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(173, 33)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "เงินคงเหลือประมาณการ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(297, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(268, 33)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "บาท"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBName
        '
        Me.txtBName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBName.BackColor = System.Drawing.SystemColors.Control
        Me.txtBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBName, 2)
        Me.txtBName.Location = New System.Drawing.Point(182, 3)
        Me.txtBName.Name = "txtBName"
        Me.txtBName.ReadOnly = True
        Me.txtBName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBName.Size = New System.Drawing.Size(383, 27)
        Me.txtBName.TabIndex = 16
        '
        'cmbBudget
        '
        Me.cmbBudget.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbBudget.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel5.SetColumnSpan(Me.cmbBudget, 2)
        Me.cmbBudget.FormattingEnabled = True
        Me.cmbBudget.Location = New System.Drawing.Point(571, 37)
        Me.cmbBudget.Name = "cmbBudget"
        Me.cmbBudget.Size = New System.Drawing.Size(10, 27)
        Me.cmbBudget.TabIndex = 22
        Me.cmbBudget.Visible = False
        '
        'txtBCode
        '
        Me.txtBCode.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBCode.BackColor = System.Drawing.SystemColors.Control
        Me.txtBCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBCode, 2)
        Me.txtBCode.Location = New System.Drawing.Point(182, 37)
        Me.txtBCode.Name = "txtBCode"
        Me.txtBCode.ReadOnly = True
        Me.txtBCode.Size = New System.Drawing.Size(383, 27)
        Me.txtBCode.TabIndex = 18
        '
        'btnSelectBudget
        '
        Me.btnSelectBudget.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSelectBudget.Enabled = False
        Me.btnSelectBudget.Image = My.Resources.Resources.View24
        Me.btnSelectBudget.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSelectBudget.Location = New System.Drawing.Point(571, 3)
        Me.btnSelectBudget.Name = "btnSelectBudget"
        Me.btnSelectBudget.Size = New System.Drawing.Size(30, 28)
        Me.btnSelectBudget.TabIndex = 17
        Me.btnSelectBudget.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.AutoSize = True
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox4.Size = New System.Drawing.Size(628, 134)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ผู้เสนอซื้อ"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.txtApprover, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSelectUser, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label19, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtSuggestDate, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEmail, 1, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(5, 25)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(618, 104)
        Me.TableLayoutPanel6.TabIndex = 1
        '
        'txtApprover
        '
        Me.txtApprover.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtApprover.BackColor = System.Drawing.SystemColors.Control
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApprover.Location = New System.Drawing.Point(124, 4)
        Me.txtApprover.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtApprover.Name = "txtApprover"
        Me.txtApprover.ReadOnly = True
        Me.txtApprover.Size = New System.Drawing.Size(456, 27)
        Me.txtApprover.TabIndex = 14
        '
        'btnSelectUser
        '
        Me.btnSelectUser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSelectUser.Enabled = False
        Me.btnSelectUser.Image = My.Resources.Resources.View24
        Me.btnSelectUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSelectUser.Location = New System.Drawing.Point(586, 4)
        Me.btnSelectUser.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSelectUser.Name = "btnSelectUser"
        Me.btnSelectUser.Size = New System.Drawing.Size(30, 28)
        Me.btnSelectUser.TabIndex = 15
        Me.btnSelectUser.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 36)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "ชื่อผู้เสนอซื้อ"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(3, 71)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(115, 33)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "วันที่เสนอซื้อ"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(3, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 35)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "อีเมลผู้เสนอซื้อ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSuggestDate
        '
        Me.txtSuggestDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSuggestDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuggestDate.Location = New System.Drawing.Point(124, 74)
        Me.txtSuggestDate.Name = "txtSuggestDate"
        Me.txtSuggestDate.ReadOnly = True
        Me.txtSuggestDate.Size = New System.Drawing.Size(456, 27)
        Me.txtSuggestDate.TabIndex = 17
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Control
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Location = New System.Drawing.Point(124, 40)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        Me.txtEmail.Size = New System.Drawing.Size(456, 27)
        Me.txtEmail.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(628, 74)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ผลการตรวจซ้ำ"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.btnCheckRepeat, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtRepeat, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 23)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(622, 48)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'btnCheckRepeat
        '
        Me.btnCheckRepeat.Image = My.Resources.Resources.DuplicateCheck24
        Me.btnCheckRepeat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCheckRepeat.Location = New System.Drawing.Point(574, 3)
        Me.btnCheckRepeat.Name = "btnCheckRepeat"
        Me.btnCheckRepeat.Size = New System.Drawing.Size(30, 28)
        Me.btnCheckRepeat.TabIndex = 45
        Me.btnCheckRepeat.UseVisualStyleBackColor = True
        '
        'txtRepeat
        '
        Me.txtRepeat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRepeat.BackColor = System.Drawing.SystemColors.Control
        Me.txtRepeat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRepeat.Location = New System.Drawing.Point(3, 3)
        Me.txtRepeat.Multiline = True
        Me.txtRepeat.Name = "txtRepeat"
        Me.txtRepeat.ReadOnly = True
        Me.txtRepeat.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRepeat.Size = New System.Drawing.Size(565, 42)
        Me.txtRepeat.TabIndex = 35
        '
        'pnBook
        '
        Me.pnBook.AutoSize = True
        Me.pnBook.Controls.Add(Me.pnlDetail)
        Me.pnBook.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnBook.Location = New System.Drawing.Point(0, 35)
        Me.pnBook.Name = "pnBook"
        Me.pnBook.Size = New System.Drawing.Size(628, 0)
        Me.pnBook.TabIndex = 11
        '
        'pnlDetail
        '
        Me.pnlDetail.AutoSize = True
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDetail.Location = New System.Drawing.Point(0, 0)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(628, 0)
        Me.pnlDetail.TabIndex = 8
        '
        'pnType
        '
        Me.pnType.AutoSize = True
        Me.pnType.Controls.Add(Me.TableLayoutPanel11)
        Me.pnType.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnType.Location = New System.Drawing.Point(0, 0)
        Me.pnType.Name = "pnType"
        Me.pnType.Size = New System.Drawing.Size(628, 35)
        Me.pnType.TabIndex = 10
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.AutoSize = True
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.Controls.Add(Me.lblBookType, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmbMatType, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label14, 2, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel11.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(628, 35)
        Me.TableLayoutPanel11.TabIndex = 7
        '
        'lblBookType
        '
        Me.lblBookType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBookType.AutoSize = True
        Me.lblBookType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblBookType.Location = New System.Drawing.Point(3, 0)
        Me.lblBookType.Name = "lblBookType"
        Me.lblBookType.Size = New System.Drawing.Size(93, 35)
        Me.lblBookType.TabIndex = 23
        Me.lblBookType.Text = "ประเภทวัสดุ"
        Me.lblBookType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMatType
        '
        Me.cmbMatType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatType.Enabled = False
        Me.cmbMatType.FormattingEnabled = True
        Me.cmbMatType.Location = New System.Drawing.Point(102, 4)
        Me.cmbMatType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbMatType.Name = "cmbMatType"
        Me.cmbMatType.Size = New System.Drawing.Size(380, 27)
        Me.cmbMatType.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(488, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 21)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "*"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tabSave, Me.tsbEdit, Me.tsbclear})
        Me.ToolStrip1.Location = New System.Drawing.Point(5, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(649, 48)
        Me.ToolStrip1.TabIndex = 13
        '
        'tabSave
        '
        Me.tabSave.Enabled = False
        Me.tabSave.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabSave.ForeColor = System.Drawing.Color.DimGray
        Me.tabSave.Image = My.Resources.Resources.Save32
        Me.tabSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tabSave.Name = "tabSave"
        Me.tabSave.Size = New System.Drawing.Size(48, 45)
        Me.tabSave.Text = "บันทึก"
        Me.tabSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbEdit
        '
        Me.tsbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEdit.Image = My.Resources.Resources.Edit24x24
        Me.tsbEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(28, 45)
        Me.tsbEdit.Text = "New"
        Me.tsbEdit.Visible = False
        '
        'tsbclear
        '
        Me.tsbclear.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbclear.ForeColor = System.Drawing.Color.DimGray
        Me.tsbclear.Image = My.Resources.Resources.Undo32
        Me.tsbclear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbclear.Name = "tsbclear"
        Me.tsbclear.Size = New System.Drawing.Size(63, 45)
        Me.tsbclear.Text = "ย้อนกลับ"
        Me.tsbclear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'UcBookFairResource
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnCondition1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "UcBookFairResource"
        Me.Size = New System.Drawing.Size(1184, 671)
        Me.pnCondition1.ResumeLayout(False)
        Me.pnCondition1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grbDgv.ResumeLayout(False)
        Me.grbDgv.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsbControl.ResumeLayout(False)
        Me.tsbControl.PerformLayout()
        Me.pnNav.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.pnSave.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
