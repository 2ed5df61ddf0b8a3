<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmList
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmList))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvCrl = New System.Windows.Forms.DataGridView()
        Me.ColCrlNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlOfficer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlUpd = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCrlDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCrlID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscType = New System.Windows.Forms.ToolStripComboBox()
        Me.tstCrlSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbCrlSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbCrlNew = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvRvf = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tstRvfSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbRvfSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbRvfNew = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColRvfNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRvfName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRvfDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRvfTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRvfUpd = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColRvfDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColRvfID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCrl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvRvf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(977, 482)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(736, 20)
        Me.lblTitle.Text = "List"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(973, 478)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.dgvCrl)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(529, 472)
        Me.Panel1.TabIndex = 0
        '
        'dgvCrl
        '
        Me.dgvCrl.AllowUserToAddRows = False
        Me.dgvCrl.AllowUserToDeleteRows = False
        Me.dgvCrl.AllowUserToResizeColumns = False
        Me.dgvCrl.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCrl.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCrl.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvCrl.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCrl.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCrl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCrl.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCrlNo, Me.ColCrlName, Me.ColCrlTotal, Me.ColCrlDesc, Me.ColCrlOfficer, Me.ColCrlUpd, Me.ColCrlDel, Me.ColCrlID})
        Me.dgvCrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCrl.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCrl.Location = New System.Drawing.Point(0, 26)
        Me.dgvCrl.Name = "dgvCrl"
        Me.dgvCrl.RowHeadersVisible = False
        Me.dgvCrl.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCrl.Size = New System.Drawing.Size(527, 444)
        Me.dgvCrl.TabIndex = 1
        '
        'ColCrlNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCrlNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColCrlNo.HeaderText = "No."
        Me.ColCrlNo.Name = "ColCrlNo"
        Me.ColCrlNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCrlNo.Width = 40
        '
        'ColCrlName
        '
        Me.ColCrlName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCrlName.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColCrlName.FillWeight = 30.0!
        Me.ColCrlName.HeaderText = "ชื่อ"
        Me.ColCrlName.Name = "ColCrlName"
        '
        'ColCrlTotal
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCrlTotal.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColCrlTotal.HeaderText = "จำนวน"
        Me.ColCrlTotal.Name = "ColCrlTotal"
        Me.ColCrlTotal.Visible = False
        Me.ColCrlTotal.Width = 60
        '
        'ColCrlDesc
        '
        Me.ColCrlDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCrlDesc.FillWeight = 30.0!
        Me.ColCrlDesc.HeaderText = "รายละเอียด"
        Me.ColCrlDesc.Name = "ColCrlDesc"
        Me.ColCrlDesc.Visible = False
        '
        'ColCrlOfficer
        '
        Me.ColCrlOfficer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCrlOfficer.FillWeight = 30.0!
        Me.ColCrlOfficer.HeaderText = "ผู้สร้าง"
        Me.ColCrlOfficer.Name = "ColCrlOfficer"
        Me.ColCrlOfficer.Visible = False
        '
        'ColCrlUpd
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = CType(resources.GetObject("DataGridViewCellStyle6.NullValue"), Object)
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(2)
        Me.ColCrlUpd.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColCrlUpd.HeaderText = ""
        Me.ColCrlUpd.Image = My.Resources.Resources.GridEdit16
        Me.ColCrlUpd.Name = "ColCrlUpd"
        Me.ColCrlUpd.Width = 30
        '
        'ColCrlDel
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = CType(resources.GetObject("DataGridViewCellStyle7.NullValue"), Object)
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(2)
        Me.ColCrlDel.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColCrlDel.HeaderText = ""
        Me.ColCrlDel.Image = My.Resources.Resources.GridDelete16
        Me.ColCrlDel.Name = "ColCrlDel"
        Me.ColCrlDel.Width = 30
        '
        'ColCrlID
        '
        Me.ColCrlID.HeaderText = "CrlID"
        Me.ColCrlID.Name = "ColCrlID"
        Me.ColCrlID.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscType, Me.tstCrlSearch, Me.tsbCrlSearch, Me.tsbCrlNew})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(1)
        Me.ToolStrip1.Size = New System.Drawing.Size(527, 26)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(75, 21)
        Me.ToolStripLabel1.Text = "Create list :"
        '
        'tscType
        '
        Me.tscType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscType.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscType.Name = "tscType"
        Me.tscType.Size = New System.Drawing.Size(120, 24)
        '
        'tstCrlSearch
        '
        Me.tstCrlSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstCrlSearch.Name = "tstCrlSearch"
        Me.tstCrlSearch.Size = New System.Drawing.Size(180, 24)
        '
        'tsbCrlSearch
        '
        Me.tsbCrlSearch.Image = My.Resources.Resources.Search24
        Me.tsbCrlSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCrlSearch.Name = "tsbCrlSearch"
        Me.tsbCrlSearch.Size = New System.Drawing.Size(58, 21)
        Me.tsbCrlSearch.Text = "ค้นหา"
        '
        'tsbCrlNew
        '
        Me.tsbCrlNew.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbCrlNew.Image = My.Resources.Resources.Add24
        Me.tsbCrlNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCrlNew.Name = "tsbCrlNew"
        Me.tsbCrlNew.Size = New System.Drawing.Size(76, 21)
        Me.tsbCrlNew.Text = "สร้างใหม่"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.dgvRvf)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(538, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(432, 472)
        Me.Panel2.TabIndex = 1
        '
        'dgvRvf
        '
        Me.dgvRvf.AllowUserToAddRows = False
        Me.dgvRvf.AllowUserToDeleteRows = False
        Me.dgvRvf.AllowUserToResizeColumns = False
        Me.dgvRvf.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRvf.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvRvf.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvRvf.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRvf.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvRvf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRvf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRvfNo, Me.ColRvfName, Me.ColRvfDate, Me.ColRvfTotal, Me.ColRvfUpd, Me.ColRvfDel, Me.ColRvfID})
        Me.dgvRvf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRvf.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRvf.Location = New System.Drawing.Point(0, 25)
        Me.dgvRvf.Name = "dgvRvf"
        Me.dgvRvf.RowHeadersVisible = False
        Me.dgvRvf.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRvf.Size = New System.Drawing.Size(430, 445)
        Me.dgvRvf.TabIndex = 2
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tstRvfSearch, Me.tsbRvfSearch, Me.tsbRvfNew})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(1)
        Me.ToolStrip2.Size = New System.Drawing.Size(430, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(79, 20)
        Me.ToolStripLabel2.Text = "Review file :"
        '
        'tstRvfSearch
        '
        Me.tstRvfSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstRvfSearch.Name = "tstRvfSearch"
        Me.tstRvfSearch.Size = New System.Drawing.Size(180, 23)
        '
        'tsbRvfSearch
        '
        Me.tsbRvfSearch.Image = My.Resources.Resources.Search24
        Me.tsbRvfSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRvfSearch.Name = "tsbRvfSearch"
        Me.tsbRvfSearch.Size = New System.Drawing.Size(58, 20)
        Me.tsbRvfSearch.Text = "ค้นหา"
        '
        'tsbRvfNew
        '
        Me.tsbRvfNew.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbRvfNew.Image = My.Resources.Resources.Add24
        Me.tsbRvfNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRvfNew.Name = "tsbRvfNew"
        Me.tsbRvfNew.Size = New System.Drawing.Size(76, 20)
        Me.tsbRvfNew.Text = "สร้างใหม่"
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = CType(resources.GetObject("DataGridViewCellStyle15.NullValue"), Object)
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.GridEdit16
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 30
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = CType(resources.GetObject("DataGridViewCellStyle16.NullValue"), Object)
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn2.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Width = 30
        '
        'ColRvfNo
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColRvfNo.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColRvfNo.HeaderText = "No."
        Me.ColRvfNo.Name = "ColRvfNo"
        Me.ColRvfNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColRvfNo.Width = 40
        '
        'ColRvfName
        '
        Me.ColRvfName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColRvfName.DefaultCellStyle = DataGridViewCellStyle13
        Me.ColRvfName.HeaderText = "ชื่อ"
        Me.ColRvfName.Name = "ColRvfName"
        '
        'ColRvfDate
        '
        Me.ColRvfDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColRvfDate.FillWeight = 50.0!
        Me.ColRvfDate.HeaderText = "วันที่"
        Me.ColRvfDate.Name = "ColRvfDate"
        '
        'ColRvfTotal
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColRvfTotal.DefaultCellStyle = DataGridViewCellStyle14
        Me.ColRvfTotal.HeaderText = "จำนวน"
        Me.ColRvfTotal.Name = "ColRvfTotal"
        Me.ColRvfTotal.Width = 60
        '
        'ColRvfUpd
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = CType(resources.GetObject("DataGridViewCellStyle13.NullValue"), Object)
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(2)
        Me.ColRvfUpd.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColRvfUpd.HeaderText = ""
        Me.ColRvfUpd.Image = My.Resources.Resources.GridEdit16
        Me.ColRvfUpd.Name = "ColRvfUpd"
        Me.ColRvfUpd.Width = 30
        '
        'ColRvfDel
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.NullValue = CType(resources.GetObject("DataGridViewCellStyle14.NullValue"), Object)
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(2)
        Me.ColRvfDel.DefaultCellStyle = DataGridViewCellStyle16
        Me.ColRvfDel.HeaderText = ""
        Me.ColRvfDel.Image = My.Resources.Resources.GridDelete16
        Me.ColRvfDel.Name = "ColRvfDel"
        Me.ColRvfDel.Width = 30
        '
        'ColRvfID
        '
        Me.ColRvfID.HeaderText = "RvfID"
        Me.ColRvfID.Name = "ColRvfID"
        Me.ColRvfID.Visible = False
        '
        'FrmList
        '
        Me.ClientSize = New System.Drawing.Size(981, 506)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmList"
        Me.Text = "List"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvCrl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvRvf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tstCrlSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbCrlSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tsbCrlNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstRvfSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbRvfSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRvfNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvCrl As System.Windows.Forms.DataGridView
    Friend WithEvents dgvRvf As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCrlNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlOfficer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlUpd As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCrlDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCrlID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfUpd As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRvfDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRvfID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
