Partial Class FrmSearch
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSearch))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtAdvance = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmsSearch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiEditBib = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiEditItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiHolding = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiBrowse = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkFacet = New System.Windows.Forms.CheckBox()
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.trvFacet = New System.Windows.Forms.TreeView()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvSearch = New System.Windows.Forms.DataGridView()
        Me.ColNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColKey1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBrowse1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColView1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSelect1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.cmsSearch.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.cmsBoolean.SuspendLayout()
        Me.cmsOperation.SuspendLayout()
        Me.cmsGroup.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslAllPage, Me.tstPageNo, Me.tsbPrev, Me.tsbFirst, Me.tslKeyword, Me.ToolStripSeparator2, Me.tslResult, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tscPage, Me.ToolStripLabel2})
        Me.ToolStrip2.Name = "ToolStrip2"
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
        Me.tstPageNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        Me.tscPage.Items.AddRange(New Object() {resources.GetString("tscPage.Items"), resources.GetString("tscPage.Items1"), resources.GetString("tscPage.Items2"), resources.GetString("tscPage.Items3")})
        Me.tscPage.Name = "tscPage"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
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
        'cmsSearch
        '
        resources.ApplyResources(Me.cmsSearch, "cmsSearch")
        Me.cmsSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiEditBib, Me.cmiEditItem, Me.cmiCopy, Me.cmiDelete, Me.cmiItem, Me.cmiHolding, Me.cmiHistory, Me.cmiBrowse, Me.cmiView, Me.cmiSelect})
        Me.cmsSearch.Name = "cmsSearch"
        '
        'cmiEditBib
        '
        resources.ApplyResources(Me.cmiEditBib, "cmiEditBib")
        Me.cmiEditBib.Name = "cmiEditBib"
        '
        'cmiEditItem
        '
        resources.ApplyResources(Me.cmiEditItem, "cmiEditItem")
        Me.cmiEditItem.Name = "cmiEditItem"
        '
        'cmiCopy
        '
        resources.ApplyResources(Me.cmiCopy, "cmiCopy")
        Me.cmiCopy.Name = "cmiCopy"
        '
        'cmiDelete
        '
        resources.ApplyResources(Me.cmiDelete, "cmiDelete")
        Me.cmiDelete.Name = "cmiDelete"
        '
        'cmiItem
        '
        resources.ApplyResources(Me.cmiItem, "cmiItem")
        Me.cmiItem.Name = "cmiItem"
        '
        'cmiHolding
        '
        resources.ApplyResources(Me.cmiHolding, "cmiHolding")
        Me.cmiHolding.Name = "cmiHolding"
        '
        'cmiHistory
        '
        Me.cmiHistory.Image = My.Resources.Resources.History24
        Me.cmiHistory.Name = "cmiHistory"
        resources.ApplyResources(Me.cmiHistory, "cmiHistory")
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
        'btnSearch
        '
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkFacet, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSearch, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkFacet
        '
        resources.ApplyResources(Me.chkFacet, "chkFacet")
        Me.chkFacet.Name = "chkFacet"
        Me.chkFacet.UseVisualStyleBackColor = True
        '
        'cmsBoolean
        '
        resources.ApplyResources(Me.cmsBoolean, "cmsBoolean")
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
        Me.cmsField.Name = "cmsBoolean"
        Me.cmsField.ShowImageMargin = False
        '
        'cmsGroup
        '
        resources.ApplyResources(Me.cmsGroup, "cmsGroup")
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
        Me.cmsValue.Name = "cmbAdvance"
        Me.cmsValue.ShowImageMargin = False
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvFacet)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel4)
        '
        'trvFacet
        '
        resources.ApplyResources(Me.trvFacet, "trvFacet")
        Me.trvFacet.Name = "trvFacet"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.dgvSearch, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'dgvSearch
        '
        Me.dgvSearch.AllowUserToAddRows = False
        Me.dgvSearch.AllowUserToDeleteRows = False
        Me.dgvSearch.AllowUserToResizeColumns = False
        Me.dgvSearch.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSearch.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvSearch.AutoGenerateColumns = False
        Me.dgvSearch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvSearch.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo1, Me.ColKey1, Me.ColHit1, Me.ColEdit1, Me.ColBrowse1, Me.ColView1, Me.ColSelect1})
        Me.dgvSearch.ContextMenuStrip = Me.cmsSearch
        Me.dgvSearch.DataSource = Me.BindingSource1
        resources.ApplyResources(Me.dgvSearch, "dgvSearch")
        Me.dgvSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSearch.MultiSelect = False
        Me.dgvSearch.Name = "dgvSearch"
        Me.dgvSearch.RowHeadersVisible = False
        Me.dgvSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo1
        '
        Me.ColNo1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo1.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColNo1, "ColNo1")
        Me.ColNo1.Name = "ColNo1"
        Me.ColNo1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColKey1
        '
        Me.ColKey1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColKey1.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColKey1, "ColKey1")
        Me.ColKey1.Name = "ColKey1"
        Me.ColKey1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColHit1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColHit1.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ColHit1, "ColHit1")
        Me.ColHit1.Name = "ColHit1"
        Me.ColHit1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColEdit1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = resources.GetObject("DataGridViewCellStyle6.NullValue")
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(2)
        Me.ColEdit1.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColEdit1, "ColEdit1")
        Me.ColEdit1.Image = CType(resources.GetObject("ColEdit1.Image"), System.Drawing.Image)
        Me.ColEdit1.Name = "ColEdit1"
        '
        'ColBrowse1
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = resources.GetObject("DataGridViewCellStyle7.NullValue")
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(2)
        Me.ColBrowse1.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.ColBrowse1, "ColBrowse1")
        Me.ColBrowse1.Image = CType(resources.GetObject("ColBrowse1.Image"), System.Drawing.Image)
        Me.ColBrowse1.Name = "ColBrowse1"
        '
        'ColView1
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.NullValue = resources.GetObject("DataGridViewCellStyle8.NullValue")
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(2)
        Me.ColView1.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ColView1, "ColView1")
        Me.ColView1.Image = CType(resources.GetObject("ColView1.Image"), System.Drawing.Image)
        Me.ColView1.Name = "ColView1"
        '
        'ColSelect1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.NullValue = resources.GetObject("DataGridViewCellStyle9.NullValue")
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSelect1.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ColSelect1, "ColSelect1")
        Me.ColSelect1.Image = CType(resources.GetObject("ColSelect1.Image"), System.Drawing.Image)
        Me.ColSelect1.Name = "ColSelect1"
        '
        'FrmSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmSearch"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.cmsSearch.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.cmsBoolean.ResumeLayout(False)
        Me.cmsOperation.ResumeLayout(False)
        Me.cmsGroup.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
