<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UcBookFairResourceGroup
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcBookFairResourceGroup))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnCondition1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cmblocation = New System.Windows.Forms.ComboBox()
        Me.lblSGDate = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ckDate = New System.Windows.Forms.CheckBox()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmbSearchType = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblSearchPrio = New System.Windows.Forms.Label()
        Me.cmbSearchPriority = New System.Windows.Forms.ComboBox()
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
        Me.Collocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coledit = New System.Windows.Forms.DataGridViewImageColumn()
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
        Me.btnNoAcq = New System.Windows.Forms.Button()
        Me.btnQuotation = New System.Windows.Forms.Button()
        Me.pnSplit = New System.Windows.Forms.Panel()
        Me.lblSplit = New System.Windows.Forms.Label()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.pnAll = New System.Windows.Forms.Panel()
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.ColCheck2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbookshop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbib = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colqty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coledit2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAddUser = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbBuy = New System.Windows.Forms.ToolStripButton()
        Me.tsbNoBuy = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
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
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnCondition1.Size = New System.Drawing.Size(1181, 136)
        Me.pnCondition1.TabIndex = 5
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
        Me.GroupBox2.Size = New System.Drawing.Size(1181, 136)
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
        Me.TableLayoutPanel19.Controls.Add(Me.cmblocation, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lblSGDate, 0, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.FlowLayoutPanel1, 1, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.Label15, 0, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.txtSearch, 2, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchType, 1, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.btnSearch, 6, 6)
        Me.TableLayoutPanel19.Controls.Add(Me.lblSearchPrio, 4, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchPriority, 5, 0)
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
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(1171, 106)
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
        'lblSGDate
        '
        Me.lblSGDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSGDate.AutoSize = True
        Me.lblSGDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSGDate.Location = New System.Drawing.Point(3, 33)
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
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(114, 36)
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
        Me.Label15.Location = New System.Drawing.Point(3, 72)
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
        Me.txtSearch.Location = New System.Drawing.Point(277, 75)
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
        Me.cmbSearchType.Location = New System.Drawing.Point(114, 75)
        Me.cmbSearchType.Name = "cmbSearchType"
        Me.cmbSearchType.Size = New System.Drawing.Size(157, 27)
        Me.cmbSearchType.TabIndex = 279
        Me.cmbSearchType.TabStop = False
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSearch.Image = My.Resources.Resources.View24
        Me.btnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSearch.Location = New System.Drawing.Point(916, 75)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(30, 28)
        Me.btnSearch.TabIndex = 290
        Me.btnSearch.UseVisualStyleBackColor = True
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
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 136)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1181, 497)
        Me.SplitContainer1.SplitterDistance = 519
        Me.SplitContainer1.TabIndex = 10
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
        Me.grbDgv.Size = New System.Drawing.Size(495, 497)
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
        Me.Panel2.Size = New System.Drawing.Size(489, 349)
        Me.Panel2.TabIndex = 16
        '
        'dgvSuggestion
        '
        Me.dgvSuggestion.AllowUserToAddRows = False
        Me.dgvSuggestion.AllowUserToDeleteRows = False
        Me.dgvSuggestion.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSuggestion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSuggestion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSuggestion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuggestion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvSuggestion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.ColPRIO, Me.ColACQBIBID, Me.ColACQITEMID, Me.ColPic, Me.ColRepeatNote, Me.ColComplete, Me.ColCompleteComment, Me.ColitemTitle, Me.ColISBN, Me.ColVDNAME, Me.ColYEAR, Me.ColEDITION, Me.Collocationid, Me.Coledit})
        Me.dgvSuggestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSuggestion.Location = New System.Drawing.Point(0, 0)
        Me.dgvSuggestion.MultiSelect = False
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        Me.dgvSuggestion.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSuggestion.Size = New System.Drawing.Size(489, 349)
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle5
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColYEAR.HeaderText = "ปีที่พิมพ์"
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        Me.ColYEAR.Width = 89
        '
        'ColEDITION
        '
        Me.ColEDITION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColEDITION.HeaderText = "ครั้งที่พิมพ์"
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        Me.ColEDITION.Width = 101
        '
        'Collocationid
        '
        Me.Collocationid.HeaderText = "locationid"
        Me.Collocationid.Name = "Collocationid"
        Me.Collocationid.ReadOnly = True
        Me.Collocationid.Visible = False
        Me.Collocationid.Width = 110
        '
        'Coledit
        '
        Me.Coledit.HeaderText = ""
        Me.Coledit.Image = My.Resources.Resources.GridEdit
        Me.Coledit.Name = "Coledit"
        Me.Coledit.ReadOnly = True
        Me.Coledit.Visible = False
        Me.Coledit.Width = 5
        '
        'tsbControl
        '
        Me.tsbControl.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsbControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbNew, Me.tsbEditDetail, Me.tsbImport, Me.tsbExport, Me.tsbRefresh, Me.tsbSort})
        Me.tsbControl.Location = New System.Drawing.Point(3, 23)
        Me.tsbControl.Name = "tsbControl"
        Me.tsbControl.Size = New System.Drawing.Size(489, 48)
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
        Me.tsbEditDetail.Visible = False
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
        Me.tsbExport.Visible = False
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
        Me.pnNav.Location = New System.Drawing.Point(3, 420)
        Me.pnNav.Name = "pnNav"
        Me.pnNav.Size = New System.Drawing.Size(489, 37)
        Me.pnNav.TabIndex = 15
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(489, 37)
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
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(489, 37)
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
        Me.ToolStrip2.Size = New System.Drawing.Size(489, 37)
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
        Me.pnSave.Location = New System.Drawing.Point(3, 457)
        Me.pnSave.Name = "pnSave"
        Me.pnSave.Size = New System.Drawing.Size(489, 37)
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
        Me.TableLayoutPanel1.Controls.Add(Me.btnNoAcq, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnQuotation, 6, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(489, 37)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnNoAcq
        '
        Me.btnNoAcq.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNoAcq.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnNoAcq.Location = New System.Drawing.Point(3, 6)
        Me.btnNoAcq.Name = "btnNoAcq"
        Me.btnNoAcq.Size = New System.Drawing.Size(78, 28)
        Me.btnNoAcq.TabIndex = 50
        Me.btnNoAcq.Text = "ไม่จัดซื้อ"
        Me.btnNoAcq.UseVisualStyleBackColor = True
        Me.btnNoAcq.Visible = False
        '
        'btnQuotation
        '
        Me.btnQuotation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuotation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnQuotation.Location = New System.Drawing.Point(276, 3)
        Me.btnQuotation.Name = "btnQuotation"
        Me.btnQuotation.Size = New System.Drawing.Size(210, 31)
        Me.btnQuotation.TabIndex = 48
        Me.btnQuotation.Text = "ตกลงราคา/ขอใบเสนอราคา"
        Me.btnQuotation.UseVisualStyleBackColor = True
        '
        'pnSplit
        '
        Me.pnSplit.Controls.Add(Me.lblSplit)
        Me.pnSplit.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnSplit.Location = New System.Drawing.Point(495, 0)
        Me.pnSplit.Name = "pnSplit"
        Me.pnSplit.Size = New System.Drawing.Size(24, 497)
        Me.pnSplit.TabIndex = 8
        '
        'lblSplit
        '
        Me.lblSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSplit.ImageIndex = 0
        Me.lblSplit.ImageList = Me.imgLst
        Me.lblSplit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSplit.Location = New System.Drawing.Point(0, 0)
        Me.lblSplit.Name = "lblSplit"
        Me.lblSplit.Size = New System.Drawing.Size(24, 497)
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
        Me.grbResource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbResource.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grbResource.Location = New System.Drawing.Point(0, 0)
        Me.grbResource.Name = "grbResource"
        Me.grbResource.Padding = New System.Windows.Forms.Padding(5)
        Me.grbResource.Size = New System.Drawing.Size(658, 497)
        Me.grbResource.TabIndex = 7
        Me.grbResource.TabStop = False
        Me.grbResource.Text = "ข้อมูลการเสนอซื้อ / เปรียบเทียบราคา"
        '
        'pnAll
        '
        Me.pnAll.AutoScroll = True
        Me.pnAll.Controls.Add(Me.dgvItem)
        Me.pnAll.Controls.Add(Me.ToolStrip1)
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.pnAll.Location = New System.Drawing.Point(5, 25)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(648, 467)
        Me.pnAll.TabIndex = 9
        '
        'dgvItem
        '
        Me.dgvItem.AllowUserToAddRows = False
        Me.dgvItem.AllowUserToDeleteRows = False
        Me.dgvItem.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvItem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvItem.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck2, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn10, Me.Colbookshop, Me.Colacqbib, Me.Colbs, Me.Colqty, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.ColPatronid, Me.Coledit2})
        Me.dgvItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItem.Location = New System.Drawing.Point(0, 48)
        Me.dgvItem.MultiSelect = False
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.ReadOnly = True
        Me.dgvItem.RowHeadersVisible = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        Me.dgvItem.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItem.Size = New System.Drawing.Size(648, 419)
        Me.dgvItem.TabIndex = 15
        '
        'ColCheck2
        '
        Me.ColCheck2.Frozen = True
        Me.ColCheck2.HeaderText = ""
        Me.ColCheck2.MinimumWidth = 30
        Me.ColCheck2.Name = "ColCheck2"
        Me.ColCheck2.ReadOnly = True
        Me.ColCheck2.Width = 30
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn1.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 40
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn10.HeaderText = "ผู้เสนอซื้อ"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 108
        '
        'Colbookshop
        '
        Me.Colbookshop.HeaderText = "ร้านค้า"
        Me.Colbookshop.Name = "Colbookshop"
        Me.Colbookshop.ReadOnly = True
        Me.Colbookshop.Width = 82
        '
        'Colacqbib
        '
        Me.Colacqbib.DataPropertyName = "ACQBIBID"
        Me.Colacqbib.HeaderText = "ACQBIBID"
        Me.Colacqbib.Name = "Colacqbib"
        Me.Colacqbib.ReadOnly = True
        Me.Colacqbib.Visible = False
        Me.Colacqbib.Width = 116
        '
        'Colbs
        '
        Me.Colbs.DataPropertyName = "bookshop"
        Me.Colbs.HeaderText = "Bookshop"
        Me.Colbs.Name = "Colbs"
        Me.Colbs.ReadOnly = True
        Me.Colbs.Visible = False
        Me.Colbs.Width = 110
        '
        'Colqty
        '
        Me.Colqty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colqty.DataPropertyName = "quantity"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Colqty.DefaultCellStyle = DataGridViewCellStyle9
        Me.Colqty.HeaderText = "จำนวน(เล่ม)"
        Me.Colqty.Name = "Colqty"
        Me.Colqty.ReadOnly = True
        Me.Colqty.Width = 124
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "PRICE"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn7.HeaderText = "ราคา"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 72
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn8.HeaderText = "ส่วนลด(%)"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 118
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn9.HeaderText = "ราคาสุทธิ"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 103
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "unitname"
        Me.DataGridViewTextBoxColumn11.HeaderText = "งบประมาณ"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 117
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "upid"
        Me.DataGridViewTextBoxColumn13.HeaderText = "upid"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 70
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "locationid"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 110
        '
        'ColPatronid
        '
        Me.ColPatronid.HeaderText = "patronid"
        Me.ColPatronid.Name = "ColPatronid"
        Me.ColPatronid.ReadOnly = True
        Me.ColPatronid.Visible = False
        '
        'Coledit2
        '
        Me.Coledit2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Coledit2.HeaderText = ""
        Me.Coledit2.Image = My.Resources.Resources.GridEdit
        Me.Coledit2.Name = "Coledit2"
        Me.Coledit2.ReadOnly = True
        Me.Coledit2.Width = 20
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddUser, Me.ToolStripSeparator2, Me.tsbBuy, Me.tsbNoBuy})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(648, 48)
        Me.ToolStrip1.TabIndex = 16
        '
        'tsbAddUser
        '
        Me.tsbAddUser.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbAddUser.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddUser.Image = My.Resources.Resources.Add32
        Me.tsbAddUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddUser.Name = "tsbAddUser"
        Me.tsbAddUser.Size = New System.Drawing.Size(35, 45)
        Me.tsbAddUser.Text = "เพิ่ม"
        Me.tsbAddUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 48)
        '
        'tsbBuy
        '
        Me.tsbBuy.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbBuy.ForeColor = System.Drawing.Color.DimGray
        Me.tsbBuy.Image = CType(resources.GetObject("tsbBuy.Image"), System.Drawing.Image)
        Me.tsbBuy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBuy.Name = "tsbBuy"
        Me.tsbBuy.Size = New System.Drawing.Size(30, 45)
        Me.tsbBuy.Text = "ซื้อ"
        Me.tsbBuy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbNoBuy
        '
        Me.tsbNoBuy.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbNoBuy.ForeColor = System.Drawing.Color.DimGray
        Me.tsbNoBuy.Image = CType(resources.GetObject("tsbNoBuy.Image"), System.Drawing.Image)
        Me.tsbNoBuy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNoBuy.Name = "tsbNoBuy"
        Me.tsbNoBuy.Size = New System.Drawing.Size(45, 45)
        Me.tsbNoBuy.Text = "ไม่ซื้อ"
        Me.tsbNoBuy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.GridEdit
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 5
        '
        'UcBookFairResourceGroup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnCondition1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "UcBookFairResourceGroup"
        Me.Size = New System.Drawing.Size(1181, 633)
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
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnCondition1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cmblocation As System.Windows.Forms.ComboBox
    Friend WithEvents lblSGDate As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ckDate As System.Windows.Forms.CheckBox
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmbSearchType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSearchPrio As System.Windows.Forms.Label
    Friend WithEvents cmbSearchPriority As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grbDgv As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvSuggestion As System.Windows.Forms.DataGridView
    Friend WithEvents tsbControl As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditDetail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnNav As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAllpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbListNum As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pnSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnQuotation As System.Windows.Forms.Button
    Friend WithEvents btnNoAcq As System.Windows.Forms.Button
    Friend WithEvents pnSplit As System.Windows.Forms.Panel
    Friend WithEvents lblSplit As System.Windows.Forms.Label
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents pnAll As System.Windows.Forms.Panel
    Friend WithEvents dgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbBuy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNoBuy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAddUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSort As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQITEMID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRepeatNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColComplete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCompleteComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coledit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCheck2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbookshop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbib As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colqty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coledit2 As System.Windows.Forms.DataGridViewImageColumn

End Class
