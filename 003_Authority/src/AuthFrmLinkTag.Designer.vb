<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmLinkTag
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpxbLevel1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvLinkBibTag = New System.Windows.Forms.DataGridView()
        Me.LnkCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LnkTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkAuthTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkLinkID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkBibTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkBibTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.LnkDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNewCate = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelCate = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvLinkArticleTag = New System.Windows.Forms.DataGridView()
        Me.LnkJnCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LnkJnTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnAuthTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnLinkID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnBibTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnBibTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.LnkJnDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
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
        Me.pnlBackground.SuspendLayout()
        Me.grpxbLevel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLinkBibTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvLinkArticleTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Location = New System.Drawing.Point(7, 32)
        Me.pnlBackground.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlBackground.Size = New System.Drawing.Size(852, 447)
        '
        'grpxbLevel1
        '
        Me.grpxbLevel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpxbLevel1.Controls.Add(Me.Panel1)
        Me.grpxbLevel1.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpxbLevel1.Location = New System.Drawing.Point(3, 33)
        Me.grpxbLevel1.Name = "grpxbLevel1"
        Me.grpxbLevel1.Size = New System.Drawing.Size(835, 364)
        Me.grpxbLevel1.TabIndex = 8
        Me.grpxbLevel1.TabStop = False
        Me.grpxbLevel1.Text = "Link data"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.dgvLinkBibTag)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(829, 342)
        Me.Panel1.TabIndex = 5
        '
        'dgvLinkBibTag
        '
        Me.dgvLinkBibTag.AllowUserToAddRows = False
        Me.dgvLinkBibTag.AllowUserToDeleteRows = False
        Me.dgvLinkBibTag.AllowUserToResizeColumns = False
        Me.dgvLinkBibTag.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLinkBibTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvLinkBibTag.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBibTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvLinkBibTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLinkBibTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LnkCheck, Me.LnkTypeID, Me.LnkType, Me.LnkAuthTag, Me.LnkAuthTagName, Me.LnkLinkID, Me.LnkBibTag, Me.LnkBibTagName, Me.LnkEdit, Me.LnkDelete})
        Me.dgvLinkBibTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLinkBibTag.Location = New System.Drawing.Point(0, 0)
        Me.dgvLinkBibTag.Name = "dgvLinkBibTag"
        Me.dgvLinkBibTag.RowHeadersVisible = False
        Me.dgvLinkBibTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLinkBibTag.Size = New System.Drawing.Size(829, 342)
        Me.dgvLinkBibTag.TabIndex = 4
        '
        'LnkCheck
        '
        Me.LnkCheck.HeaderText = ""
        Me.LnkCheck.Name = "LnkCheck"
        Me.LnkCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LnkCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.LnkCheck.Width = 25
        '
        'LnkTypeID
        '
        Me.LnkTypeID.HeaderText = "TypeID"
        Me.LnkTypeID.Name = "LnkTypeID"
        Me.LnkTypeID.Visible = False
        Me.LnkTypeID.Width = 20
        '
        'LnkType
        '
        Me.LnkType.HeaderText = "Type"
        Me.LnkType.Name = "LnkType"
        Me.LnkType.Width = 80
        '
        'LnkAuthTag
        '
        Me.LnkAuthTag.HeaderText = "Auth Tag"
        Me.LnkAuthTag.Name = "LnkAuthTag"
        Me.LnkAuthTag.Width = 50
        '
        'LnkAuthTagName
        '
        Me.LnkAuthTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LnkAuthTagName.HeaderText = "Authority tag name"
        Me.LnkAuthTagName.Name = "LnkAuthTagName"
        '
        'LnkLinkID
        '
        Me.LnkLinkID.HeaderText = "LinkID"
        Me.LnkLinkID.Name = "LnkLinkID"
        Me.LnkLinkID.Visible = False
        Me.LnkLinkID.Width = 20
        '
        'LnkBibTag
        '
        Me.LnkBibTag.HeaderText = "Bib Tag"
        Me.LnkBibTag.Name = "LnkBibTag"
        Me.LnkBibTag.Width = 50
        '
        'LnkBibTagName
        '
        Me.LnkBibTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LnkBibTagName.HeaderText = "Bibliographic tag name"
        Me.LnkBibTagName.Name = "LnkBibTagName"
        '
        'LnkEdit
        '
        Me.LnkEdit.HeaderText = ""
        Me.LnkEdit.Image = My.Resources.Resources.Edit16x16
        Me.LnkEdit.Name = "LnkEdit"
        Me.LnkEdit.Width = 25
        '
        'LnkDelete
        '
        Me.LnkDelete.HeaderText = ""
        Me.LnkDelete.Image = My.Resources.Resources.Delete16x16
        Me.LnkDelete.Name = "LnkDelete"
        Me.LnkDelete.Width = 25
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewCate, Me.tsbDelCate})
        Me.ToolStrip1.Location = New System.Drawing.Point(773, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(68, 31)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNewCate
        '
        Me.tsbNewCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewCate.Image = My.Resources.Resources.Add24x24
        Me.tsbNewCate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbNewCate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewCate.Name = "tsbNewCate"
        Me.tsbNewCate.Size = New System.Drawing.Size(28, 28)
        Me.tsbNewCate.Text = "ToolStripButton1"
        Me.tsbNewCate.ToolTipText = "Add Category"
        '
        'tsbDelCate
        '
        Me.tsbDelCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelCate.Image = My.Resources.Resources.Delete24x24
        Me.tsbDelCate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDelCate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelCate.Name = "tsbDelCate"
        Me.tsbDelCate.Size = New System.Drawing.Size(28, 28)
        Me.tsbDelCate.Text = "ToolStripButton1"
        Me.tsbDelCate.ToolTipText = "Delete Category"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(852, 447)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.grpxbLevel1)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(844, 418)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Bibliographic Record"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.ToolStrip2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(844, 418)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Article"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Location = New System.Drawing.Point(3, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(835, 370)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Link data"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.dgvLinkArticleTag)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(829, 348)
        Me.Panel2.TabIndex = 5
        '
        'dgvLinkArticleTag
        '
        Me.dgvLinkArticleTag.AllowUserToAddRows = False
        Me.dgvLinkArticleTag.AllowUserToDeleteRows = False
        Me.dgvLinkArticleTag.AllowUserToResizeColumns = False
        Me.dgvLinkArticleTag.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLinkArticleTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLinkArticleTag.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkArticleTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvLinkArticleTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLinkArticleTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LnkJnCheck, Me.LnkJnTypeID, Me.LnkJnType, Me.LnkJnAuthTag, Me.LnkJnAuthTagName, Me.LnkJnLinkID, Me.LnkJnBibTag, Me.LnkJnBibTagName, Me.LnkJnEdit, Me.LnkJnDelete})
        Me.dgvLinkArticleTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLinkArticleTag.Location = New System.Drawing.Point(0, 0)
        Me.dgvLinkArticleTag.Name = "dgvLinkArticleTag"
        Me.dgvLinkArticleTag.RowHeadersVisible = False
        Me.dgvLinkArticleTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLinkArticleTag.Size = New System.Drawing.Size(829, 348)
        Me.dgvLinkArticleTag.TabIndex = 4
        '
        'LnkJnCheck
        '
        Me.LnkJnCheck.HeaderText = ""
        Me.LnkJnCheck.Name = "LnkJnCheck"
        Me.LnkJnCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LnkJnCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.LnkJnCheck.Width = 25
        '
        'LnkJnTypeID
        '
        Me.LnkJnTypeID.HeaderText = "TypeID"
        Me.LnkJnTypeID.Name = "LnkJnTypeID"
        Me.LnkJnTypeID.Visible = False
        Me.LnkJnTypeID.Width = 20
        '
        'LnkJnType
        '
        Me.LnkJnType.HeaderText = "Type"
        Me.LnkJnType.Name = "LnkJnType"
        Me.LnkJnType.Width = 80
        '
        'LnkJnAuthTag
        '
        Me.LnkJnAuthTag.HeaderText = "Auth Tag"
        Me.LnkJnAuthTag.Name = "LnkJnAuthTag"
        Me.LnkJnAuthTag.Width = 50
        '
        'LnkJnAuthTagName
        '
        Me.LnkJnAuthTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LnkJnAuthTagName.HeaderText = "Authority tag name"
        Me.LnkJnAuthTagName.Name = "LnkJnAuthTagName"
        '
        'LnkJnLinkID
        '
        Me.LnkJnLinkID.HeaderText = "LinkID"
        Me.LnkJnLinkID.Name = "LnkJnLinkID"
        Me.LnkJnLinkID.Visible = False
        Me.LnkJnLinkID.Width = 20
        '
        'LnkJnBibTag
        '
        Me.LnkJnBibTag.HeaderText = "Article Tag"
        Me.LnkJnBibTag.Name = "LnkJnBibTag"
        Me.LnkJnBibTag.Width = 50
        '
        'LnkJnBibTagName
        '
        Me.LnkJnBibTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LnkJnBibTagName.HeaderText = "Bibliographic tag name"
        Me.LnkJnBibTagName.Name = "LnkJnBibTagName"
        '
        'LnkJnEdit
        '
        Me.LnkJnEdit.HeaderText = ""
        Me.LnkJnEdit.Image = My.Resources.Resources.Edit16x16
        Me.LnkJnEdit.Name = "LnkJnEdit"
        Me.LnkJnEdit.Width = 25
        '
        'LnkJnDelete
        '
        Me.LnkJnDelete.HeaderText = ""
        Me.LnkJnDelete.Image = My.Resources.Resources.Delete16x16
        Me.LnkJnDelete.Name = "LnkJnDelete"
        Me.LnkJnDelete.Width = 25
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton3})
        Me.ToolStrip2.Location = New System.Drawing.Point(773, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(68, 31)
        Me.ToolStrip2.TabIndex = 9
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.Add24x24
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton2.Text = "ToolStripButton1"
        Me.ToolStripButton2.ToolTipText = "Add Category"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.Delete24x24
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton3.Text = "ToolStripButton1"
        Me.ToolStripButton3.ToolTipText = "Delete Category"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "TypeID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 20
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Auth Tag"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.HeaderText = "Authority tag name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "LinkID"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 20
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Bib Tag"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 50
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.HeaderText = "Bibliographic tag name"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "TypeID"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 20
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Auth Tag"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 50
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn11.HeaderText = "Authority tag name"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "LinkID"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        Me.DataGridViewTextBoxColumn12.Width = 20
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Article Tag"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 50
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn14.HeaderText = "Bibliographic tag name"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'AuthFrmLinkTag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 486)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MinimumSize = New System.Drawing.Size(175, 123)
        Me.Name = "AuthFrmLinkTag"
        Me.Text = "จัดการข้อมูลการเชื่อมโยงรายการหลักฐาน"
        Me.pnlBackground.ResumeLayout(False)
        Me.grpxbLevel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvLinkBibTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvLinkArticleTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpxbLevel1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvLinkBibTag As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNewCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvLinkArticleTag As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LnkCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LnkTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkAuthTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkAuthTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkLinkID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkBibTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkBibTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents LnkDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents LnkJnCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LnkJnTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnAuthTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnAuthTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnLinkID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnBibTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnBibTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents LnkJnDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
