<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintCallnoConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrintCallnoConfig))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbDocType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudRow = New System.Windows.Forms.NumericUpDown()
        Me.nudColumn = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.nudTopMargin = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudLeftMargin = New System.Windows.Forms.NumericUpDown()
        Me.nudLabelW = New System.Windows.Forms.NumericUpDown()
        Me.nudLabelH = New System.Windows.Forms.NumericUpDown()
        Me.nudHorPad = New System.Windows.Forms.NumericUpDown()
        Me.nudVerPad = New System.Windows.Forms.NumericUpDown()
        Me.nudInTop = New System.Windows.Forms.NumericUpDown()
        Me.nudInLeft = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.rdbPortrait = New System.Windows.Forms.RadioButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.rdbLandscape = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkLimit = New System.Windows.Forms.CheckBox()
        Me.nudLimit = New System.Windows.Forms.NumericUpDown()
        Me.chkBorder = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLeftMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLabelW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLabelH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHorPad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVerPad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.nudLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox4)
        Me.pnlBackground.Controls.Add(Me.GroupBox3)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(681, 366)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(440, 20)
        Me.lblTitle.Text = "พิมพ์เลขเรียก"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.btnDefault, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnApply, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 330)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(677, 34)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnDefault
        '
        Me.btnDefault.AutoSize = True
        Me.btnDefault.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDefault.Location = New System.Drawing.Point(3, 3)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnDefault.Size = New System.Drawing.Size(124, 28)
        Me.btnDefault.TabIndex = 4
        Me.btnDefault.Text = "กำหนดเป็นค่าเริ่มต้น"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.Location = New System.Drawing.Point(612, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnCancel.Size = New System.Drawing.Size(62, 28)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = " ยกเลิก "
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.Location = New System.Drawing.Point(480, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnSave.Size = New System.Drawing.Size(59, 28)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = " บันทึก "
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.AutoSize = True
        Me.btnApply.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnApply.Location = New System.Drawing.Point(545, 3)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnApply.Size = New System.Drawing.Size(61, 28)
        Me.btnApply.TabIndex = 2
        Me.btnApply.Text = "นำไปใช้"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.nudWidth, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbDocType, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nudHeight, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.nudRow, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.nudColumn, 1, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(211, 146)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(179, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(29, 22)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "ซม."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(179, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(29, 22)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "ซม."
        '
        'nudWidth
        '
        Me.nudWidth.DecimalPlaces = 1
        Me.nudWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudWidth.Location = New System.Drawing.Point(92, 33)
        Me.nudWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Size = New System.Drawing.Size(80, 23)
        Me.nudWidth.TabIndex = 2
        Me.nudWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudWidth.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(56, 22)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "ความยาว"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(62, 22)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ความกว้าง"
        '
        'cmbDocType
        '
        Me.cmbDocType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDocType.FormattingEnabled = True
        Me.cmbDocType.Location = New System.Drawing.Point(92, 3)
        Me.cmbDocType.Name = "cmbDocType"
        Me.cmbDocType.Size = New System.Drawing.Size(81, 24)
        Me.cmbDocType.Sorted = True
        Me.cmbDocType.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(82, 22)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ขนาดกระดาษ"
        '
        'nudHeight
        '
        Me.nudHeight.DecimalPlaces = 1
        Me.nudHeight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudHeight.Location = New System.Drawing.Point(92, 62)
        Me.nudHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(80, 23)
        Me.nudHeight.TabIndex = 6
        Me.nudHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudHeight.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(65, 22)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "จำนวนแถว"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(83, 22)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "จำนวนคอลัมม์"
        '
        'nudRow
        '
        Me.nudRow.Location = New System.Drawing.Point(92, 91)
        Me.nudRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRow.Name = "nudRow"
        Me.nudRow.Size = New System.Drawing.Size(80, 23)
        Me.nudRow.TabIndex = 7
        Me.nudRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudColumn
        '
        Me.nudColumn.Location = New System.Drawing.Point(92, 120)
        Me.nudColumn.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudColumn.Name = "nudColumn"
        Me.nudColumn.Size = New System.Drawing.Size(80, 23)
        Me.nudColumn.TabIndex = 8
        Me.nudColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudColumn.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(144, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.TableLayoutPanel3.SetRowSpan(Me.PictureBox1, 8)
        Me.PictureBox1.Size = New System.Drawing.Size(276, 257)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(110, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label15.Size = New System.Drawing.Size(28, 22)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "มม."
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox5, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox1, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.nudTopMargin, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox9, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox7, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox10, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox8, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox11, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox6, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.nudLeftMargin, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.nudLabelW, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.nudLabelH, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.nudHorPad, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.nudVerPad, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.nudInTop, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.nudInLeft, 1, 7)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(423, 263)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(3, 208)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox5.TabIndex = 60
        Me.PictureBox5.TabStop = False
        '
        'nudTopMargin
        '
        Me.nudTopMargin.DecimalPlaces = 1
        Me.nudTopMargin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudTopMargin.Location = New System.Drawing.Point(29, 3)
        Me.nudTopMargin.Name = "nudTopMargin"
        Me.nudTopMargin.Size = New System.Drawing.Size(75, 23)
        Me.nudTopMargin.TabIndex = 19
        Me.nudTopMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(3, 179)
        Me.PictureBox9.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox9.TabIndex = 56
        Me.PictureBox9.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(3, 150)
        Me.PictureBox7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox7.TabIndex = 59
        Me.PictureBox7.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(3, 92)
        Me.PictureBox10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox10.TabIndex = 58
        Me.PictureBox10.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(3, 121)
        Me.PictureBox8.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox8.TabIndex = 55
        Me.PictureBox8.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(110, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(28, 22)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "มม."
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(3, 34)
        Me.PictureBox11.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox11.TabIndex = 57
        Me.PictureBox11.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(110, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(28, 22)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "มม."
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(3, 63)
        Me.PictureBox6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox6.TabIndex = 54
        Me.PictureBox6.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(110, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label10.Size = New System.Drawing.Size(28, 22)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "มม."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(110, 116)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(28, 22)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "มม."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(110, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(28, 22)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "มม."
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(3, 5)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.TabIndex = 53
        Me.PictureBox4.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(110, 174)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(28, 22)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "มม."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(110, 203)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label14.Size = New System.Drawing.Size(28, 22)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "มม."
        '
        'nudLeftMargin
        '
        Me.nudLeftMargin.DecimalPlaces = 1
        Me.nudLeftMargin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLeftMargin.Location = New System.Drawing.Point(29, 32)
        Me.nudLeftMargin.Name = "nudLeftMargin"
        Me.nudLeftMargin.Size = New System.Drawing.Size(75, 23)
        Me.nudLeftMargin.TabIndex = 34
        Me.nudLeftMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudLabelW
        '
        Me.nudLabelW.DecimalPlaces = 1
        Me.nudLabelW.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLabelW.Location = New System.Drawing.Point(29, 61)
        Me.nudLabelW.Name = "nudLabelW"
        Me.nudLabelW.Size = New System.Drawing.Size(75, 23)
        Me.nudLabelW.TabIndex = 35
        Me.nudLabelW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudLabelH
        '
        Me.nudLabelH.DecimalPlaces = 1
        Me.nudLabelH.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLabelH.Location = New System.Drawing.Point(29, 90)
        Me.nudLabelH.Name = "nudLabelH"
        Me.nudLabelH.Size = New System.Drawing.Size(75, 23)
        Me.nudLabelH.TabIndex = 36
        Me.nudLabelH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudHorPad
        '
        Me.nudHorPad.DecimalPlaces = 1
        Me.nudHorPad.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudHorPad.Location = New System.Drawing.Point(29, 119)
        Me.nudHorPad.Name = "nudHorPad"
        Me.nudHorPad.Size = New System.Drawing.Size(75, 23)
        Me.nudHorPad.TabIndex = 37
        Me.nudHorPad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudVerPad
        '
        Me.nudVerPad.DecimalPlaces = 1
        Me.nudVerPad.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudVerPad.Location = New System.Drawing.Point(29, 148)
        Me.nudVerPad.Name = "nudVerPad"
        Me.nudVerPad.Size = New System.Drawing.Size(75, 23)
        Me.nudVerPad.TabIndex = 39
        Me.nudVerPad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudInTop
        '
        Me.nudInTop.DecimalPlaces = 1
        Me.nudInTop.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudInTop.Location = New System.Drawing.Point(29, 177)
        Me.nudInTop.Name = "nudInTop"
        Me.nudInTop.Size = New System.Drawing.Size(75, 23)
        Me.nudInTop.TabIndex = 38
        Me.nudInTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudInLeft
        '
        Me.nudInLeft.DecimalPlaces = 1
        Me.nudInLeft.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudInLeft.Location = New System.Drawing.Point(29, 206)
        Me.nudInLeft.Name = "nudInLeft"
        Me.nudInLeft.Size = New System.Drawing.Size(75, 23)
        Me.nudInLeft.TabIndex = 40
        Me.nudInLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.rdbPortrait, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox3, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.rdbLandscape, 3, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(218, 40)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'rdbPortrait
        '
        Me.rdbPortrait.AutoSize = True
        Me.rdbPortrait.Checked = True
        Me.rdbPortrait.Location = New System.Drawing.Point(36, 10)
        Me.rdbPortrait.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.rdbPortrait.Name = "rdbPortrait"
        Me.rdbPortrait.Size = New System.Drawing.Size(62, 20)
        Me.rdbPortrait.TabIndex = 15
        Me.rdbPortrait.TabStop = True
        Me.rdbPortrait.Text = "แนวตั้ง"
        Me.rdbPortrait.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(27, 34)
        Me.PictureBox2.TabIndex = 42
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(104, 8)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(33, 27)
        Me.PictureBox3.TabIndex = 43
        Me.PictureBox3.TabStop = False
        '
        'rdbLandscape
        '
        Me.rdbLandscape.AutoSize = True
        Me.rdbLandscape.Location = New System.Drawing.Point(143, 10)
        Me.rdbLandscape.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.rdbLandscape.Name = "rdbLandscape"
        Me.rdbLandscape.Size = New System.Drawing.Size(72, 20)
        Me.rdbLandscape.TabIndex = 16
        Me.rdbLandscape.Text = "แนวนอน"
        Me.rdbLandscape.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.chkLimit, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.nudLimit, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.chkBorder, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(200, 55)
        Me.TableLayoutPanel5.TabIndex = 3
        '
        'chkLimit
        '
        Me.chkLimit.AutoSize = True
        Me.chkLimit.Location = New System.Drawing.Point(3, 3)
        Me.chkLimit.Name = "chkLimit"
        Me.chkLimit.Size = New System.Drawing.Size(137, 20)
        Me.chkLimit.TabIndex = 55
        Me.chkLimit.Text = "จำกัดจำนวนตัวอักษร"
        Me.chkLimit.UseVisualStyleBackColor = True
        '
        'nudLimit
        '
        Me.nudLimit.Enabled = False
        Me.nudLimit.Location = New System.Drawing.Point(146, 3)
        Me.nudLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLimit.Name = "nudLimit"
        Me.nudLimit.Size = New System.Drawing.Size(51, 23)
        Me.nudLimit.TabIndex = 8
        Me.nudLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLimit.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkBorder
        '
        Me.chkBorder.AutoSize = True
        Me.chkBorder.Location = New System.Drawing.Point(3, 32)
        Me.chkBorder.Name = "chkBorder"
        Me.chkBorder.Size = New System.Drawing.Size(101, 20)
        Me.chkBorder.TabIndex = 54
        Me.chkBorder.Text = "แสดงเส้นขอบ"
        Me.chkBorder.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(217, 168)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ขนาดกระดาษ"
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 248)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(206, 77)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ตัวเลือก"
        '
        'GroupBox3
        '
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 180)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(224, 62)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "แนวกระดาษ"
        '
        'GroupBox4
        '
        Me.GroupBox4.AutoSize = True
        Me.GroupBox4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(244, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(429, 285)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ระยะขอบ"
        '
        'FrmPrintCallnoConfig
        '
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(685, 390)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPrintCallnoConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "พิมพ์เลขเรียก"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLeftMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLabelW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLabelH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHorPad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVerPad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.nudLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbDocType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudTopMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLeftMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLabelW As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLabelH As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHorPad As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVerPad As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudInTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudInLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rdbLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents rdbPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nudLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBorder As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLimit As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox

 End Class
