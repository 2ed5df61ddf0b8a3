<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmItemGroup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmItemGroup))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tstBarcode = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbInsert = New System.Windows.Forms.ToolStripButton()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkLocation2 = New System.Windows.Forms.CheckBox()
        Me.cmbLocation2 = New System.Windows.Forms.ComboBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.chkCollection = New System.Windows.Forms.CheckBox()
        Me.cmbCollection = New System.Windows.Forms.ComboBox()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.chkLocation = New System.Windows.Forms.CheckBox()
        Me.chkStatus = New System.Windows.Forms.CheckBox()
        Me.cmbItemStatus = New System.Windows.Forms.ComboBox()
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCallNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCollection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvItem)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Size = New System.Drawing.Size(956, 437)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(715, 20)
        Me.lblTitle.Text = "แก้ไขทรัพยากรแบบกลุ่ม"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImport, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.tstBarcode, Me.tsbInsert, Me.tsbExport, Me.ToolStripSeparator1, Me.tsbClear, Me.tsbDelete})
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(952, 27)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbImport
        '
        Me.tsbImport.Image = CType(resources.GetObject("tsbImport.Image"), System.Drawing.Image)
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(59, 24)
        Me.tsbImport.Text = "นำเข้า"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(46, 24)
        Me.ToolStripLabel1.Text = "Barcode"
        '
        'tstBarcode
        '
        Me.tstBarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstBarcode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tstBarcode.Name = "tstBarcode"
        Me.tstBarcode.Size = New System.Drawing.Size(150, 27)
        Me.tstBarcode.Control.MinimumSize = New System.Drawing.Size(Me.tstBarcode.Width, 0) 'Mono sizes a tool-strip text box by its text, not by its Size
        '
        'tsbInsert
        '
        Me.tsbInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInsert.Image = CType(resources.GetObject("tsbInsert.Image"), System.Drawing.Image)
        Me.tsbInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInsert.Name = "tsbInsert"
        Me.tsbInsert.Size = New System.Drawing.Size(24, 24)
        Me.tsbInsert.Text = "ค้นหา"
        '
        'tsbExport
        '
        Me.tsbExport.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExport.ForeColor = System.Drawing.Color.DimGray
        Me.tsbExport.Image = CType(resources.GetObject("tsbExport.Image"), System.Drawing.Image)
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Size = New System.Drawing.Size(64, 24)
        Me.tsbExport.Text = "ส่งออก"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'tsbClear
        '
        Me.tsbClear.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbClear.ForeColor = System.Drawing.Color.DimGray
        Me.tsbClear.Image = CType(resources.GetObject("tsbClear.Image"), System.Drawing.Image)
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(60, 24)
        Me.tsbClear.Text = "เคลียร์"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(45, 24)
        Me.tsbDelete.Text = "ลบ"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.chkLocation2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbLocation2, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnStart, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkCollection, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbCollection, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbLocation, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkLocation, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkStatus, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbItemStatus, 3, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 372)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(952, 63)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'chkLocation2
        '
        Me.chkLocation2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkLocation2.AutoSize = True
        Me.chkLocation2.Location = New System.Drawing.Point(413, 5)
        Me.chkLocation2.Margin = New System.Windows.Forms.Padding(16, 3, 3, 3)
        Me.chkLocation2.Name = "chkLocation2"
        Me.chkLocation2.Size = New System.Drawing.Size(139, 20)
        Me.chkLocation2.TabIndex = 5
        Me.chkLocation2.Text = "สถานที่จัดเก็บปัจจุบัน"
        Me.chkLocation2.UseVisualStyleBackColor = True
        '
        'cmbLocation2
        '
        Me.cmbLocation2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation2.FormattingEnabled = True
        Me.cmbLocation2.Location = New System.Drawing.Point(558, 3)
        Me.cmbLocation2.Name = "cmbLocation2"
        Me.cmbLocation2.Size = New System.Drawing.Size(271, 24)
        Me.cmbLocation2.TabIndex = 5
        '
        'btnStart
        '
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.Location = New System.Drawing.Point(835, 3)
        Me.btnStart.Name = "btnStart"
        Me.TableLayoutPanel2.SetRowSpan(Me.btnStart, 2)
        Me.btnStart.Size = New System.Drawing.Size(87, 57)
        Me.btnStart.TabIndex = 4
        Me.btnStart.Text = "เริ่มปรับปรุง"
        Me.btnStart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'chkCollection
        '
        Me.chkCollection.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkCollection.AutoSize = True
        Me.chkCollection.Location = New System.Drawing.Point(16, 36)
        Me.chkCollection.Margin = New System.Windows.Forms.Padding(16, 3, 3, 3)
        Me.chkCollection.Name = "chkCollection"
        Me.chkCollection.Size = New System.Drawing.Size(87, 20)
        Me.chkCollection.TabIndex = 5
        Me.chkCollection.Text = "คอลเล็คชัน"
        Me.chkCollection.UseVisualStyleBackColor = True
        '
        'cmbCollection
        '
        Me.cmbCollection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCollection.FormattingEnabled = True
        Me.cmbCollection.Location = New System.Drawing.Point(123, 33)
        Me.cmbCollection.Name = "cmbCollection"
        Me.cmbCollection.Size = New System.Drawing.Size(271, 24)
        Me.cmbCollection.TabIndex = 5
        '
        'cmbLocation
        '
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        Me.cmbLocation.Location = New System.Drawing.Point(123, 3)
        Me.cmbLocation.Name = "cmbLocation"
        Me.cmbLocation.Size = New System.Drawing.Size(271, 24)
        Me.cmbLocation.TabIndex = 4
        '
        'chkLocation
        '
        Me.chkLocation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkLocation.AutoSize = True
        Me.chkLocation.Location = New System.Drawing.Point(16, 5)
        Me.chkLocation.Margin = New System.Windows.Forms.Padding(16, 3, 3, 3)
        Me.chkLocation.Name = "chkLocation"
        Me.chkLocation.Size = New System.Drawing.Size(101, 20)
        Me.chkLocation.TabIndex = 4
        Me.chkLocation.Text = "สถานที่จัดเก็บ"
        Me.chkLocation.UseVisualStyleBackColor = True
        '
        'chkStatus
        '
        Me.chkStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkStatus.AutoSize = True
        Me.chkStatus.Location = New System.Drawing.Point(413, 36)
        Me.chkStatus.Margin = New System.Windows.Forms.Padding(16, 3, 3, 3)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Size = New System.Drawing.Size(115, 20)
        Me.chkStatus.TabIndex = 5
        Me.chkStatus.Text = "สถานะทรัพยากร"
        Me.chkStatus.UseVisualStyleBackColor = True
        '
        'cmbItemStatus
        '
        Me.cmbItemStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemStatus.FormattingEnabled = True
        Me.cmbItemStatus.Location = New System.Drawing.Point(558, 33)
        Me.cmbItemStatus.Name = "cmbItemStatus"
        Me.cmbItemStatus.Size = New System.Drawing.Size(271, 24)
        Me.cmbItemStatus.TabIndex = 5
        '
        'dgvItem
        '
        Me.dgvItem.AllowUserToAddRows = False
        Me.dgvItem.AllowUserToDeleteRows = False
        Me.dgvItem.AllowUserToResizeColumns = False
        Me.dgvItem.AllowUserToResizeRows = False
        Me.dgvItem.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColBarcode, Me.ColCallNo, Me.ColTitle, Me.ColLocation, Me.ColCurLoc, Me.ColCollection, Me.ColStatus, Me.ColDelete, Me.ColItemID})
        Me.dgvItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvItem.Location = New System.Drawing.Point(2, 29)
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.RowHeadersVisible = False
        Me.dgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItem.Size = New System.Drawing.Size(952, 343)
        Me.dgvItem.TabIndex = 4
        '
        'ColChk
        '
        Me.ColChk.HeaderText = ""
        Me.ColChk.Name = "ColChk"
        Me.ColChk.Width = 30
        '
        'ColBarcode
        '
        Me.ColBarcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColBarcode.HeaderText = "บาร์โค๊ด"
        Me.ColBarcode.Name = "ColBarcode"
        Me.ColBarcode.ReadOnly = True
        Me.ColBarcode.Width = 75
        '
        'ColCallNo
        '
        Me.ColCallNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCallNo.HeaderText = "เลขเรียก"
        Me.ColCallNo.Name = "ColCallNo"
        Me.ColCallNo.ReadOnly = True
        Me.ColCallNo.Width = 79
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColTitle.HeaderText = "ชื่อเรื่อง"
        Me.ColTitle.MinimumWidth = 150
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        '
        'ColLocation
        '
        Me.ColLocation.HeaderText = "สถานที่จัดเก็บ"
        Me.ColLocation.Name = "ColLocation"
        Me.ColLocation.ReadOnly = True
        Me.ColLocation.Width = 200
        '
        'ColCurLoc
        '
        Me.ColCurLoc.HeaderText = "สถานที่จัดเก็บปัจจุบัน"
        Me.ColCurLoc.Name = "ColCurLoc"
        Me.ColCurLoc.ReadOnly = True
        Me.ColCurLoc.Width = 200
        '
        'ColCollection
        '
        Me.ColCollection.HeaderText = "คอลเล็คชัน"
        Me.ColCollection.Name = "ColCollection"
        Me.ColCollection.ReadOnly = True
        Me.ColCollection.Width = 200
        '
        'ColStatus
        '
        Me.ColStatus.HeaderText = "สถานะทรัพยากร"
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.ReadOnly = True
        Me.ColStatus.Width = 150
        '
        'ColDelete
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = CType(resources.GetObject("DataGridViewCellStyle2.NullValue"), Object)
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(2)
        Me.ColDelete.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColDelete.HeaderText = ""
        Me.ColDelete.Image = CType(resources.GetObject("ColDelete.Image"), System.Drawing.Image)
        Me.ColDelete.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColDelete.Name = "ColDelete"
        Me.ColDelete.Width = 24
        '
        'ColItemID
        '
        Me.ColItemID.HeaderText = "ItemID"
        Me.ColItemID.Name = "ColItemID"
        Me.ColItemID.Visible = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "export.csv"
        Me.SaveFileDialog1.Filter = "CSV files|*.csv"
        Me.SaveFileDialog1.RestoreDirectory = True
        Me.SaveFileDialog1.SupportMultiDottedExtensions = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Excel files|*.xls;*.xlsx|Text files|*.txt|Csv files|*.csv"
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.SupportMultiDottedExtensions = True
        '
        'FrmItemGroup
        '
        Me.ClientSize = New System.Drawing.Size(960, 461)
        Me.MinimumSize = New System.Drawing.Size(100, 100)
        Me.Name = "FrmItemGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "แก้ไขทรัพยากรแบบกลุ่ม"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents chkLocation As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatus As System.Windows.Forms.CheckBox
    Friend WithEvents chkCollection As System.Windows.Forms.CheckBox
    Friend WithEvents cmbItemStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCollection As System.Windows.Forms.ComboBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkLocation2 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbLocation2 As System.Windows.Forms.ComboBox
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCallNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCollection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstBarcode As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
