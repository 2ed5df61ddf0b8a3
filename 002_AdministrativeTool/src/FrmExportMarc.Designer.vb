<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExportMarc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExportMarc))
        Me.bgwExport = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbRecord = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbMaterial = New System.Windows.Forms.ComboBox()
        Me.rdbAll = New System.Windows.Forms.RadioButton()
        Me.txtBib2 = New BelsaVik.WaterMarkTextBox()
        Me.rdbSpecific = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBib1 = New BelsaVik.WaterMarkTextBox()
        Me.txtSBib = New BelsaVik.WaterMarkTextBox()
        Me.rdbPeriod = New System.Windows.Forms.RadioButton()
        Me.txtMBib = New BelsaVik.WaterMarkTextBox()
        Me.rdbLess = New System.Windows.Forms.RadioButton()
        Me.txtLBib = New BelsaVik.WaterMarkTextBox()
        Me.rdbMore = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtExcel = New System.Windows.Forms.TextBox()
        Me.nudExcelRow = New System.Windows.Forms.NumericUpDown()
        Me.txtExcelCol = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbReview = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbHeader = New System.Windows.Forms.ComboBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.rtbOutput = New System.Windows.Forms.RichTextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudPerFile = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.nudExcelRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.nudPerFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 394)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(472, 20)
        Me.lblTitle.Text = "ส่งออกระเบียนบรรณานุกรม"
        '
        'bgwExport
        '
        Me.bgwExport.WorkerReportsProgress = True
        Me.bgwExport.WorkerSupportsCancellation = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rtbOutput, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblProgress, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.btnExport, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.nudPerFile, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(732, 387)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TabControl1, 3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(349, 241)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(341, 212)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ประเภทระเบียน"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbRecord, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbMaterial, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbAll, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBib2, 3, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbSpecific, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBib1, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtSBib, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbPeriod, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMBib, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbLess, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLBib, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbMore, 0, 5)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(341, 202)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ประเภทระเบียน"
        '
        'cmbRecord
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbRecord, 3)
        Me.cmbRecord.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbRecord.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRecord.FormattingEnabled = True
        Me.cmbRecord.Items.AddRange(New Object() {"Bibliographic", "MARC Holdings", "Journal index"})
        Me.cmbRecord.Location = New System.Drawing.Point(125, 3)
        Me.cmbRecord.Name = "cmbRecord"
        Me.cmbRecord.Size = New System.Drawing.Size(213, 24)
        Me.cmbRecord.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ประเภททรัพยากร"
        '
        'cmbMaterial
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbMaterial, 3)
        Me.cmbMaterial.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaterial.FormattingEnabled = True
        Me.cmbMaterial.Items.AddRange(New Object() {"All material", "Books", "Serials", "Music", "Maps", "Visual Materials", "Computer Files", "Mixed Materials"})
        Me.cmbMaterial.Location = New System.Drawing.Point(125, 33)
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(213, 24)
        Me.cmbMaterial.TabIndex = 2
        '
        'rdbAll
        '
        Me.rdbAll.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rdbAll.AutoSize = True
        Me.rdbAll.Checked = True
        Me.rdbAll.Location = New System.Drawing.Point(3, 63)
        Me.rdbAll.Name = "rdbAll"
        Me.rdbAll.Size = New System.Drawing.Size(65, 20)
        Me.rdbAll.TabIndex = 1
        Me.rdbAll.TabStop = True
        Me.rdbAll.Text = "ทั้งหมด"
        Me.rdbAll.UseVisualStyleBackColor = True
        '
        'txtBib2
        '
        Me.txtBib2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBib2.Enabled = False
        Me.txtBib2.Location = New System.Drawing.Point(237, 176)
        Me.txtBib2.MaxLength = 9
        Me.txtBib2.Name = "txtBib2"
        Me.txtBib2.Size = New System.Drawing.Size(87, 23)
        Me.txtBib2.TabIndex = 2
        Me.txtBib2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBib2.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtBib2.WaterMarkText = "b00000000"
        '
        'rdbSpecific
        '
        Me.rdbSpecific.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rdbSpecific.AutoSize = True
        Me.rdbSpecific.Location = New System.Drawing.Point(3, 90)
        Me.rdbSpecific.Name = "rdbSpecific"
        Me.rdbSpecific.Size = New System.Drawing.Size(116, 20)
        Me.rdbSpecific.TabIndex = 2
        Me.rdbSpecific.TabStop = True
        Me.rdbSpecific.Text = "หมายเลขระเบียน"
        Me.rdbSpecific.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(218, 179)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "-"
        '
        'txtBib1
        '
        Me.txtBib1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBib1.Enabled = False
        Me.txtBib1.Location = New System.Drawing.Point(125, 176)
        Me.txtBib1.MaxLength = 9
        Me.txtBib1.Name = "txtBib1"
        Me.txtBib1.Size = New System.Drawing.Size(87, 23)
        Me.txtBib1.TabIndex = 2
        Me.txtBib1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBib1.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtBib1.WaterMarkText = "b00000000"
        '
        'txtSBib
        '
        Me.txtSBib.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSBib.Enabled = False
        Me.txtSBib.Location = New System.Drawing.Point(125, 89)
        Me.txtSBib.MaxLength = 9
        Me.txtSBib.Name = "txtSBib"
        Me.txtSBib.Size = New System.Drawing.Size(87, 23)
        Me.txtSBib.TabIndex = 1
        Me.txtSBib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSBib.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtSBib.WaterMarkText = "b00000000"
        '
        'rdbPeriod
        '
        Me.rdbPeriod.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rdbPeriod.AutoSize = True
        Me.rdbPeriod.Location = New System.Drawing.Point(3, 177)
        Me.rdbPeriod.Name = "rdbPeriod"
        Me.rdbPeriod.Size = New System.Drawing.Size(64, 20)
        Me.rdbPeriod.TabIndex = 4
        Me.rdbPeriod.TabStop = True
        Me.rdbPeriod.Text = "ระหว่าง"
        Me.rdbPeriod.UseVisualStyleBackColor = True
        '
        'txtMBib
        '
        Me.txtMBib.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMBib.Enabled = False
        Me.txtMBib.Location = New System.Drawing.Point(125, 147)
        Me.txtMBib.MaxLength = 9
        Me.txtMBib.Name = "txtMBib"
        Me.txtMBib.Size = New System.Drawing.Size(87, 23)
        Me.txtMBib.TabIndex = 2
        Me.txtMBib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMBib.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtMBib.WaterMarkText = "b00000000"
        '
        'rdbLess
        '
        Me.rdbLess.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rdbLess.AutoSize = True
        Me.rdbLess.Location = New System.Drawing.Point(3, 119)
        Me.rdbLess.Name = "rdbLess"
        Me.rdbLess.Size = New System.Drawing.Size(70, 20)
        Me.rdbLess.TabIndex = 3
        Me.rdbLess.TabStop = True
        Me.rdbLess.Text = "น้อยกว่า"
        Me.rdbLess.UseVisualStyleBackColor = True
        '
        'txtLBib
        '
        Me.txtLBib.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtLBib.Enabled = False
        Me.txtLBib.Location = New System.Drawing.Point(125, 118)
        Me.txtLBib.MaxLength = 9
        Me.txtLBib.Name = "txtLBib"
        Me.txtLBib.Size = New System.Drawing.Size(87, 23)
        Me.txtLBib.TabIndex = 2
        Me.txtLBib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtLBib.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtLBib.WaterMarkText = "b00000000"
        '
        'rdbMore
        '
        Me.rdbMore.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rdbMore.AutoSize = True
        Me.rdbMore.Location = New System.Drawing.Point(3, 148)
        Me.rdbMore.Name = "rdbMore"
        Me.rdbMore.Size = New System.Drawing.Size(68, 20)
        Me.rdbMore.TabIndex = 4
        Me.rdbMore.TabStop = True
        Me.rdbMore.Text = "มากกว่า"
        Me.rdbMore.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(341, 212)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Excel file"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.txtExcel, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.nudExcelRow, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtExcelCol, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btnExcel, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(341, 59)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'txtExcel
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtExcel, 3)
        Me.txtExcel.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtExcel.Location = New System.Drawing.Point(3, 3)
        Me.txtExcel.Name = "txtExcel"
        Me.txtExcel.Size = New System.Drawing.Size(280, 23)
        Me.txtExcel.TabIndex = 1
        '
        'nudExcelRow
        '
        Me.nudExcelRow.Location = New System.Drawing.Point(289, 33)
        Me.nudExcelRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudExcelRow.Name = "nudExcelRow"
        Me.nudExcelRow.Size = New System.Drawing.Size(47, 23)
        Me.nudExcelRow.TabIndex = 1
        Me.nudExcelRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudExcelRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtExcelCol
        '
        Me.txtExcelCol.Location = New System.Drawing.Point(140, 33)
        Me.txtExcelCol.MaxLength = 2
        Me.txtExcelCol.Name = "txtExcelCol"
        Me.txtExcelCol.Size = New System.Drawing.Size(40, 23)
        Me.txtExcelCol.TabIndex = 1
        Me.txtExcelCol.Text = "A"
        Me.txtExcelCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(210, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 16)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "เริ่มจาก แถว"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 16)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "หมายเลขระเบียน เซลล์"
        '
        'btnExcel
        '
        Me.btnExcel.Location = New System.Drawing.Point(289, 3)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(49, 24)
        Me.btnExcel.TabIndex = 1
        Me.btnExcel.Text = "..."
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(341, 212)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Review file"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbReview, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbHeader, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.btnRefresh, 3, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(341, 61)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "ชื่อ Review file"
        '
        'cmbReview
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.cmbReview, 2)
        Me.cmbReview.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbReview.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReview.FormattingEnabled = True
        Me.cmbReview.Location = New System.Drawing.Point(99, 3)
        Me.cmbReview.Name = "cmbReview"
        Me.cmbReview.Size = New System.Drawing.Size(211, 24)
        Me.cmbReview.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label10, 2)
        Me.Label10.Location = New System.Drawing.Point(3, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(142, 16)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "หมายเลขระเบียน คอลัมน์"
        '
        'cmbHeader
        '
        Me.cmbHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbHeader.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHeader.FormattingEnabled = True
        Me.cmbHeader.Location = New System.Drawing.Point(151, 34)
        Me.cmbHeader.Name = "cmbHeader"
        Me.cmbHeader.Size = New System.Drawing.Size(159, 24)
        Me.cmbHeader.TabIndex = 2
        '
        'btnRefresh
        '
        Me.btnRefresh.BackgroundImage = CType(resources.GetObject("btnRefresh.BackgroundImage"), System.Drawing.Image)
        Me.btnRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRefresh.Location = New System.Drawing.Point(316, 3)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(22, 25)
        Me.btnRefresh.TabIndex = 3
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'rtbOutput
        '
        Me.rtbOutput.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtbOutput.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.rtbOutput, 3)
        Me.rtbOutput.DetectUrls = False
        Me.rtbOutput.Location = New System.Drawing.Point(14, 333)
        Me.rtbOutput.Margin = New System.Windows.Forms.Padding(14, 3, 3, 3)
        Me.rtbOutput.Multiline = False
        Me.rtbOutput.Name = "rtbOutput"
        Me.rtbOutput.ReadOnly = True
        Me.rtbOutput.Size = New System.Drawing.Size(329, 21)
        Me.rtbOutput.TabIndex = 1
        Me.rtbOutput.Text = ""
        Me.rtbOutput.WordWrap = False
        '
        'btnCancel
        '
        Me.btnCancel.Enabled = False
        Me.btnCancel.Location = New System.Drawing.Point(225, 360)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblProgress
        '
        Me.lblProgress.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblProgress.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblProgress, 2)
        Me.lblProgress.Location = New System.Drawing.Point(184, 364)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(35, 16)
        Me.lblProgress.TabIndex = 3
        Me.lblProgress.Text = "0 / 0"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(132, 283)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(87, 24)
        Me.btnExport.TabIndex = 1
        Me.btnExport.Text = "ส่งออก"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label5, 3)
        Me.Label5.Location = New System.Drawing.Point(30, 327)
        Me.Label5.Margin = New System.Windows.Forms.Padding(30, 0, 3, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(262, 1)
        Me.Label5.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(225, 257)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "0 = ทั้งหมด"
        '
        'nudPerFile
        '
        Me.nudPerFile.Location = New System.Drawing.Point(132, 254)
        Me.nudPerFile.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudPerFile.Name = "nudPerFile"
        Me.nudPerFile.Size = New System.Drawing.Size(87, 23)
        Me.nudPerFile.TabIndex = 1
        Me.nudPerFile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 257)
        Me.Label4.Margin = New System.Windows.Forms.Padding(14, 0, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "จำนวนระเบียน/ไฟล์"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "export"
        Me.SaveFileDialog1.Filter = "MARC files|*.mrc"
        Me.SaveFileDialog1.RestoreDirectory = True
        Me.SaveFileDialog1.SupportMultiDottedExtensions = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Excel files|*.xlsx"
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'FrmExportMarc
        '
        Me.ClientSize = New System.Drawing.Size(740, 418)
        Me.Name = "FrmExportMarc"
        Me.Text = "ส่งออกระเบียนบรรณานุกรม"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.nudExcelRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.nudPerFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bgwExport As System.ComponentModel.BackgroundWorker
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rdbPeriod As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMore As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLess As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdbSpecific As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBib2 As BelsaVik.WaterMarkTextBox
    Friend WithEvents txtBib1 As BelsaVik.WaterMarkTextBox
    Friend WithEvents txtMBib As BelsaVik.WaterMarkTextBox
    Friend WithEvents txtLBib As BelsaVik.WaterMarkTextBox
    Friend WithEvents txtSBib As BelsaVik.WaterMarkTextBox
    Friend WithEvents cmbRecord As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMaterial As System.Windows.Forms.ComboBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rtbOutput As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudPerFile As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtExcelCol As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnExcel As System.Windows.Forms.Button
    Friend WithEvents nudExcelRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtExcel As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbReview As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbHeader As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
