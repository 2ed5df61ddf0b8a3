<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMergeCheck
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblmerglist = New System.Windows.Forms.Label()
        Me.dgvMerge = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.dgvMergeSum = New System.Windows.Forms.DataGridView()
        Me.ColSen1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSen2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSen3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSen4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSen5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSen6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSch1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSch2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSch3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSch4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.txtDate = New System.Windows.Forms.Label()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbEn6_2 = New System.Windows.Forms.ComboBox()
        Me.cmbEn5_2 = New System.Windows.Forms.ComboBox()
        Me.cmbEn4_2 = New System.Windows.Forms.ComboBox()
        Me.cmbEn3_2 = New System.Windows.Forms.ComboBox()
        Me.cmbEn2_2 = New System.Windows.Forms.ComboBox()
        Me.cmbEn1_2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbEn6_1 = New System.Windows.Forms.ComboBox()
        Me.cmbEn5_1 = New System.Windows.Forms.ComboBox()
        Me.cmbEn4_1 = New System.Windows.Forms.ComboBox()
        Me.cmbEn3_1 = New System.Windows.Forms.ComboBox()
        Me.cmbEn2_1 = New System.Windows.Forms.ComboBox()
        Me.cmbEn1_1 = New System.Windows.Forms.ComboBox()
        Me.lblEnum2 = New System.Windows.Forms.Label()
        Me.lblEnum3 = New System.Windows.Forms.Label()
        Me.lblEnum4 = New System.Windows.Forms.Label()
        Me.lblEnum5 = New System.Windows.Forms.Label()
        Me.lblEnum6 = New System.Windows.Forms.Label()
        Me.lblEnum1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbCh4_1 = New System.Windows.Forms.ComboBox()
        Me.cmbCh4_2 = New System.Windows.Forms.ComboBox()
        Me.cmbCh3_1 = New System.Windows.Forms.ComboBox()
        Me.cmbCh3_2 = New System.Windows.Forms.ComboBox()
        Me.cmbCh2_1 = New System.Windows.Forms.ComboBox()
        Me.cmbCh2_2 = New System.Windows.Forms.ComboBox()
        Me.cmbCh1_1 = New System.Windows.Forms.ComboBox()
        Me.cmbCh1_2 = New System.Windows.Forms.ComboBox()
        Me.lblChro4 = New System.Windows.Forms.Label()
        Me.lblChro3 = New System.Windows.Forms.Label()
        Me.lblChro2 = New System.Windows.Forms.Label()
        Me.lblChro1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ColCh4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvMerge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvMergeSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Size = New System.Drawing.Size(617, 618)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(333, 20)
        Me.lblTitle.Text = "รวมรายการตัวเล่ม"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblmerglist)
        Me.Panel2.Controls.Add(Me.dgvMerge)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel2.Location = New System.Drawing.Point(2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(613, 136)
        Me.Panel2.TabIndex = 3
        '
        'lblmerglist
        '
        Me.lblmerglist.AutoSize = True
        Me.lblmerglist.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblmerglist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblmerglist.Location = New System.Drawing.Point(8, 10)
        Me.lblmerglist.Name = "lblmerglist"
        Me.lblmerglist.Size = New System.Drawing.Size(159, 21)
        Me.lblmerglist.TabIndex = 30
        Me.lblmerglist.Text = "ฉบับที่ต้องการรวมเล่ม"
        '
        'dgvMerge
        '
        Me.dgvMerge.AllowUserToAddRows = False
        Me.dgvMerge.AllowUserToDeleteRows = False
        Me.dgvMerge.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvMerge.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMerge.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMerge.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMerge.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMerge.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColEn1, Me.ColEn2, Me.ColEn3, Me.ColEn4, Me.ColEn5, Me.ColEn6, Me.ColCh1, Me.ColCh2, Me.ColCh3, Me.ColCh4})
        Me.dgvMerge.Location = New System.Drawing.Point(12, 29)
        Me.dgvMerge.Name = "dgvMerge"
        Me.dgvMerge.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMerge.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMerge.RowHeadersVisible = False
        Me.dgvMerge.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMerge.Size = New System.Drawing.Size(590, 98)
        Me.dgvMerge.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Controls.Add(Me.dgvMergeSum)
        Me.Panel3.Controls.Add(Me.lblresult)
        Me.Panel3.Controls.Add(Me.txtNote)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.dtpDate)
        Me.Panel3.Controls.Add(Me.txtDate)
        Me.Panel3.Controls.Add(Me.cmbStatus)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel3.ForeColor = System.Drawing.Color.Blue
        Me.Panel3.Location = New System.Drawing.Point(2, 138)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(613, 478)
        Me.Panel3.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdCancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(441, 433)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(164, 34)
        Me.TableLayoutPanel1.TabIndex = 31
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(3, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(76, 28)
        Me.cmdSave.TabIndex = 27
        Me.cmdSave.Text = "บันทึก"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(85, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 28)
        Me.cmdCancel.TabIndex = 28
        Me.cmdCancel.Text = "ยกเลิก"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'dgvMergeSum
        '
        Me.dgvMergeSum.AllowUserToAddRows = False
        Me.dgvMergeSum.AllowUserToDeleteRows = False
        Me.dgvMergeSum.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvMergeSum.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMergeSum.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMergeSum.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvMergeSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMergeSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSen1, Me.ColSen2, Me.ColSen3, Me.ColSen4, Me.ColSen5, Me.ColSen6, Me.ColSch1, Me.ColSch2, Me.ColSch3, Me.ColSch4})
        Me.dgvMergeSum.Location = New System.Drawing.Point(12, 24)
        Me.dgvMergeSum.Name = "dgvMergeSum"
        Me.dgvMergeSum.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMergeSum.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvMergeSum.RowHeadersVisible = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.dgvMergeSum.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvMergeSum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMergeSum.Size = New System.Drawing.Size(590, 73)
        Me.dgvMergeSum.TabIndex = 30
        '
        'ColSen1
        '
        Me.ColSen1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSen1.HeaderText = "En1"
        Me.ColSen1.MinimumWidth = 100
        Me.ColSen1.Name = "ColSen1"
        Me.ColSen1.ReadOnly = True
        Me.ColSen1.Visible = False
        '
        'ColSen2
        '
        Me.ColSen2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSen2.HeaderText = "En2"
        Me.ColSen2.MinimumWidth = 100
        Me.ColSen2.Name = "ColSen2"
        Me.ColSen2.ReadOnly = True
        Me.ColSen2.Visible = False
        '
        'ColSen3
        '
        Me.ColSen3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSen3.HeaderText = "En3"
        Me.ColSen3.MinimumWidth = 100
        Me.ColSen3.Name = "ColSen3"
        Me.ColSen3.ReadOnly = True
        Me.ColSen3.Visible = False
        '
        'ColSen4
        '
        Me.ColSen4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSen4.HeaderText = "En4"
        Me.ColSen4.MinimumWidth = 100
        Me.ColSen4.Name = "ColSen4"
        Me.ColSen4.ReadOnly = True
        Me.ColSen4.Visible = False
        '
        'ColSen5
        '
        Me.ColSen5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSen5.HeaderText = "En5"
        Me.ColSen5.MinimumWidth = 100
        Me.ColSen5.Name = "ColSen5"
        Me.ColSen5.ReadOnly = True
        Me.ColSen5.Visible = False
        '
        'ColSen6
        '
        Me.ColSen6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSen6.HeaderText = "En6"
        Me.ColSen6.MinimumWidth = 100
        Me.ColSen6.Name = "ColSen6"
        Me.ColSen6.ReadOnly = True
        Me.ColSen6.Visible = False
        '
        'ColSch1
        '
        Me.ColSch1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSch1.HeaderText = "Ch1"
        Me.ColSch1.MinimumWidth = 100
        Me.ColSch1.Name = "ColSch1"
        Me.ColSch1.ReadOnly = True
        Me.ColSch1.Visible = False
        '
        'ColSch2
        '
        Me.ColSch2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSch2.HeaderText = "Ch2"
        Me.ColSch2.MinimumWidth = 100
        Me.ColSch2.Name = "ColSch2"
        Me.ColSch2.ReadOnly = True
        Me.ColSch2.Visible = False
        '
        'ColSch3
        '
        Me.ColSch3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSch3.HeaderText = "Ch3"
        Me.ColSch3.MinimumWidth = 100
        Me.ColSch3.Name = "ColSch3"
        Me.ColSch3.ReadOnly = True
        Me.ColSch3.Visible = False
        '
        'ColSch4
        '
        Me.ColSch4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSch4.HeaderText = "Ch4"
        Me.ColSch4.MinimumWidth = 100
        Me.ColSch4.Name = "ColSch4"
        Me.ColSch4.ReadOnly = True
        Me.ColSch4.Visible = False
        '
        'lblresult
        '
        Me.lblresult.AutoSize = True
        Me.lblresult.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblresult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblresult.Location = New System.Drawing.Point(8, 4)
        Me.lblresult.Name = "lblresult"
        Me.lblresult.Size = New System.Drawing.Size(165, 21)
        Me.lblresult.TabIndex = 29
        Me.lblresult.Text = "รายการหลังการรวมเล่ม"
        '
        'txtNote
        '
        Me.txtNote.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtNote.Location = New System.Drawing.Point(92, 350)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(513, 73)
        Me.txtNote.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 353)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 21)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "หมายเหตุ"
        '
        'dtpDate
        '
        Me.dtpDate.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.dtpDate.Location = New System.Drawing.Point(419, 318)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(186, 27)
        Me.dtpDate.TabIndex = 24
        Me.dtpDate.Value = New Date(2007, 4, 1, 0, 0, 0, 0)
        '
        'txtDate
        '
        Me.txtDate.AutoSize = True
        Me.txtDate.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDate.Location = New System.Drawing.Point(274, 324)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(138, 21)
        Me.txtDate.TabIndex = 23
        Me.txtDate.Text = "วันที่คาดว่าจะได้รับ"
        Me.txtDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Items.AddRange(New Object() {"คาดว่าจะได้รับ", "ได้รับแล้ว", "ยังไม่ได้รับ"})
        Me.cmbStatus.Location = New System.Drawing.Point(92, 321)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(176, 27)
        Me.cmbStatus.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(30, 327)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 21)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "สถานะ"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbEn6_2)
        Me.GroupBox1.Controls.Add(Me.cmbEn5_2)
        Me.GroupBox1.Controls.Add(Me.cmbEn4_2)
        Me.GroupBox1.Controls.Add(Me.cmbEn3_2)
        Me.GroupBox1.Controls.Add(Me.cmbEn2_2)
        Me.GroupBox1.Controls.Add(Me.cmbEn1_2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbEn6_1)
        Me.GroupBox1.Controls.Add(Me.cmbEn5_1)
        Me.GroupBox1.Controls.Add(Me.cmbEn4_1)
        Me.GroupBox1.Controls.Add(Me.cmbEn3_1)
        Me.GroupBox1.Controls.Add(Me.cmbEn2_1)
        Me.GroupBox1.Controls.Add(Me.cmbEn1_1)
        Me.GroupBox1.Controls.Add(Me.lblEnum2)
        Me.GroupBox1.Controls.Add(Me.lblEnum3)
        Me.GroupBox1.Controls.Add(Me.lblEnum4)
        Me.GroupBox1.Controls.Add(Me.lblEnum5)
        Me.GroupBox1.Controls.Add(Me.lblEnum6)
        Me.GroupBox1.Controls.Add(Me.lblEnum1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(8, 98)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(268, 216)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Enumeration"
        '
        'cmbEn6_2
        '
        Me.cmbEn6_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn6_2.Enabled = False
        Me.cmbEn6_2.FormattingEnabled = True
        Me.cmbEn6_2.Location = New System.Drawing.Point(175, 184)
        Me.cmbEn6_2.Name = "cmbEn6_2"
        Me.cmbEn6_2.Size = New System.Drawing.Size(77, 27)
        Me.cmbEn6_2.TabIndex = 21
        '
        'cmbEn5_2
        '
        Me.cmbEn5_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn5_2.Enabled = False
        Me.cmbEn5_2.FormattingEnabled = True
        Me.cmbEn5_2.Location = New System.Drawing.Point(175, 156)
        Me.cmbEn5_2.Name = "cmbEn5_2"
        Me.cmbEn5_2.Size = New System.Drawing.Size(77, 27)
        Me.cmbEn5_2.TabIndex = 20
        '
        'cmbEn4_2
        '
        Me.cmbEn4_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn4_2.Enabled = False
        Me.cmbEn4_2.FormattingEnabled = True
        Me.cmbEn4_2.Location = New System.Drawing.Point(175, 128)
        Me.cmbEn4_2.Name = "cmbEn4_2"
        Me.cmbEn4_2.Size = New System.Drawing.Size(77, 27)
        Me.cmbEn4_2.TabIndex = 19
        '
        'cmbEn3_2
        '
        Me.cmbEn3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn3_2.Enabled = False
        Me.cmbEn3_2.FormattingEnabled = True
        Me.cmbEn3_2.Location = New System.Drawing.Point(175, 100)
        Me.cmbEn3_2.Name = "cmbEn3_2"
        Me.cmbEn3_2.Size = New System.Drawing.Size(77, 27)
        Me.cmbEn3_2.TabIndex = 18
        '
        'cmbEn2_2
        '
        Me.cmbEn2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn2_2.Enabled = False
        Me.cmbEn2_2.FormattingEnabled = True
        Me.cmbEn2_2.Location = New System.Drawing.Point(175, 72)
        Me.cmbEn2_2.Name = "cmbEn2_2"
        Me.cmbEn2_2.Size = New System.Drawing.Size(77, 27)
        Me.cmbEn2_2.TabIndex = 17
        '
        'cmbEn1_2
        '
        Me.cmbEn1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn1_2.Enabled = False
        Me.cmbEn1_2.FormattingEnabled = True
        Me.cmbEn1_2.Location = New System.Drawing.Point(175, 44)
        Me.cmbEn1_2.Name = "cmbEn1_2"
        Me.cmbEn1_2.Size = New System.Drawing.Size(77, 27)
        Me.cmbEn1_2.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(200, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 21)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(107, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 21)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "จาก"
        '
        'cmbEn6_1
        '
        Me.cmbEn6_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn6_1.Enabled = False
        Me.cmbEn6_1.FormattingEnabled = True
        Me.cmbEn6_1.Location = New System.Drawing.Point(84, 184)
        Me.cmbEn6_1.Name = "cmbEn6_1"
        Me.cmbEn6_1.Size = New System.Drawing.Size(85, 27)
        Me.cmbEn6_1.TabIndex = 13
        '
        'cmbEn5_1
        '
        Me.cmbEn5_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn5_1.Enabled = False
        Me.cmbEn5_1.FormattingEnabled = True
        Me.cmbEn5_1.Location = New System.Drawing.Point(84, 156)
        Me.cmbEn5_1.Name = "cmbEn5_1"
        Me.cmbEn5_1.Size = New System.Drawing.Size(85, 27)
        Me.cmbEn5_1.TabIndex = 12
        '
        'cmbEn4_1
        '
        Me.cmbEn4_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn4_1.Enabled = False
        Me.cmbEn4_1.FormattingEnabled = True
        Me.cmbEn4_1.Location = New System.Drawing.Point(84, 128)
        Me.cmbEn4_1.Name = "cmbEn4_1"
        Me.cmbEn4_1.Size = New System.Drawing.Size(85, 27)
        Me.cmbEn4_1.TabIndex = 11
        '
        'cmbEn3_1
        '
        Me.cmbEn3_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn3_1.Enabled = False
        Me.cmbEn3_1.FormattingEnabled = True
        Me.cmbEn3_1.Location = New System.Drawing.Point(84, 100)
        Me.cmbEn3_1.Name = "cmbEn3_1"
        Me.cmbEn3_1.Size = New System.Drawing.Size(85, 27)
        Me.cmbEn3_1.TabIndex = 10
        '
        'cmbEn2_1
        '
        Me.cmbEn2_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn2_1.Enabled = False
        Me.cmbEn2_1.FormattingEnabled = True
        Me.cmbEn2_1.Location = New System.Drawing.Point(84, 72)
        Me.cmbEn2_1.Name = "cmbEn2_1"
        Me.cmbEn2_1.Size = New System.Drawing.Size(85, 27)
        Me.cmbEn2_1.TabIndex = 9
        '
        'cmbEn1_1
        '
        Me.cmbEn1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEn1_1.Enabled = False
        Me.cmbEn1_1.FormattingEnabled = True
        Me.cmbEn1_1.Location = New System.Drawing.Point(84, 44)
        Me.cmbEn1_1.Name = "cmbEn1_1"
        Me.cmbEn1_1.Size = New System.Drawing.Size(85, 27)
        Me.cmbEn1_1.TabIndex = 8
        '
        'lblEnum2
        '
        Me.lblEnum2.AutoSize = True
        Me.lblEnum2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnum2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEnum2.Location = New System.Drawing.Point(4, 76)
        Me.lblEnum2.Name = "lblEnum2"
        Me.lblEnum2.Size = New System.Drawing.Size(61, 21)
        Me.lblEnum2.TabIndex = 7
        Me.lblEnum2.Text = "Enum2"
        '
        'lblEnum3
        '
        Me.lblEnum3.AutoSize = True
        Me.lblEnum3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnum3.Location = New System.Drawing.Point(4, 104)
        Me.lblEnum3.Name = "lblEnum3"
        Me.lblEnum3.Size = New System.Drawing.Size(61, 21)
        Me.lblEnum3.TabIndex = 6
        Me.lblEnum3.Text = "Enum3"
        '
        'lblEnum4
        '
        Me.lblEnum4.AutoSize = True
        Me.lblEnum4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnum4.Location = New System.Drawing.Point(4, 132)
        Me.lblEnum4.Name = "lblEnum4"
        Me.lblEnum4.Size = New System.Drawing.Size(61, 21)
        Me.lblEnum4.TabIndex = 5
        Me.lblEnum4.Text = "Enum4"
        '
        'lblEnum5
        '
        Me.lblEnum5.AutoSize = True
        Me.lblEnum5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnum5.Location = New System.Drawing.Point(4, 160)
        Me.lblEnum5.Name = "lblEnum5"
        Me.lblEnum5.Size = New System.Drawing.Size(61, 21)
        Me.lblEnum5.TabIndex = 4
        Me.lblEnum5.Text = "Enum5"
        '
        'lblEnum6
        '
        Me.lblEnum6.AutoSize = True
        Me.lblEnum6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnum6.Location = New System.Drawing.Point(4, 188)
        Me.lblEnum6.Name = "lblEnum6"
        Me.lblEnum6.Size = New System.Drawing.Size(61, 21)
        Me.lblEnum6.TabIndex = 3
        Me.lblEnum6.Text = "Enum6"
        '
        'lblEnum1
        '
        Me.lblEnum1.AutoSize = True
        Me.lblEnum1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnum1.Location = New System.Drawing.Point(4, 48)
        Me.lblEnum1.Name = "lblEnum1"
        Me.lblEnum1.Size = New System.Drawing.Size(61, 21)
        Me.lblEnum1.TabIndex = 2
        Me.lblEnum1.Text = "Enum1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbCh4_1)
        Me.GroupBox2.Controls.Add(Me.cmbCh4_2)
        Me.GroupBox2.Controls.Add(Me.cmbCh3_1)
        Me.GroupBox2.Controls.Add(Me.cmbCh3_2)
        Me.GroupBox2.Controls.Add(Me.cmbCh2_1)
        Me.GroupBox2.Controls.Add(Me.cmbCh2_2)
        Me.GroupBox2.Controls.Add(Me.cmbCh1_1)
        Me.GroupBox2.Controls.Add(Me.cmbCh1_2)
        Me.GroupBox2.Controls.Add(Me.lblChro4)
        Me.GroupBox2.Controls.Add(Me.lblChro3)
        Me.GroupBox2.Controls.Add(Me.lblChro2)
        Me.GroupBox2.Controls.Add(Me.lblChro1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(282, 98)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 214)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Chronology"
        '
        'cmbCh4_1
        '
        Me.cmbCh4_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCh4_1.Enabled = False
        Me.cmbCh4_1.FormattingEnabled = True
        Me.cmbCh4_1.Location = New System.Drawing.Point(88, 128)
        Me.cmbCh4_1.Name = "cmbCh4_1"
        Me.cmbCh4_1.Size = New System.Drawing.Size(90, 27)
        Me.cmbCh4_1.TabIndex = 29
        '
        'cmbCh4_2
        '
        Me.cmbCh4_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCh4_2.Enabled = False
        Me.cmbCh4_2.FormattingEnabled = True
        Me.cmbCh4_2.Location = New System.Drawing.Point(195, 127)
        Me.cmbCh4_2.Name = "cmbCh4_2"
        Me.cmbCh4_2.Size = New System.Drawing.Size(90, 27)
        Me.cmbCh4_2.TabIndex = 28
        '
        'cmbCh3_1
        '
        Me.cmbCh3_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCh3_1.Enabled = False
        Me.cmbCh3_1.FormattingEnabled = True
        Me.cmbCh3_1.Location = New System.Drawing.Point(88, 100)
        Me.cmbCh3_1.Name = "cmbCh3_1"
        Me.cmbCh3_1.Size = New System.Drawing.Size(90, 27)
        Me.cmbCh3_1.TabIndex = 27
        '
        'cmbCh3_2
        '
        Me.cmbCh3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCh3_2.Enabled = False
        Me.cmbCh3_2.FormattingEnabled = True
        Me.cmbCh3_2.Location = New System.Drawing.Point(195, 99)
        Me.cmbCh3_2.Name = "cmbCh3_2"
        Me.cmbCh3_2.Size = New System.Drawing.Size(90, 27)
        Me.cmbCh3_2.TabIndex = 26
        '
        'cmbCh2_1
        '
        Me.cmbCh2_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCh2_1.Enabled = False
        Me.cmbCh2_1.FormattingEnabled = True
        Me.cmbCh2_1.Location = New System.Drawing.Point(88, 72)
        Me.cmbCh2_1.Name = "cmbCh2_1"
        Me.cmbCh2_1.Size = New System.Drawing.Size(90, 27)
        Me.cmbCh2_1.TabIndex = 25
        '
        'cmbCh2_2
        '
        Me.cmbCh2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCh2_2.Enabled = False
        Me.cmbCh2_2.FormattingEnabled = True
        Me.cmbCh2_2.Location = New System.Drawing.Point(195, 71)
        Me.cmbCh2_2.Name = "cmbCh2_2"
        Me.cmbCh2_2.Size = New System.Drawing.Size(90, 27)
        Me.cmbCh2_2.TabIndex = 24
        '
        'cmbCh1_1
        '
        Me.cmbCh1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCh1_1.Enabled = False
        Me.cmbCh1_1.FormattingEnabled = True
        Me.cmbCh1_1.Location = New System.Drawing.Point(88, 44)
        Me.cmbCh1_1.Name = "cmbCh1_1"
        Me.cmbCh1_1.Size = New System.Drawing.Size(90, 27)
        Me.cmbCh1_1.TabIndex = 23
        '
        'cmbCh1_2
        '
        Me.cmbCh1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCh1_2.Enabled = False
        Me.cmbCh1_2.FormattingEnabled = True
        Me.cmbCh1_2.Location = New System.Drawing.Point(195, 43)
        Me.cmbCh1_2.Name = "cmbCh1_2"
        Me.cmbCh1_2.Size = New System.Drawing.Size(90, 27)
        Me.cmbCh1_2.TabIndex = 22
        '
        'lblChro4
        '
        Me.lblChro4.AutoSize = True
        Me.lblChro4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblChro4.Location = New System.Drawing.Point(4, 132)
        Me.lblChro4.Name = "lblChro4"
        Me.lblChro4.Size = New System.Drawing.Size(53, 21)
        Me.lblChro4.TabIndex = 21
        Me.lblChro4.Text = "Chro4"
        '
        'lblChro3
        '
        Me.lblChro3.AutoSize = True
        Me.lblChro3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblChro3.Location = New System.Drawing.Point(4, 104)
        Me.lblChro3.Name = "lblChro3"
        Me.lblChro3.Size = New System.Drawing.Size(53, 21)
        Me.lblChro3.TabIndex = 20
        Me.lblChro3.Text = "Chro3"
        '
        'lblChro2
        '
        Me.lblChro2.AutoSize = True
        Me.lblChro2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblChro2.Location = New System.Drawing.Point(4, 76)
        Me.lblChro2.Name = "lblChro2"
        Me.lblChro2.Size = New System.Drawing.Size(53, 21)
        Me.lblChro2.TabIndex = 19
        Me.lblChro2.Text = "Chro2"
        '
        'lblChro1
        '
        Me.lblChro1.AutoSize = True
        Me.lblChro1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblChro1.Location = New System.Drawing.Point(4, 48)
        Me.lblChro1.Name = "lblChro1"
        Me.lblChro1.Size = New System.Drawing.Size(53, 21)
        Me.lblChro1.TabIndex = 18
        Me.lblChro1.Text = "Chro1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(224, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 21)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "ถึง"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(117, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 21)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "จาก"
        '
        'ColCh4
        '
        Me.ColCh4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCh4.HeaderText = "Ch4"
        Me.ColCh4.MinimumWidth = 100
        Me.ColCh4.Name = "ColCh4"
        Me.ColCh4.ReadOnly = True
        Me.ColCh4.Visible = False
        '
        'ColCh3
        '
        Me.ColCh3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCh3.HeaderText = "Ch3"
        Me.ColCh3.MinimumWidth = 100
        Me.ColCh3.Name = "ColCh3"
        Me.ColCh3.ReadOnly = True
        Me.ColCh3.Visible = False
        '
        'ColCh2
        '
        Me.ColCh2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCh2.HeaderText = "Ch2"
        Me.ColCh2.MinimumWidth = 100
        Me.ColCh2.Name = "ColCh2"
        Me.ColCh2.ReadOnly = True
        Me.ColCh2.Visible = False
        '
        'ColCh1
        '
        Me.ColCh1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCh1.HeaderText = "Ch1"
        Me.ColCh1.MinimumWidth = 100
        Me.ColCh1.Name = "ColCh1"
        Me.ColCh1.ReadOnly = True
        Me.ColCh1.Visible = False
        '
        'ColEn6
        '
        Me.ColEn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEn6.HeaderText = "En6"
        Me.ColEn6.MinimumWidth = 100
        Me.ColEn6.Name = "ColEn6"
        Me.ColEn6.ReadOnly = True
        Me.ColEn6.Visible = False
        '
        'ColEn5
        '
        Me.ColEn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEn5.HeaderText = "En5"
        Me.ColEn5.MinimumWidth = 100
        Me.ColEn5.Name = "ColEn5"
        Me.ColEn5.ReadOnly = True
        Me.ColEn5.Visible = False
        '
        'ColEn4
        '
        Me.ColEn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEn4.HeaderText = "En4"
        Me.ColEn4.MinimumWidth = 100
        Me.ColEn4.Name = "ColEn4"
        Me.ColEn4.ReadOnly = True
        Me.ColEn4.Visible = False
        '
        'ColEn3
        '
        Me.ColEn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEn3.HeaderText = "En3"
        Me.ColEn3.MinimumWidth = 100
        Me.ColEn3.Name = "ColEn3"
        Me.ColEn3.ReadOnly = True
        Me.ColEn3.Visible = False
        '
        'ColEn2
        '
        Me.ColEn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEn2.HeaderText = "En2"
        Me.ColEn2.MinimumWidth = 100
        Me.ColEn2.Name = "ColEn2"
        Me.ColEn2.ReadOnly = True
        Me.ColEn2.Visible = False
        '
        'ColEn1
        '
        Me.ColEn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEn1.HeaderText = "En1"
        Me.ColEn1.MinimumWidth = 100
        Me.ColEn1.Name = "ColEn1"
        Me.ColEn1.ReadOnly = True
        Me.ColEn1.Visible = False
        '
        'ColNo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColNo.HeaderText = ""
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 40
        '
        'FrmMergeCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 642)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MaximizeBox = False
        Me.Name = "FrmMergeCheck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รวมรายการตัวเล่ม"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvMerge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvMergeSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents dgvMergeSum As System.Windows.Forms.DataGridView
    Friend WithEvents ColSen1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSen2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSen3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSen4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSen5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSen6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSch1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSch2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSch3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSch4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblresult As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDate As System.Windows.Forms.Label
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbEn6_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn5_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn4_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn3_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn2_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn1_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbEn6_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn5_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn4_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn3_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn2_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEn1_1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblEnum3 As System.Windows.Forms.Label
    Friend WithEvents lblEnum4 As System.Windows.Forms.Label
    Friend WithEvents lblEnum5 As System.Windows.Forms.Label
    Friend WithEvents lblEnum6 As System.Windows.Forms.Label
    Friend WithEvents lblEnum1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCh4_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCh4_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCh3_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCh3_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCh2_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCh2_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCh1_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCh1_2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblChro4 As System.Windows.Forms.Label
    Friend WithEvents lblChro3 As System.Windows.Forms.Label
    Friend WithEvents lblChro2 As System.Windows.Forms.Label
    Friend WithEvents lblChro1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblmerglist As System.Windows.Forms.Label
    Friend WithEvents dgvMerge As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblEnum2 As System.Windows.Forms.Label
End Class
