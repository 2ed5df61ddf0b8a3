Partial Class FrmMainHoldingSearch
    Inherits BelsaVik._inheritForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainHoldingSearch))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.trvFacet = New System.Windows.Forms.TreeView()
        Me.tgvSearch = New BelsaVik.TreeGridView()
        Me.cmsSearch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiOpenBib = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiBrowse = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBoolean = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiAnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiOr = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsOperation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsField = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsGroup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsValue = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtAdvance = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabMainHold = New System.Windows.Forms.TabControl()
        Me.tpList = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvMainHold = New System.Windows.Forms.DataGridView()
        Me.ColNolist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIssn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEditList = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBibIDlist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tspBottom = New System.Windows.Forms.ToolStrip()
        Me.tsbLast1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext1 = New System.Windows.Forms.ToolStripButton()
        Me.tslTotalPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstCurrentPage = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.tscPage1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tpSearch = New System.Windows.Forms.TabPage()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tslKeyword = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslResult = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.chkFacet = New System.Windows.Forms.CheckBox()
        Me.TreeGridView1 = New BelsaVik.TreeGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColKey = New BelsaVik.TreeGridColumn()
        Me.ColBHit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHHit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHoldID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIndexID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBrowse = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.tgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsSearch.SuspendLayout()
        Me.cmsBoolean.SuspendLayout()
        Me.cmsOperation.SuspendLayout()
        Me.cmsGroup.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabMainHold.SuspendLayout()
        Me.tpList.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvMainHold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.tspBottom.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tspTop.SuspendLayout()
        Me.tpSearch.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.TreeGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabMainHold)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvFacet)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tgvSearch)
        '
        'trvFacet
        '
        resources.ApplyResources(Me.trvFacet, "trvFacet")
        Me.trvFacet.Name = "trvFacet"
        '
        'tgvSearch
        '
        Me.tgvSearch.AllowUserToAddRows = False
        Me.tgvSearch.AllowUserToDeleteRows = False
        Me.tgvSearch.AllowUserToResizeColumns = False
        Me.tgvSearch.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.tgvSearch.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.tgvSearch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.tgvSearch.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tgvSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.tgvSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColKey, Me.ColBHit, Me.ColHHit, Me.ColBibID, Me.ColHoldID, Me.ColIndexID, Me.ColEdit, Me.ColDel, Me.ColBrowse})
        Me.tgvSearch.ContextMenuStrip = Me.cmsSearch
        resources.ApplyResources(Me.tgvSearch, "tgvSearch")
        Me.tgvSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.tgvSearch.ImageList = Nothing
        Me.tgvSearch.Name = "tgvSearch"
        Me.tgvSearch.RowHeadersVisible = False
        Me.tgvSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tgvSearch.ShowLines = False
        '
        'cmsSearch
        '
        resources.ApplyResources(Me.cmsSearch, "cmsSearch")
        Me.cmsSearch.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiEdit, Me.cmiDelete, Me.cmiHistory, Me.cmiOpenBib, Me.cmiBrowse, Me.cmiView})
        Me.cmsSearch.Name = "cmsSearch"
        '
        'cmiEdit
        '
        resources.ApplyResources(Me.cmiEdit, "cmiEdit")
        Me.cmiEdit.Name = "cmiEdit"
        '
        'cmiDelete
        '
        resources.ApplyResources(Me.cmiDelete, "cmiDelete")
        Me.cmiDelete.Name = "cmiDelete"
        '
        'cmiHistory
        '
        resources.ApplyResources(Me.cmiHistory, "cmiHistory")
        Me.cmiHistory.Name = "cmiHistory"
        '
        'cmiOpenBib
        '
        resources.ApplyResources(Me.cmiOpenBib, "cmiOpenBib")
        Me.cmiOpenBib.Name = "cmiOpenBib"
        '
        'cmiBrowse
        '
        Me.cmiBrowse.Name = "cmiBrowse"
        resources.ApplyResources(Me.cmiBrowse, "cmiBrowse")
        '
        'cmiView
        '
        resources.ApplyResources(Me.cmiView, "cmiView")
        Me.cmiView.Name = "cmiView"
        '
        'cmsBoolean
        '
        resources.ApplyResources(Me.cmsBoolean, "cmsBoolean")
        Me.cmsBoolean.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsBoolean.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiAnd, Me.tmiOr})
        Me.cmsBoolean.Name = "cmsBoolean"
        Me.cmsBoolean.ShowImageMargin = False
        '
        'tmiAnd
        '
        Me.tmiAnd.Name = "tmiAnd"
        resources.ApplyResources(Me.tmiAnd, "tmiAnd")
        '
        'tmiOr
        '
        Me.tmiOr.Name = "tmiOr"
        resources.ApplyResources(Me.tmiOr, "tmiOr")
        '
        'cmsOperation
        '
        resources.ApplyResources(Me.cmsOperation, "cmsOperation")
        Me.cmsOperation.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsOperation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11})
        Me.cmsOperation.Name = "cmsBoolean"
        Me.cmsOperation.ShowImageMargin = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        '
        'cmsField
        '
        resources.ApplyResources(Me.cmsField, "cmsField")
        Me.cmsField.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsField.Name = "cmsBoolean"
        Me.cmsField.ShowImageMargin = False
        '
        'cmsGroup
        '
        resources.ApplyResources(Me.cmsGroup, "cmsGroup")
        Me.cmsGroup.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsGroup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16})
        Me.cmsGroup.Name = "cmsBoolean"
        Me.cmsGroup.ShowImageMargin = False
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        resources.ApplyResources(Me.ToolStripMenuItem12, "ToolStripMenuItem12")
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        '
        'cmsValue
        '
        resources.ApplyResources(Me.cmsValue, "cmsValue")
        Me.cmsValue.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsValue.Name = "cmbAdvance"
        Me.cmsValue.ShowImageMargin = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtAdvance)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtAdvance
        '
        Me.txtAdvance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtAdvance, "txtAdvance")
        Me.txtAdvance.Name = "txtAdvance"
        Me.txtAdvance.ReadOnly = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        For i As Integer = 1 To 8 : Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize)) : Next
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSearch, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbLocation, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbType, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSearch
        '
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.Name = "txtSearch"
        '
        'cmbLocation
        '
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.Name = "cmbLocation"
        '
        'cmbType
        '
        Me.cmbType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        resources.ApplyResources(Me.cmbType, "cmbType")
        Me.cmbType.Name = "cmbType"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabMainHold
        '
        Me.TabMainHold.Controls.Add(Me.tpList)
        Me.TabMainHold.Controls.Add(Me.tpSearch)
        resources.ApplyResources(Me.TabMainHold, "TabMainHold")
        Me.TabMainHold.Name = "TabMainHold"
        Me.TabMainHold.SelectedIndex = 0
        '
        'tpList
        '
        Me.tpList.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.tpList, "tpList")
        Me.tpList.Name = "tpList"
        Me.tpList.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dgvMainHold)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'dgvMainHold
        '
        Me.dgvMainHold.AllowUserToAddRows = False
        Me.dgvMainHold.AllowUserToDeleteRows = False
        Me.dgvMainHold.AllowUserToResizeColumns = False
        Me.dgvMainHold.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvMainHold.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMainHold.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainHold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMainHold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMainHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNolist, Me.ColTitle, Me.ColIssn, Me.ColEditList, Me.ColBibIDlist})
        resources.ApplyResources(Me.dgvMainHold, "dgvMainHold")
        Me.dgvMainHold.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMainHold.Name = "dgvMainHold"
        Me.dgvMainHold.RowHeadersVisible = False
        Me.dgvMainHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNolist
        '
        Me.ColNolist.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNolist.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColNolist, "ColNolist")
        Me.ColNolist.Name = "ColNolist"
        Me.ColNolist.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColTitle, "ColTitle")
        Me.ColTitle.Name = "ColTitle"
        '
        'ColIssn
        '
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColIssn.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColIssn, "ColIssn")
        Me.ColIssn.Name = "ColIssn"
        '
        'ColEditList
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.NullValue = Nothing
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(2)
        Me.ColEditList.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColEditList, "ColEditList")
        Me.ColEditList.Image = CType(resources.GetObject("ColEditList.Image"), System.Drawing.Image)
        Me.ColEditList.Name = "ColEditList"
        '
        'ColBibIDlist
        '
        resources.ApplyResources(Me.ColBibIDlist, "ColBibIDlist")
        Me.ColBibIDlist.Name = "ColBibIDlist"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.tspBottom)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'tspBottom
        '
        resources.ApplyResources(Me.tspBottom, "tspBottom")
        Me.tspBottom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspBottom.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast1, Me.tsbNext1, Me.tslTotalPage, Me.tstCurrentPage, Me.tsbPrev1, Me.tsbFirst1, Me.ToolStripLabel4, Me.tscPage1, Me.ToolStripLabel5})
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
        'tslTotalPage
        '
        Me.tslTotalPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslTotalPage.BackColor = System.Drawing.SystemColors.Control
        Me.tslTotalPage.Name = "tslTotalPage"
        Me.tslTotalPage.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        resources.ApplyResources(Me.tslTotalPage, "tslTotalPage")
        '
        'tstCurrentPage
        '
        Me.tstCurrentPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstCurrentPage.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.tstCurrentPage, "tstCurrentPage")
        Me.tstCurrentPage.Name = "tstCurrentPage"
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tspTop)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'tspTop
        '
        resources.ApplyResources(Me.tspTop, "tspTop")
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefresh})
        Me.tspTop.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tspTop.Name = "tspTop"
        Me.tspTop.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbRefresh
        '
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'tpSearch
        '
        Me.tpSearch.Controls.Add(Me.SplitContainer1)
        Me.tpSearch.Controls.Add(Me.ToolStrip2)
        Me.tpSearch.Controls.Add(Me.TableLayoutPanel2)
        Me.tpSearch.Controls.Add(Me.TabControl1)
        Me.tpSearch.Controls.Add(Me.TreeGridView1)
        resources.ApplyResources(Me.tpSearch, "tpSearch")
        Me.tpSearch.Name = "tpSearch"
        Me.tpSearch.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslAllPage, Me.tstPageNo, Me.tsbPrev, Me.tsbFirst, Me.tslKeyword, Me.ToolStripSeparator2, Me.tslResult, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tscPage, Me.ToolStripLabel2})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbLast
        '
        Me.tsbLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbLast, "tsbLast")
        Me.tsbLast.Name = "tsbLast"
        '
        'tsbNext
        '
        Me.tsbNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext, "tsbNext")
        Me.tsbNext.Name = "tsbNext"
        '
        'tslAllPage
        '
        resources.ApplyResources(Me.tslAllPage, "tslAllPage")
        Me.tslAllPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslAllPage.Name = "tslAllPage"
        Me.tslAllPage.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        '
        'tstPageNo
        '
        resources.ApplyResources(Me.tstPageNo, "tstPageNo")
        Me.tstPageNo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstPageNo.BackColor = System.Drawing.SystemColors.Menu
        Me.tstPageNo.Name = "tstPageNo"
        '
        'tsbPrev
        '
        Me.tsbPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbPrev, "tsbPrev")
        Me.tsbPrev.Name = "tsbPrev"
        '
        'tsbFirst
        '
        Me.tsbFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst, "tsbFirst")
        Me.tsbFirst.Name = "tsbFirst"
        '
        'tslKeyword
        '
        resources.ApplyResources(Me.tslKeyword, "tslKeyword")
        Me.tslKeyword.Name = "tslKeyword"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tslResult
        '
        Me.tslResult.Name = "tslResult"
        resources.ApplyResources(Me.tslResult, "tslResult")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'tscPage
        '
        resources.ApplyResources(Me.tscPage, "tscPage")
        Me.tscPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscPage.DropDownWidth = 50
        Me.tscPage.Items.AddRange(New Object() {resources.GetString("tscPage.Items"), resources.GetString("tscPage.Items1"), resources.GetString("tscPage.Items2"), resources.GetString("tscPage.Items3")})
        Me.tscPage.Name = "tscPage"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSearch, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkFacet, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'chkFacet
        '
        resources.ApplyResources(Me.chkFacet, "chkFacet")
        Me.chkFacet.Name = "chkFacet"
        Me.chkFacet.UseVisualStyleBackColor = True
        '
        'TreeGridView1
        '
        Me.TreeGridView1.AllowUserToAddRows = False
        Me.TreeGridView1.AllowUserToDeleteRows = False
        Me.TreeGridView1.AllowUserToResizeColumns = False
        Me.TreeGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.AliceBlue
        Me.TreeGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.TreeGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.TreeGridView1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.TreeGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.TreeGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.TreeGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.TreeGridView1, "TreeGridView1")
        Me.TreeGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.TreeGridView1.ImageList = Nothing
        Me.TreeGridView1.MultiSelect = False
        Me.TreeGridView1.Name = "TreeGridView1"
        Me.TreeGridView1.RowHeadersVisible = False
        Me.TreeGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.TreeGridView1.ShowLines = False
        '
        'ColNo
        '
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColKey
        '
        Me.ColKey.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColKey.ContextMenuStrip = Me.cmsSearch
        Me.ColKey.DefaultNodeImage = Nothing
        resources.ApplyResources(Me.ColKey, "ColKey")
        Me.ColKey.Name = "ColKey"
        Me.ColKey.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColKey.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColBHit
        '
        resources.ApplyResources(Me.ColBHit, "ColBHit")
        Me.ColBHit.Name = "ColBHit"
        Me.ColBHit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColHHit
        '
        resources.ApplyResources(Me.ColHHit, "ColHHit")
        Me.ColHHit.Name = "ColHHit"
        Me.ColHHit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColBibID
        '
        resources.ApplyResources(Me.ColBibID, "ColBibID")
        Me.ColBibID.Name = "ColBibID"
        Me.ColBibID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColHoldID
        '
        resources.ApplyResources(Me.ColHoldID, "ColHoldID")
        Me.ColHoldID.Name = "ColHoldID"
        Me.ColHoldID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColIndexID
        '
        resources.ApplyResources(Me.ColIndexID, "ColIndexID")
        Me.ColIndexID.Name = "ColIndexID"
        Me.ColIndexID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColEdit
        '
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = CType(resources.GetObject("ColEdit.Image"), System.Drawing.Image)
        Me.ColEdit.Name = "ColEdit"
        '
        'ColDel
        '
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Image = CType(resources.GetObject("ColDel.Image"), System.Drawing.Image)
        Me.ColDel.Name = "ColDel"
        '
        'ColBrowse
        '
        resources.ApplyResources(Me.ColBrowse, "ColBrowse")
        Me.ColBrowse.Image = CType(resources.GetObject("ColBrowse.Image"), System.Drawing.Image)
        Me.ColBrowse.Name = "ColBrowse"
        '
        'FrmMainHoldingSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmMainHoldingSearch"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.tgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsSearch.ResumeLayout(False)
        Me.cmsBoolean.ResumeLayout(False)
        Me.cmsOperation.ResumeLayout(False)
        Me.cmsGroup.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabMainHold.ResumeLayout(False)
        Me.tpList.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvMainHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tspBottom.ResumeLayout(False)
        Me.tspBottom.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.tpSearch.ResumeLayout(False)
        Me.tpSearch.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.TreeGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
