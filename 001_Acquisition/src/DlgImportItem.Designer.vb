<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgImportItem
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
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgImportItem))
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.message = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.help = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.dgvResource = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColDupInFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDupInDB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNetPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPublisher = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIsRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbCategory = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSumNetPrice = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCountRecord = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbShowAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslSearch1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbSearchType = New System.Windows.Forms.ToolStripComboBox()
        Me.SearchBox = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelCate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtBAmount = New System.Windows.Forms.TextBox()
        Me.txtBBalance = New System.Windows.Forms.TextBox()
        Me.txtBBalanceTemp = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBName = New System.Windows.Forms.TextBox()
        Me.cmbBudget = New System.Windows.Forms.ComboBox()
        Me.txtBCode = New System.Windows.Forms.TextBox()
        Me.btnSelectBudget = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCancel2 = New System.Windows.Forms.Button()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.btnCancel2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.ProgressBar1)
        Me.pnlBackground.Controls.Add(Me.Frame2)
        Me.pnlBackground.Controls.Add(Me.dgv)
        Me.pnlBackground.Controls.Add(Me.Panel6)
        Me.pnlBackground.Controls.Add(Me.GroupBox3)
        Me.pnlBackground.Controls.Add(Me.btnImport)
        Me.pnlBackground.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel6
        '
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Controls.Add(Me.btnCancel)
        Me.Panel6.Name = "Panel6"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.ColumnHeadersVisible = False
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.message})
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle38
        Me.dgv.GridColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        '
        'message
        '
        Me.message.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.message.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.message, "message")
        Me.message.Name = "message"
        Me.message.ReadOnly = True
        '
        'btnImport
        '
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImport.Name = "btnImport"
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        resources.ApplyResources(Me.btnPreview, "btnPreview")
        Me.btnPreview.Image = My.Resources.Resources.VirwCard24
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'help
        '
        resources.ApplyResources(Me.help, "help")
        Me.help.ForeColor = System.Drawing.Color.Black
        Me.help.Name = "help"
        '
        'txtFile
        '
        Me.txtFile.AcceptsReturn = True
        Me.txtFile.BackColor = System.Drawing.SystemColors.Control
        Me.txtFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtFile, "txtFile")
        Me.txtFile.ForeColor = System.Drawing.Color.DimGray
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        '
        'btnOpen
        '
        Me.btnOpen.Image = My.Resources.Resources.Open24
        resources.ApplyResources(Me.btnOpen, "btnOpen")
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnDownload
        '
        resources.ApplyResources(Me.btnDownload, "btnDownload")
        Me.btnDownload.Image = My.Resources.Resources.Download24
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'bgWorker
        '
        Me.bgWorker.WorkerReportsProgress = True
        Me.bgWorker.WorkerSupportsCancellation = True
        '
        'dgvResource
        '
        Me.dgvResource.AllowUserToAddRows = False
        Me.dgvResource.AllowUserToDeleteRows = False
        Me.dgvResource.AllowUserToResizeRows = False
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvResource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle40
        Me.dgvResource.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.dgvResource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColDupInFile, Me.ColDupInDB, Me.ColTitle, Me.ColAuthor, Me.ColISN, Me.ColEdition, Me.ColYear, Me.ColUnit, Me.ColQuantity, Me.ColPrice, Me.ColNetPrice, Me.ColPublisher, Me.ColNote, Me.ColRepeat, Me.ColIsRepeat})
        resources.ApplyResources(Me.dgvResource, "dgvResource")
        Me.dgvResource.MultiSelect = False
        Me.dgvResource.Name = "dgvResource"
        Me.dgvResource.RowHeadersVisible = False
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.White
        Me.dgvResource.RowsDefaultCellStyle = DataGridViewCellStyle42
        Me.dgvResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        '
        'ColDupInFile
        '
        Me.ColDupInFile.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColDupInFile.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(Me.ColDupInFile, "ColDupInFile")
        Me.ColDupInFile.Name = "ColDupInFile"
        Me.ColDupInFile.ReadOnly = True
        '
        'ColDupInDB
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColDupInDB.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(Me.ColDupInDB, "ColDupInDB")
        Me.ColDupInDB.Name = "ColDupInDB"
        Me.ColDupInDB.ReadOnly = True
        '
        'ColTitle
        '
        resources.ApplyResources(Me.ColTitle, "ColTitle")
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        '
        'ColAuthor
        '
        resources.ApplyResources(Me.ColAuthor, "ColAuthor")
        Me.ColAuthor.Name = "ColAuthor"
        Me.ColAuthor.ReadOnly = True
        '
        'ColISN
        '
        resources.ApplyResources(Me.ColISN, "ColISN")
        Me.ColISN.Name = "ColISN"
        Me.ColISN.ReadOnly = True
        '
        'ColEdition
        '
        resources.ApplyResources(Me.ColEdition, "ColEdition")
        Me.ColEdition.Name = "ColEdition"
        Me.ColEdition.ReadOnly = True
        '
        'ColYear
        '
        resources.ApplyResources(Me.ColYear, "ColYear")
        Me.ColYear.Name = "ColYear"
        Me.ColYear.ReadOnly = True
        '
        'ColUnit
        '
        resources.ApplyResources(Me.ColUnit, "ColUnit")
        Me.ColUnit.Name = "ColUnit"
        Me.ColUnit.ReadOnly = True
        '
        'ColQuantity
        '
        resources.ApplyResources(Me.ColQuantity, "ColQuantity")
        Me.ColQuantity.Name = "ColQuantity"
        Me.ColQuantity.ReadOnly = True
        '
        'ColPrice
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColPrice.DefaultCellStyle = DataGridViewCellStyle45
        resources.ApplyResources(Me.ColPrice, "ColPrice")
        Me.ColPrice.Name = "ColPrice"
        Me.ColPrice.ReadOnly = True
        '
        'ColNetPrice
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNetPrice.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(Me.ColNetPrice, "ColNetPrice")
        Me.ColNetPrice.Name = "ColNetPrice"
        Me.ColNetPrice.ReadOnly = True
        '
        'ColPublisher
        '
        resources.ApplyResources(Me.ColPublisher, "ColPublisher")
        Me.ColPublisher.Name = "ColPublisher"
        Me.ColPublisher.ReadOnly = True
        '
        'ColNote
        '
        Me.ColNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColNote, "ColNote")
        Me.ColNote.Name = "ColNote"
        Me.ColNote.ReadOnly = True
        '
        'ColRepeat
        '
        resources.ApplyResources(Me.ColRepeat, "ColRepeat")
        Me.ColRepeat.Name = "ColRepeat"
        Me.ColRepeat.ReadOnly = True
        '
        'ColIsRepeat
        '
        resources.ApplyResources(Me.ColIsRepeat, "ColIsRepeat")
        Me.ColIsRepeat.Name = "ColIsRepeat"
        Me.ColIsRepeat.ReadOnly = True
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.cbCategory)
        Me.Panel2.Controls.Add(Me.dgvResource)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Name = "Panel2"
        '
        'cbCategory
        '
        resources.ApplyResources(Me.cbCategory, "cbCategory")
        Me.cbCategory.Name = "cbCategory"
        Me.cbCategory.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSumNetPrice, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCountRecord, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblSumNetPrice
        '
        resources.ApplyResources(Me.lblSumNetPrice, "lblSumNetPrice")
        Me.lblSumNetPrice.BackColor = System.Drawing.SystemColors.Info
        Me.lblSumNetPrice.Name = "lblSumNetPrice"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblCountRecord
        '
        resources.ApplyResources(Me.lblCountRecord, "lblCountRecord")
        Me.lblCountRecord.BackColor = System.Drawing.SystemColors.Info
        Me.lblCountRecord.Name = "lblCountRecord"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbShowAll, Me.ToolStripSeparator3, Me.tslSearch1, Me.tsbSearchType, Me.SearchBox, Me.tsbSearch, Me.tsbDelCate, Me.ToolStripSeparator2})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbShowAll
        '
        Me.tsbShowAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbShowAll.Image = My.Resources.Resources.ShowAllList24
        resources.ApplyResources(Me.tsbShowAll, "tsbShowAll")
        Me.tsbShowAll.Name = "tsbShowAll"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tslSearch1
        '
        Me.tslSearch1.Name = "tslSearch1"
        resources.ApplyResources(Me.tslSearch1, "tslSearch1")
        '
        'tsbSearchType
        '
        Me.tsbSearchType.Items.AddRange(New Object() {resources.GetString("tsbSearchType.Items"), resources.GetString("tsbSearchType.Items1"), resources.GetString("tsbSearchType.Items2"), resources.GetString("tsbSearchType.Items3"), resources.GetString("tsbSearchType.Items4"), resources.GetString("tsbSearchType.Items5")})
        Me.tsbSearchType.Name = "tsbSearchType"
        resources.ApplyResources(Me.tsbSearchType, "tsbSearchType")
        '
        'SearchBox
        '
        Me.SearchBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchBox.Name = "SearchBox"
        resources.ApplyResources(Me.SearchBox, "SearchBox")
        '
        'tsbSearch
        '
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.Image = My.Resources.Resources.FormSearch24
        resources.ApplyResources(Me.tsbSearch, "tsbSearch")
        Me.tsbSearch.Name = "tsbSearch"
        '
        'tsbDelCate
        '
        Me.tsbDelCate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelCate.Image = My.Resources.Resources.FormDelete24
        resources.ApplyResources(Me.tsbDelCate, "tsbDelCate")
        Me.tsbDelCate.Name = "tsbDelCate"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ButtonDropDown
        Me.miniToolStrip.CanOverflow = False
        resources.ApplyResources(Me.miniToolStrip, "miniToolStrip")
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.Name = "miniToolStrip"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label49, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBAmount, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBBalance, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBBalanceTemp, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBName, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbBudget, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBCode, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSelectBudget, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 2, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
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
        'txtBBalanceTemp
        '
        Me.txtBBalanceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBBalanceTemp, "txtBBalanceTemp")
        Me.txtBBalanceTemp.Name = "txtBBalanceTemp"
        Me.txtBBalanceTemp.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtBName
        '
        resources.ApplyResources(Me.txtBName, "txtBName")
        Me.txtBName.BackColor = System.Drawing.SystemColors.Control
        Me.txtBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtBName, 2)
        Me.txtBName.Name = "txtBName"
        Me.txtBName.ReadOnly = True
        '
        'cmbBudget
        '
        Me.cmbBudget.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbBudget.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbBudget, 2)
        Me.cmbBudget.FormattingEnabled = True
        resources.ApplyResources(Me.cmbBudget, "cmbBudget")
        Me.cmbBudget.Name = "cmbBudget"
        '
        'txtBCode
        '
        resources.ApplyResources(Me.txtBCode, "txtBCode")
        Me.txtBCode.BackColor = System.Drawing.SystemColors.Control
        Me.txtBCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtBCode, 2)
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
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
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.help)
        Me.Panel4.Controls.Add(Me.btnDownload)
        Me.Panel4.Controls.Add(Me.btnOpen)
        Me.Panel4.Controls.Add(Me.btnPreview)
        Me.Panel4.Controls.Add(Me.txtFile)
        Me.Panel4.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'btnCancel2
        '
        resources.ApplyResources(Me.btnCancel2, "btnCancel2")
        Me.btnCancel2.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel2.Name = "btnCancel2"
        Me.btnCancel2.UseVisualStyleBackColor = False
        '
        'lblPercent
        '
        resources.ApplyResources(Me.lblPercent, "lblPercent")
        Me.lblPercent.ForeColor = System.Drawing.Color.Black
        Me.lblPercent.Name = "lblPercent"
        '
        'Frame2
        '
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Frame2.Controls.Add(Me.lblPercent)
        Me.Frame2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Name = "cmbLanguage"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Panel5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.cmbLanguage)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'DlgImportItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "DlgImportItem"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents message As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents btnImport As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents help As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents dgvResource As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbShowAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslSearch1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbSearchType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents SearchBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents lblSumNetPrice As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbCategory As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtBAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtBBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtBBalanceTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents cmbBudget As System.Windows.Forms.ComboBox
    Friend WithEvents txtBCode As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectBudget As System.Windows.Forms.Button
    Friend WithEvents lblCountRecord As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Public WithEvents btnCancel2 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColDupInFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDupInDB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQuantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNetPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPublisher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIsRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
