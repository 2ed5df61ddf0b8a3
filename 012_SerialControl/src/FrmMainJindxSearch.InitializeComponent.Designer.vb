Partial Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainJindxSearch))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.trvFacet = New System.Windows.Forms.TreeView()
        Me.tgvSearch = New System.Windows.Forms.DataGridView()
        Me.cmsSearch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiBrowse = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiUpIdxflag = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.TabMainIdx = New System.Windows.Forms.TabControl()
        Me.tpList = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvMainIndex = New System.Windows.Forms.DataGridView()
        Me.ColNolist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colsts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNew = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCanCel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColChkid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHoldlist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBiblist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tscLocationfilter = New System.Windows.Forms.ToolStripComboBox()
        Me.tpSearch = New System.Windows.Forms.TabPage()
        Me.TabIdx = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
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
        Me.TpJDetial = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.chkFacet = New System.Windows.Forms.CheckBox()
        Me.TreeGridView1 = New BelsaVik.TreeGridView()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ColNoFin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHHit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBHit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibIDFin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColallId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIndexID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collv = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.TabMainIdx.SuspendLayout()
        Me.tpList.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvMainIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.tspBottom.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tpSearch.SuspendLayout()
        Me.TabIdx.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.TreeGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabMainIdx)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvFacet)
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
        Me.tgvSearch.BackgroundColor = System.Drawing.Color.White
        Me.tgvSearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tgvSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.tgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tgvSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNoFin, Me.ColKey, Me.Colcnt, Me.ColHHit, Me.ColBHit, Me.ColBibIDFin, Me.ColallId, Me.ColIndexID, Me.ColEdit, Me.ColDel, Me.Colep, Me.Collv})
        Me.tgvSearch.ContextMenuStrip = Me.cmsSearch
        resources.ApplyResources(Me.tgvSearch, "tgvSearch")
        Me.tgvSearch.MultiSelect = False
        Me.tgvSearch.Name = "tgvSearch"
        Me.tgvSearch.RowHeadersVisible = False
        Me.tgvSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'cmsSearch
        '
        resources.ApplyResources(Me.cmsSearch, "cmsSearch")
        Me.cmsSearch.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiAdd, Me.cmiEdit, Me.cmiDelete, Me.cmiHistory, Me.cmiBrowse, Me.cmiView, Me.cmiSelect, Me.cmiUpIdxflag})
        Me.cmsSearch.Name = "cmsSearch"
        '
        'cmiAdd
        '
        resources.ApplyResources(Me.cmiAdd, "cmiAdd")
        Me.cmiAdd.Image = Global.SerialControl.My.Resources.Resources.Add161
        Me.cmiAdd.Name = "cmiAdd"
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
        'cmiBrowse
        '
        resources.ApplyResources(Me.cmiBrowse, "cmiBrowse")
        Me.cmiBrowse.Name = "cmiBrowse"
        '
        'cmiView
        '
        resources.ApplyResources(Me.cmiView, "cmiView")
        Me.cmiView.Name = "cmiView"
        '
        'cmiSelect
        '
        Me.cmiSelect.Name = "cmiSelect"
        resources.ApplyResources(Me.cmiSelect, "cmiSelect")
        '
        'cmiUpIdxflag
        '
        resources.ApplyResources(Me.cmiUpIdxflag, "cmiUpIdxflag")
        Me.cmiUpIdxflag.Name = "cmiUpIdxflag"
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
        'TabMainIdx
        '
        Me.TabMainIdx.Controls.Add(Me.tpList)
        Me.TabMainIdx.Controls.Add(Me.tpSearch)
        resources.ApplyResources(Me.TabMainIdx, "TabMainIdx")
        Me.TabMainIdx.Name = "TabMainIdx"
        Me.TabMainIdx.SelectedIndex = 0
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
        Me.Panel4.Controls.Add(Me.dgvMainIndex)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'dgvMainIndex
        '
        Me.dgvMainIndex.AllowUserToAddRows = False
        Me.dgvMainIndex.AllowUserToDeleteRows = False
        Me.dgvMainIndex.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvMainIndex.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvMainIndex.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvMainIndex.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainIndex.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvMainIndex.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMainIndex.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNolist, Me.ColTitle, Me.ColUnit, Me.ColReDate, Me.Colsts, Me.ColNew, Me.ColCanCel, Me.ColChkid, Me.ColHoldlist, Me.ColBiblist, Me.ColISSN})
        resources.ApplyResources(Me.dgvMainIndex, "dgvMainIndex")
        Me.dgvMainIndex.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMainIndex.Name = "dgvMainIndex"
        Me.dgvMainIndex.RowHeadersVisible = False
        Me.dgvMainIndex.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNolist
        '
        Me.ColNolist.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNolist.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.ColNolist, "ColNolist")
        Me.ColNolist.Name = "ColNolist"
        Me.ColNolist.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.ColTitle, "ColTitle")
        Me.ColTitle.Name = "ColTitle"
        '
        'ColUnit
        '
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColUnit.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.ColUnit, "ColUnit")
        Me.ColUnit.Name = "ColUnit"
        '
        'ColReDate
        '
        resources.ApplyResources(Me.ColReDate, "ColReDate")
        Me.ColReDate.Name = "ColReDate"
        '
        'Colsts
        '
        resources.ApplyResources(Me.Colsts, "Colsts")
        Me.Colsts.Name = "Colsts"
        '
        'ColNew
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.NullValue = resources.GetObject("DataGridViewCellStyle6.NullValue")
        DataGridViewCellStyle19.Padding = New System.Windows.Forms.Padding(2)
        Me.ColNew.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.ColNew, "ColNew")
        Me.ColNew.Image = CType(resources.GetObject("ColNew.Image"), System.Drawing.Image)
        Me.ColNew.Name = "ColNew"
        '
        'ColCanCel
        '
        resources.ApplyResources(Me.ColCanCel, "ColCanCel")
        Me.ColCanCel.Image = CType(resources.GetObject("ColCanCel.Image"), System.Drawing.Image)
        Me.ColCanCel.Name = "ColCanCel"
        '
        'ColChkid
        '
        resources.ApplyResources(Me.ColChkid, "ColChkid")
        Me.ColChkid.Name = "ColChkid"
        '
        'ColHoldlist
        '
        resources.ApplyResources(Me.ColHoldlist, "ColHoldlist")
        Me.ColHoldlist.Name = "ColHoldlist"
        '
        'ColBiblist
        '
        resources.ApplyResources(Me.ColBiblist, "ColBiblist")
        Me.ColBiblist.Name = "ColBiblist"
        '
        'ColISSN
        '
        resources.ApplyResources(Me.ColISSN, "ColISSN")
        Me.ColISSN.Name = "ColISSN"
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefresh, Me.ToolStripLabel3, Me.tscLocationfilter})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbRefresh
        '
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'tscLocationfilter
        '
        Me.tscLocationfilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscLocationfilter, "tscLocationfilter")
        Me.tscLocationfilter.Name = "tscLocationfilter"
        Me.tscLocationfilter.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        '
        'tpSearch
        '
        Me.tpSearch.Controls.Add(Me.TabIdx)
        Me.tpSearch.Controls.Add(Me.TableLayoutPanel2)
        Me.tpSearch.Controls.Add(Me.TabControl1)
        Me.tpSearch.Controls.Add(Me.TreeGridView1)
        resources.ApplyResources(Me.tpSearch, "tpSearch")
        Me.tpSearch.Name = "tpSearch"
        Me.tpSearch.UseVisualStyleBackColor = True
        '
        'TabIdx
        '
        Me.TabIdx.Controls.Add(Me.TabPage3)
        Me.TabIdx.Controls.Add(Me.TpJDetial)
        resources.ApplyResources(Me.TabIdx, "TabIdx")
        Me.TabIdx.Name = "TabIdx"
        Me.TabIdx.SelectedIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.SplitContainer1)
        Me.Panel5.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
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
        'TpJDetial
        '
        resources.ApplyResources(Me.TpJDetial, "TpJDetial")
        Me.TpJDetial.Name = "TpJDetial"
        Me.TpJDetial.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.AliceBlue
        Me.TreeGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.TreeGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.TreeGridView1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.TreeGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.TreeGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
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
        'miniToolStrip
        '
        resources.ApplyResources(Me.miniToolStrip, "miniToolStrip")
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ColNoFin
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNoFin.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.ColNoFin, "ColNoFin")
        Me.ColNoFin.Name = "ColNoFin"
        Me.ColNoFin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColKey
        '
        Me.ColKey.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColKey.ContextMenuStrip = Me.cmsSearch
        resources.ApplyResources(Me.ColKey, "ColKey")
        Me.ColKey.Name = "ColKey"
        Me.ColKey.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colcnt
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colcnt.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.Colcnt, "Colcnt")
        Me.Colcnt.Name = "Colcnt"
        '
        'ColHHit
        '
        resources.ApplyResources(Me.ColHHit, "ColHHit")
        Me.ColHHit.Name = "ColHHit"
        '
        'ColBHit
        '
        resources.ApplyResources(Me.ColBHit, "ColBHit")
        Me.ColBHit.Name = "ColBHit"
        '
        'ColBibIDFin
        '
        resources.ApplyResources(Me.ColBibIDFin, "ColBibIDFin")
        Me.ColBibIDFin.Name = "ColBibIDFin"
        '
        'ColallId
        '
        resources.ApplyResources(Me.ColallId, "ColallId")
        Me.ColallId.Name = "ColallId"
        '
        'ColIndexID
        '
        resources.ApplyResources(Me.ColIndexID, "ColIndexID")
        Me.ColIndexID.Name = "ColIndexID"
        '
        'ColEdit
        '
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Name = "ColEdit"
        '
        'ColDel
        '
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Name = "ColDel"
        '
        'Colep
        '
        resources.ApplyResources(Me.Colep, "Colep")
        Me.Colep.Name = "Colep"
        '
        'Collv
        '
        resources.ApplyResources(Me.Collv, "Collv")
        Me.Collv.Name = "Collv"
        '
        'FrmMainJindxSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmMainJindxSearch"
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
        Me.TabMainIdx.ResumeLayout(False)
        Me.tpList.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvMainIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tspBottom.ResumeLayout(False)
        Me.tspBottom.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tpSearch.ResumeLayout(False)
        Me.tpSearch.PerformLayout()
        Me.TabIdx.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.TreeGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
