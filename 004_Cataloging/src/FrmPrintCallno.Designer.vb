<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintCallno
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrintCallno))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbConfig = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.lblStatus = New System.Windows.Forms.StatusStrip()
        Me.tslType = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.ColCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlLabel = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscFontName = New System.Windows.Forms.ToolStripComboBox()
        Me.tscFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbStyleB = New System.Windows.Forms.ToolStripButton()
        Me.tsbStyleI = New System.Windows.Forms.ToolStripButton()
        Me.tsbStyleU = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscAlign = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbUseStyle = New System.Windows.Forms.ToolStripButton()
        Me.tsbReStyle = New System.Windows.Forms.ToolStripButton()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscScale = New System.Windows.Forms.ToolStripComboBox()
        Me.cmsLabel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.chkRepeat = New System.Windows.Forms.CheckBox()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.lblStatus.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.cmsLabel.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.lblStatus)
        Me.pnlBackground.Controls.Add(Me.ToolStrip2)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Size = New System.Drawing.Size(898, 477)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(641, 20)
        Me.lblTitle.Text = "พิมพ์เลขเรียก"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbConfig, Me.tsbRefresh, Me.ToolStripSeparator1, Me.tsbSave, Me.tsbOpen, Me.ToolStripSeparator2, Me.tsbPrint})
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(4, 1, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(894, 41)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbConfig
        '
        Me.tsbConfig.ForeColor = System.Drawing.Color.DimGray
        Me.tsbConfig.Image = CType(resources.GetObject("tsbConfig.Image"), System.Drawing.Image)
        Me.tsbConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConfig.Name = "tsbConfig"
        Me.tsbConfig.Size = New System.Drawing.Size(35, 37)
        Me.tsbConfig.Text = "ตั้งค่า"
        Me.tsbConfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbRefresh
        '
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(45, 37)
        Me.tsbRefresh.Text = "พิมพ์ซ้ำ"
        Me.tsbRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbRefresh.ToolTipText = "ส่งออก"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'tsbSave
        '
        Me.tsbSave.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(40, 37)
        Me.tsbSave.Text = "บันทึก"
        Me.tsbSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbOpen
        '
        Me.tsbOpen.ForeColor = System.Drawing.Color.DimGray
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(49, 37)
        Me.tsbOpen.Text = "เปิดไฟล์"
        Me.tsbOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
        '
        'tsbPrint
        '
        Me.tsbPrint.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(32, 37)
        Me.tsbPrint.Text = "พิมพ์"
        Me.tsbPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslType, Me.tslSize})
        Me.lblStatus.Location = New System.Drawing.Point(2, 450)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(894, 25)
        Me.lblStatus.SizingGrip = False
        Me.lblStatus.TabIndex = 6
        Me.lblStatus.Text = "StatusStrip1"
        '
        'tslType
        '
        Me.tslType.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tslType.Name = "tslType"
        Me.tslType.Size = New System.Drawing.Size(58, 20)
        Me.tslType.Text = "ประเภท:"
        '
        'tslSize
        '
        Me.tslSize.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tslSize.Name = "tslSize"
        Me.tslSize.Size = New System.Drawing.Size(47, 20)
        Me.tslSize.Text = "ขนาด:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.chkRepeat, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvItem, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClear, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBarcode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnInsert, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 68)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(242, 382)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'dgvItem
        '
        Me.dgvItem.AllowDrop = True
        Me.dgvItem.AllowUserToAddRows = False
        Me.dgvItem.AllowUserToDeleteRows = False
        Me.dgvItem.AllowUserToResizeColumns = False
        Me.dgvItem.AllowUserToResizeRows = False
        Me.dgvItem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvItem.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCallno, Me.ColTime, Me.ColDel, Me.ColItemID, Me.ColBarcode})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvItem, 3)
        Me.dgvItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvItem.Location = New System.Drawing.Point(3, 66)
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.RowHeadersVisible = False
        Me.dgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItem.Size = New System.Drawing.Size(236, 313)
        Me.dgvItem.TabIndex = 8
        '
        'ColCallno
        '
        Me.ColCallno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCallno.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColCallno.HeaderText = "เลขเรียก"
        Me.ColCallno.Name = "ColCallno"
        '
        'ColTime
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColTime.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColTime.HeaderText = "#"
        Me.ColTime.Name = "ColTime"
        Me.ColTime.Width = 40
        '
        'ColDel
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = CType(resources.GetObject("DataGridViewCellStyle4.NullValue"), Object)
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.ColDel.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColDel.HeaderText = ""
        Me.ColDel.Image = CType(resources.GetObject("ColDel.Image"), System.Drawing.Image)
        Me.ColDel.Name = "ColDel"
        Me.ColDel.Width = 24
        '
        'ColItemID
        '
        Me.ColItemID.HeaderText = "ItemID"
        Me.ColItemID.Name = "ColItemID"
        Me.ColItemID.Visible = False
        '
        'ColBarcode
        '
        Me.ColBarcode.HeaderText = "Barcode"
        Me.ColBarcode.Name = "ColBarcode"
        Me.ColBarcode.Visible = False
        '
        'btnClear
        '
        Me.btnClear.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.Location = New System.Drawing.Point(148, 36)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(90, 24)
        Me.btnClear.TabIndex = 9
        Me.btnClear.Text = "ลบทั้งหมด"
        Me.btnClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtBarcode
        '
        Me.txtBarcode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtBarcode, 2)
        Me.txtBarcode.Location = New System.Drawing.Point(77, 7)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(161, 23)
        Me.txtBarcode.TabIndex = 8
        '
        'btnInsert
        '
        Me.btnInsert.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnInsert.Image = CType(resources.GetObject("btnInsert.Image"), System.Drawing.Image)
        Me.btnInsert.Location = New System.Drawing.Point(77, 36)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(65, 24)
        Me.btnInsert.TabIndex = 8
        Me.btnInsert.Text = "เพิ่ม"
        Me.btnInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "บาร์โค๊ด"
        '
        'pnlLabel
        '
        Me.pnlLabel.AllowDrop = True
        Me.pnlLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.pnlLabel.Location = New System.Drawing.Point(8, 10)
        Me.pnlLabel.Name = "pnlLabel"
        Me.pnlLabel.Size = New System.Drawing.Size(541, 308)
        Me.pnlLabel.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.pnlLabel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(244, 68)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(652, 382)
        Me.Panel1.TabIndex = 9
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscFontName, Me.tscFontSize, Me.ToolStripSeparator3, Me.tsbStyleB, Me.tsbStyleI, Me.tsbStyleU, Me.ToolStripSeparator6, Me.tscAlign, Me.ToolStripSeparator5, Me.tsbUseStyle, Me.tsbReStyle, Me.tsbClear, Me.ToolStripSeparator4, Me.tscScale})
        Me.ToolStrip2.Location = New System.Drawing.Point(2, 43)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(4, 1, 1, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(894, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(55, 21)
        Me.ToolStripLabel1.Text = "แบบอักษร"
        '
        'tscFontName
        '
        Me.tscFontName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tscFontName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tscFontName.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscFontName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscFontName.Name = "tscFontName"
        Me.tscFontName.Size = New System.Drawing.Size(180, 24)
        '
        'tscFontSize
        '
        Me.tscFontSize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tscFontSize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tscFontSize.AutoSize = False
        Me.tscFontSize.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscFontSize.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscFontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.tscFontSize.Name = "tscFontSize"
        Me.tscFontSize.Size = New System.Drawing.Size(50, 24)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 24)
        '
        'tsbStyleB
        '
        Me.tsbStyleB.CheckOnClick = True
        Me.tsbStyleB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStyleB.ForeColor = System.Drawing.Color.DimGray
        Me.tsbStyleB.Image = CType(resources.GetObject("tsbStyleB.Image"), System.Drawing.Image)
        Me.tsbStyleB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStyleB.Name = "tsbStyleB"
        Me.tsbStyleB.Size = New System.Drawing.Size(23, 21)
        Me.tsbStyleB.Text = "ตัวหนา"
        '
        'tsbStyleI
        '
        Me.tsbStyleI.CheckOnClick = True
        Me.tsbStyleI.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStyleI.ForeColor = System.Drawing.Color.DimGray
        Me.tsbStyleI.Image = CType(resources.GetObject("tsbStyleI.Image"), System.Drawing.Image)
        Me.tsbStyleI.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStyleI.Name = "tsbStyleI"
        Me.tsbStyleI.Size = New System.Drawing.Size(23, 21)
        Me.tsbStyleI.Text = "ตัวเอียง"
        '
        'tsbStyleU
        '
        Me.tsbStyleU.CheckOnClick = True
        Me.tsbStyleU.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStyleU.ForeColor = System.Drawing.Color.DimGray
        Me.tsbStyleU.Image = CType(resources.GetObject("tsbStyleU.Image"), System.Drawing.Image)
        Me.tsbStyleU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStyleU.Name = "tsbStyleU"
        Me.tsbStyleU.Size = New System.Drawing.Size(23, 21)
        Me.tsbStyleU.Text = "ขีดเส้นใต้"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 24)
        '
        'tscAlign
        '
        Me.tscAlign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscAlign.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscAlign.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscAlign.Items.AddRange(New Object() {"ชิดซ้าย", "จัดกลาง", "ชิดขวา"})
        Me.tscAlign.Name = "tscAlign"
        Me.tscAlign.Size = New System.Drawing.Size(80, 24)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 24)
        '
        'tsbUseStyle
        '
        Me.tsbUseStyle.ForeColor = System.Drawing.Color.DimGray
        Me.tsbUseStyle.Image = CType(resources.GetObject("tsbUseStyle.Image"), System.Drawing.Image)
        Me.tsbUseStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUseStyle.Name = "tsbUseStyle"
        Me.tsbUseStyle.Size = New System.Drawing.Size(89, 21)
        Me.tsbUseStyle.Text = "ใช้งานรูปแบบ"
        '
        'tsbReStyle
        '
        Me.tsbReStyle.ForeColor = System.Drawing.Color.DimGray
        Me.tsbReStyle.Image = CType(resources.GetObject("tsbReStyle.Image"), System.Drawing.Image)
        Me.tsbReStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReStyle.Name = "tsbReStyle"
        Me.tsbReStyle.Size = New System.Drawing.Size(91, 21)
        Me.tsbReStyle.Text = "ยกเลิกรูปแบบ"
        '
        'tsbClear
        '
        Me.tsbClear.ForeColor = System.Drawing.Color.DimGray
        Me.tsbClear.Image = CType(resources.GetObject("tsbClear.Image"), System.Drawing.Image)
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(75, 21)
        Me.tsbClear.Text = "ลบทั้งหมด"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 24)
        '
        'tscScale
        '
        Me.tscScale.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tscScale.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tscScale.AutoSize = False
        Me.tscScale.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscScale.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscScale.Items.AddRange(New Object() {"50%", "75%", "100%"})
        Me.tscScale.Name = "tscScale"
        Me.tscScale.Size = New System.Drawing.Size(60, 24)
        '
        'cmsLabel
        '
        Me.cmsLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmsLabel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiEdit, Me.tmiDel})
        Me.cmsLabel.Name = "lblCtx"
        Me.cmsLabel.Size = New System.Drawing.Size(142, 48)
        '
        'tmiEdit
        '
        Me.tmiEdit.Image = CType(resources.GetObject("tmiEdit.Image"), System.Drawing.Image)
        Me.tmiEdit.Name = "tmiEdit"
        Me.tmiEdit.Size = New System.Drawing.Size(141, 22)
        Me.tmiEdit.Text = "แก้ไขลาเบล"
        '
        'tmiDel
        '
        Me.tmiDel.Image = CType(resources.GetObject("tmiDel.Image"), System.Drawing.Image)
        Me.tmiDel.Name = "tmiDel"
        Me.tmiDel.Size = New System.Drawing.Size(141, 22)
        Me.tmiDel.Text = "ลบลาเบล"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Text files|*.txt"
        Me.SaveFileDialog1.RestoreDirectory = True
        Me.SaveFileDialog1.SupportMultiDottedExtensions = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Text files|*.txt"
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.SupportMultiDottedExtensions = True
        '
        'chkRepeat
        '
        Me.chkRepeat.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkRepeat.AutoSize = True
        Me.chkRepeat.Location = New System.Drawing.Point(3, 38)
        Me.chkRepeat.Name = "chkRepeat"
        Me.chkRepeat.Size = New System.Drawing.Size(68, 20)
        Me.chkRepeat.TabIndex = 9
        Me.chkRepeat.Text = "พิมพ์ซ้ำ"
        Me.chkRepeat.UseVisualStyleBackColor = True
        '
        'FrmPrintCallno
        '
        Me.ClientSize = New System.Drawing.Size(902, 501)
        Me.Name = "FrmPrintCallno"
        Me.Text = "พิมพ์เลขเรียก"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.lblStatus.ResumeLayout(False)
        Me.lblStatus.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.cmsLabel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents tslType As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents pnlLabel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tscFontName As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tscFontSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbUseStyle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStyleI As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbStyleU As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReStyle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStyleB As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tscScale As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmsLabel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscAlign As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents tmiDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkRepeat As System.Windows.Forms.CheckBox
End Class
