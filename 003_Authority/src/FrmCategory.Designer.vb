<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCategory
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCategory))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.grpxbLevel1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbCategory = New System.Windows.Forms.CheckBox
        Me.dgvCategory = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.cate_id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cate_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cate_edit = New System.Windows.Forms.DataGridViewImageColumn
        Me.cate_delete = New System.Windows.Forms.DataGridViewImageColumn
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbShowAll1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tslSearch1 = New System.Windows.Forms.ToolStripLabel
        Me.SearchCateBox = New System.Windows.Forms.ToolStripTextBox
        Me.tsbSearchCate = New System.Windows.Forms.ToolStripButton
        Me.tsbNewCate = New System.Windows.Forms.ToolStripButton
        Me.tsbDelCate = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.grpxbLevel2 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cbSubCategory = New System.Windows.Forms.CheckBox
        Me.dgvGroup = New System.Windows.Forms.DataGridView
        Me.Column2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.group_id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.group_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.group_edit = New System.Windows.Forms.DataGridViewImageColumn
        Me.group_delete = New System.Windows.Forms.DataGridViewImageColumn
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tsbShowAll2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tslSearch2 = New System.Windows.Forms.ToolStripLabel
        Me.SearchSubCateBox = New System.Windows.Forms.ToolStripTextBox
        Me.tsbSearchSubCate = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbNewSubCate = New System.Windows.Forms.ToolStripButton
        Me.tsbDelSubCate = New System.Windows.Forms.ToolStripButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSubCateName = New System.Windows.Forms.Label
        Me.lblCategory1 = New System.Windows.Forms.Label
        Me.grpSubject = New System.Windows.Forms.GroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.cbSubject = New System.Windows.Forms.CheckBox
        Me.dgvSubject = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.subject_id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.subject_detail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.subject_edit = New System.Windows.Forms.DataGridViewImageColumn
        Me.subject_del = New System.Windows.Forms.DataGridViewImageColumn
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tslSearch3 = New System.Windows.Forms.ToolStripLabel
        Me.SearchSubjectBox = New System.Windows.Forms.ToolStripTextBox
        Me.tsbSearchSubject = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbDelSubject = New System.Windows.Forms.ToolStripButton
        Me.tsbNewSubject = New System.Windows.Forms.ToolStripButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblCateName1 = New System.Windows.Forms.Label
        Me.lblSubCateName1 = New System.Windows.Forms.Label
        Me.lblSubCategory = New System.Windows.Forms.Label
        Me.lblCategory2 = New System.Windows.Forms.Label
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpxbLevel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.grpxbLevel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.grpSubject.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpxbLevel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        '
        'grpxbLevel1
        '
        resources.ApplyResources(Me.grpxbLevel1, "grpxbLevel1")
        Me.grpxbLevel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grpxbLevel1.Controls.Add(Me.Panel1)
        Me.grpxbLevel1.ForeColor = System.Drawing.Color.Black
        Me.grpxbLevel1.Name = "grpxbLevel1"
        Me.grpxbLevel1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.cbCategory)
        Me.Panel1.Controls.Add(Me.dgvCategory)
        Me.Panel1.Controls.Add(Me.Panel6)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Name = "Panel1"
        '
        'cbCategory
        '
        resources.ApplyResources(Me.cbCategory, "cbCategory")
        Me.cbCategory.Name = "cbCategory"
        Me.cbCategory.UseVisualStyleBackColor = False
        '
        'dgvCategory
        '
        Me.dgvCategory.AllowUserToAddRows = False
        Me.dgvCategory.AllowUserToDeleteRows = False
        Me.dgvCategory.AllowUserToResizeColumns = False
        Me.dgvCategory.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvCategory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCategory.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCategory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCategory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCategory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.cate_id, Me.cate_name, Me.cate_edit, Me.cate_delete})
        resources.ApplyResources(Me.dgvCategory, "dgvCategory")
        Me.dgvCategory.Name = "dgvCategory"
        Me.dgvCategory.RowHeadersVisible = False
        '
        'DataGridViewCheckBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'cate_id
        '
        resources.ApplyResources(Me.cate_id, "cate_id")
        Me.cate_id.Name = "cate_id"
        '
        'cate_name
        '
        Me.cate_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cate_name.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.cate_name, "cate_name")
        Me.cate_name.Name = "cate_name"
        '
        'cate_edit
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.NullValue = resources.GetObject("DataGridViewCellStyle4.NullValue")
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.cate_edit.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.cate_edit, "cate_edit")
        Me.cate_edit.Image = My.Resources.Resources.GridEdit16
        Me.cate_edit.Name = "cate_edit"
        Me.cate_edit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cate_edit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'cate_delete
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.NullValue = resources.GetObject("DataGridViewCellStyle5.NullValue")
        Me.cate_delete.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.cate_delete, "cate_delete")
        Me.cate_delete.Image = My.Resources.Resources.GridDelete16
        Me.cate_delete.Name = "cate_delete"
        Me.cate_delete.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cate_delete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbShowAll1, Me.ToolStripSeparator3, Me.tslSearch1, Me.SearchCateBox, Me.tsbSearchCate, Me.tsbNewCate, Me.tsbDelCate, Me.ToolStripSeparator2})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbShowAll1
        '
        Me.tsbShowAll1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbShowAll1.Image = My.Resources.Resources.ShowAllList
        resources.ApplyResources(Me.tsbShowAll1, "tsbShowAll1")
        Me.tsbShowAll1.Name = "tsbShowAll1"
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
        'SearchCateBox
        '
        Me.SearchCateBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchCateBox.Name = "SearchCateBox"
        resources.ApplyResources(Me.SearchCateBox, "SearchCateBox")
        ' Mono sizes a toolbar text box to its text (an empty one to nothing); its box keeps this width.
        Me.SearchCateBox.TextBox.MinimumSize = New System.Drawing.Size(Me.SearchCateBox.Width, 0)
        '
        'tsbSearchCate
        '
        Me.tsbSearchCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchCate.Image = My.Resources.Resources.FormSearch
        resources.ApplyResources(Me.tsbSearchCate, "tsbSearchCate")
        Me.tsbSearchCate.Name = "tsbSearchCate"
        '
        'tsbNewCate
        '
        Me.tsbNewCate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNewCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewCate.Image = My.Resources.Resources.FormAdd
        resources.ApplyResources(Me.tsbNewCate, "tsbNewCate")
        Me.tsbNewCate.Name = "tsbNewCate"
        '
        'tsbDelCate
        '
        Me.tsbDelCate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelCate.Image = My.Resources.Resources.FormDelete
        resources.ApplyResources(Me.tsbDelCate, "tsbDelCate")
        Me.tsbDelCate.Name = "tsbDelCate"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer2.Panel1.Controls.Add(Me.grpxbLevel2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer2.Panel2.Controls.Add(Me.grpSubject)
        '
        'grpxbLevel2
        '
        resources.ApplyResources(Me.grpxbLevel2, "grpxbLevel2")
        Me.grpxbLevel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grpxbLevel2.Controls.Add(Me.Panel2)
        Me.grpxbLevel2.ForeColor = System.Drawing.Color.Black
        Me.grpxbLevel2.Name = "grpxbLevel2"
        Me.grpxbLevel2.TabStop = False
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.cbSubCategory)
        Me.Panel2.Controls.Add(Me.dgvGroup)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Name = "Panel2"
        '
        'cbSubCategory
        '
        resources.ApplyResources(Me.cbSubCategory, "cbSubCategory")
        Me.cbSubCategory.Name = "cbSubCategory"
        Me.cbSubCategory.UseVisualStyleBackColor = False
        '
        'dgvGroup
        '
        Me.dgvGroup.AllowUserToAddRows = False
        Me.dgvGroup.AllowUserToDeleteRows = False
        Me.dgvGroup.AllowUserToResizeColumns = False
        Me.dgvGroup.AllowUserToResizeRows = False
        Me.dgvGroup.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGroup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.group_id, Me.group_name, Me.group_edit, Me.group_delete})
        resources.ApplyResources(Me.dgvGroup, "dgvGroup")
        Me.dgvGroup.Name = "dgvGroup"
        Me.dgvGroup.RowHeadersVisible = False
        '
        'Column2
        '
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        '
        'group_id
        '
        resources.ApplyResources(Me.group_id, "group_id")
        Me.group_id.Name = "group_id"
        '
        'group_name
        '
        Me.group_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        Me.group_name.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.group_name, "group_name")
        Me.group_name.Name = "group_name"
        '
        'group_edit
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.NullValue = resources.GetObject("DataGridViewCellStyle8.NullValue")
        Me.group_edit.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.group_edit, "group_edit")
        Me.group_edit.Image = My.Resources.Resources.GridEdit16
        Me.group_edit.Name = "group_edit"
        Me.group_edit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.group_edit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'group_delete
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.NullValue = resources.GetObject("DataGridViewCellStyle9.NullValue")
        Me.group_delete.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.group_delete, "group_delete")
        Me.group_delete.Image = My.Resources.Resources.GridDelete16
        Me.group_delete.Name = "group_delete"
        Me.group_delete.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.group_delete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbShowAll2, Me.ToolStripSeparator4, Me.tslSearch2, Me.SearchSubCateBox, Me.tsbSearchSubCate, Me.ToolStripSeparator1, Me.tsbNewSubCate, Me.tsbDelSubCate})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tsbShowAll2
        '
        Me.tsbShowAll2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbShowAll2.Image = My.Resources.Resources.ShowAllList
        resources.ApplyResources(Me.tsbShowAll2, "tsbShowAll2")
        Me.tsbShowAll2.Name = "tsbShowAll2"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'tslSearch2
        '
        Me.tslSearch2.Name = "tslSearch2"
        resources.ApplyResources(Me.tslSearch2, "tslSearch2")
        '
        'SearchSubCateBox
        '
        Me.SearchSubCateBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchSubCateBox.Name = "SearchSubCateBox"
        resources.ApplyResources(Me.SearchSubCateBox, "SearchSubCateBox")
        Me.SearchSubCateBox.TextBox.MinimumSize = New System.Drawing.Size(Me.SearchSubCateBox.Width, 0)
        '
        'tsbSearchSubCate
        '
        Me.tsbSearchSubCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchSubCate.Image = My.Resources.Resources.FormSearch1
        resources.ApplyResources(Me.tsbSearchSubCate, "tsbSearchSubCate")
        Me.tsbSearchSubCate.Name = "tsbSearchSubCate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbNewSubCate
        '
        Me.tsbNewSubCate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNewSubCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewSubCate.Image = My.Resources.Resources.FormAdd
        resources.ApplyResources(Me.tsbNewSubCate, "tsbNewSubCate")
        Me.tsbNewSubCate.Name = "tsbNewSubCate"
        '
        'tsbDelSubCate
        '
        Me.tsbDelSubCate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelSubCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelSubCate.Image = My.Resources.Resources.FormDelete
        resources.ApplyResources(Me.tsbDelSubCate, "tsbDelSubCate")
        Me.tsbDelSubCate.Name = "tsbDelSubCate"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.lblSubCateName)
        Me.Panel3.Controls.Add(Me.lblCategory1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblSubCateName
        '
        resources.ApplyResources(Me.lblSubCateName, "lblSubCateName")
        Me.lblSubCateName.Name = "lblSubCateName"
        '
        'lblCategory1
        '
        resources.ApplyResources(Me.lblCategory1, "lblCategory1")
        Me.lblCategory1.Name = "lblCategory1"
        '
        'grpSubject
        '
        resources.ApplyResources(Me.grpSubject, "grpSubject")
        Me.grpSubject.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grpSubject.Controls.Add(Me.Panel4)
        Me.grpSubject.ForeColor = System.Drawing.Color.Black
        Me.grpSubject.Name = "grpSubject"
        Me.grpSubject.TabStop = False
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.cbSubject)
        Me.Panel4.Controls.Add(Me.dgvSubject)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.ForeColor = System.Drawing.Color.Black
        Me.Panel4.Name = "Panel4"
        '
        'cbSubject
        '
        resources.ApplyResources(Me.cbSubject, "cbSubject")
        Me.cbSubject.Name = "cbSubject"
        Me.cbSubject.UseVisualStyleBackColor = False
        '
        'dgvSubject
        '
        Me.dgvSubject.AllowUserToAddRows = False
        Me.dgvSubject.AllowUserToDeleteRows = False
        Me.dgvSubject.AllowUserToResizeColumns = False
        Me.dgvSubject.AllowUserToResizeRows = False
        Me.dgvSubject.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubject.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvSubject.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubject.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.subject_id, Me.subject_detail, Me.subject_edit, Me.subject_del})
        resources.ApplyResources(Me.dgvSubject, "dgvSubject")
        Me.dgvSubject.Name = "dgvSubject"
        Me.dgvSubject.RowHeadersVisible = False
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        '
        'subject_id
        '
        resources.ApplyResources(Me.subject_id, "subject_id")
        Me.subject_id.Name = "subject_id"
        '
        'subject_detail
        '
        Me.subject_detail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        Me.subject_detail.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.subject_detail, "subject_detail")
        Me.subject_detail.Name = "subject_detail"
        '
        'subject_edit
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.NullValue = resources.GetObject("DataGridViewCellStyle12.NullValue")
        Me.subject_edit.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.subject_edit, "subject_edit")
        Me.subject_edit.Image = My.Resources.Resources.GridEdit16
        Me.subject_edit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.subject_edit.Name = "subject_edit"
        Me.subject_edit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.subject_edit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'subject_del
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.NullValue = resources.GetObject("DataGridViewCellStyle13.NullValue")
        Me.subject_del.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.subject_del, "subject_del")
        Me.subject_del.Image = My.Resources.Resources.GridDelete16
        Me.subject_del.Name = "subject_del"
        Me.subject_del.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.subject_del.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.ToolStrip3)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator5, Me.tslSearch3, Me.SearchSubjectBox, Me.tsbSearchSubject, Me.ToolStripSeparator6, Me.tsbDelSubject, Me.tsbNewSubject})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.ShowAllList
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'tslSearch3
        '
        Me.tslSearch3.Name = "tslSearch3"
        resources.ApplyResources(Me.tslSearch3, "tslSearch3")
        '
        'SearchSubjectBox
        '
        Me.SearchSubjectBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchSubjectBox.Name = "SearchSubjectBox"
        resources.ApplyResources(Me.SearchSubjectBox, "SearchSubjectBox")
        Me.SearchSubjectBox.TextBox.MinimumSize = New System.Drawing.Size(Me.SearchSubjectBox.Width, 0)
        '
        'tsbSearchSubject
        '
        Me.tsbSearchSubject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchSubject.Image = My.Resources.Resources.FormSearch
        resources.ApplyResources(Me.tsbSearchSubject, "tsbSearchSubject")
        Me.tsbSearchSubject.Name = "tsbSearchSubject"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'tsbDelSubject
        '
        Me.tsbDelSubject.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelSubject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelSubject.Image = My.Resources.Resources.FormDelete
        resources.ApplyResources(Me.tsbDelSubject, "tsbDelSubject")
        Me.tsbDelSubject.Name = "tsbDelSubject"
        '
        'tsbNewSubject
        '
        Me.tsbNewSubject.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNewSubject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewSubject.Image = My.Resources.Resources.FormAdd
        resources.ApplyResources(Me.tsbNewSubject, "tsbNewSubject")
        Me.tsbNewSubject.Name = "tsbNewSubject"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.lblCateName1)
        Me.Panel5.Controls.Add(Me.lblSubCateName1)
        Me.Panel5.Controls.Add(Me.lblSubCategory)
        Me.Panel5.Controls.Add(Me.lblCategory2)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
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
        'lblCateName1
        '
        resources.ApplyResources(Me.lblCateName1, "lblCateName1")
        Me.lblCateName1.Name = "lblCateName1"
        '
        'lblSubCateName1
        '
        resources.ApplyResources(Me.lblSubCateName1, "lblSubCateName1")
        Me.lblSubCateName1.Name = "lblSubCateName1"
        '
        'lblSubCategory
        '
        resources.ApplyResources(Me.lblSubCategory, "lblSubCategory")
        Me.lblSubCategory.Name = "lblSubCategory"
        '
        'lblCategory2
        '
        resources.ApplyResources(Me.lblCategory2, "lblCategory2")
        Me.lblCategory2.Name = "lblCategory2"
        '
        'DataGridViewTextBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'FrmCategory
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Name = "FrmCategory"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpxbLevel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.grpxbLevel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.grpSubject.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.dgvSubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvCategory As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearchCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNewCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpxbLevel1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grpxbLevel2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblCategory1 As System.Windows.Forms.Label
    Friend WithEvents dgvGroup As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearchSubCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNewSubCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelSubCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpSubject As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents dgvSubject As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblSubCategory As System.Windows.Forms.Label
    Friend WithEvents lblCategory2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearchSubject As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNewSubject As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelSubject As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbCategory As System.Windows.Forms.CheckBox
    Friend WithEvents lblSubCateName As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCateName1 As System.Windows.Forms.Label
    Friend WithEvents lblSubCateName1 As System.Windows.Forms.Label
    Friend WithEvents cbSubCategory As System.Windows.Forms.CheckBox
    Friend WithEvents cbSubject As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents SearchSubCateBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tslSearch2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchCateBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tslSearch1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cate_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cate_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cate_edit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cate_delete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tsbShowAll1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbShowAll2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslSearch3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SearchSubjectBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents group_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents group_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents group_edit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents group_delete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents subject_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_detail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_edit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents subject_del As System.Windows.Forms.DataGridViewImageColumn
End Class
