<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetProcessPolicy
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
        Me.btnNonActive = New System.Windows.Forms.Button()
        Me.btnActive = New System.Windows.Forms.Button()
        Me.plOpenClose = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbbProcessStatus = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.plProcess = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvNonActive = New System.Windows.Forms.DataGridView()
        Me.ColNAChecked = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNAProcessID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNaName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.btAddNA = New System.Windows.Forms.Button()
        Me.btDeleteNA = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvActive = New System.Windows.Forms.DataGridView()
        Me.ColAChecked = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColANum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAProcessID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAprio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.btMoveUpA = New System.Windows.Forms.Button()
        Me.btAddA = New System.Windows.Forms.Button()
        Me.btMoveDownA = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.plOpenClose.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.plProcess.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dgvNonActive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dgvActive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.plProcess)
        Me.pnlBackground.Controls.Add(Me.plOpenClose)
        Me.pnlBackground.Size = New System.Drawing.Size(1164, 725)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(907, 20)
        Me.lblTitle.Text = "ตั้งค่าขั้นตอนจัดซื้อจัดหา"
        '
        'btnNonActive
        '
        Me.btnNonActive.AutoSize = True
        Me.btnNonActive.FlatAppearance.BorderSize = 0
        Me.btnNonActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNonActive.Image = My.Resources.Resources.Arrow3
        Me.btnNonActive.Location = New System.Drawing.Point(3, 292)
        Me.btnNonActive.Name = "btnNonActive"
        Me.btnNonActive.Size = New System.Drawing.Size(37, 35)
        Me.btnNonActive.TabIndex = 0
        Me.btnNonActive.UseVisualStyleBackColor = True
        '
        'btnActive
        '
        Me.btnActive.AutoSize = True
        Me.btnActive.FlatAppearance.BorderSize = 0
        Me.btnActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActive.Image = My.Resources.Resources.Arrow4
        Me.btnActive.Location = New System.Drawing.Point(3, 222)
        Me.btnActive.Name = "btnActive"
        Me.btnActive.Size = New System.Drawing.Size(37, 38)
        Me.btnActive.TabIndex = 1
        Me.btnActive.UseVisualStyleBackColor = True
        '
        'plOpenClose
        '
        Me.plOpenClose.Controls.Add(Me.GroupBox1)
        Me.plOpenClose.Dock = System.Windows.Forms.DockStyle.Top
        Me.plOpenClose.Location = New System.Drawing.Point(2, 2)
        Me.plOpenClose.Name = "plOpenClose"
        Me.plOpenClose.Size = New System.Drawing.Size(1160, 55)
        Me.plOpenClose.TabIndex = 16
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbbProcessStatus)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1160, 55)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cbbProcessStatus
        '
        Me.cbbProcessStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbProcessStatus.FormattingEnabled = True
        Me.cbbProcessStatus.Items.AddRange(New Object() {"Close", "Open"})
        Me.cbbProcessStatus.Location = New System.Drawing.Point(153, 22)
        Me.cbbProcessStatus.Name = "cbbProcessStatus"
        Me.cbbProcessStatus.Size = New System.Drawing.Size(166, 24)
        Me.cbbProcessStatus.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(39, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Process Status"
        '
        'plProcess
        '
        Me.plProcess.Controls.Add(Me.TableLayoutPanel1)
        Me.plProcess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plProcess.Location = New System.Drawing.Point(2, 57)
        Me.plProcess.Name = "plProcess"
        Me.plProcess.Size = New System.Drawing.Size(1160, 666)
        Me.plProcess.TabIndex = 17
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1160, 666)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnActive, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnNonActive, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(558, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(43, 660)
        Me.TableLayoutPanel2.TabIndex = 18
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.dgvNonActive, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(549, 660)
        Me.TableLayoutPanel3.TabIndex = 19
        '
        'dgvNonActive
        '
        Me.dgvNonActive.AllowUserToAddRows = False
        Me.dgvNonActive.AllowUserToDeleteRows = False
        Me.dgvNonActive.AllowUserToResizeRows = False
        Me.dgvNonActive.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNonActive.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNonActive.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNonActive.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNAChecked, Me.ColNum, Me.ColNAProcessID, Me.ColNaName})
        Me.dgvNonActive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvNonActive.Location = New System.Drawing.Point(10, 95)
        Me.dgvNonActive.Margin = New System.Windows.Forms.Padding(10)
        Me.dgvNonActive.MultiSelect = False
        Me.dgvNonActive.Name = "dgvNonActive"
        Me.dgvNonActive.ReadOnly = True
        Me.dgvNonActive.RowHeadersVisible = False
        Me.dgvNonActive.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNonActive.Size = New System.Drawing.Size(529, 595)
        Me.dgvNonActive.TabIndex = 1
        '
        'ColNAChecked
        '
        Me.ColNAChecked.HeaderText = ""
        Me.ColNAChecked.MinimumWidth = 30
        Me.ColNAChecked.Name = "ColNAChecked"
        Me.ColNAChecked.ReadOnly = True
        Me.ColNAChecked.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNAChecked.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColNAChecked.Width = 30
        '
        'ColNum
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNum.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColNum.HeaderText = "ลำดับ"
        Me.ColNum.MinimumWidth = 40
        Me.ColNum.Name = "ColNum"
        Me.ColNum.ReadOnly = True
        Me.ColNum.Width = 40
        '
        'ColNAProcessID
        '
        Me.ColNAProcessID.HeaderText = "NAProcessID"
        Me.ColNAProcessID.Name = "ColNAProcessID"
        Me.ColNAProcessID.ReadOnly = True
        Me.ColNAProcessID.Visible = False
        '
        'ColNaName
        '
        Me.ColNaName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColNaName.HeaderText = "Name"
        Me.ColNaName.Name = "ColNaName"
        Me.ColNaName.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(543, 29)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(543, 29)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "ประเภทกระบวนการทั้งหมด"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.btAddNA, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btDeleteNA, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(543, 44)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'btAddNA
        '
        Me.btAddNA.FlatAppearance.BorderSize = 0
        Me.btAddNA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAddNA.Image = My.Resources.Resources.Add32
        Me.btAddNA.Location = New System.Drawing.Point(3, 3)
        Me.btAddNA.Name = "btAddNA"
        Me.btAddNA.Size = New System.Drawing.Size(39, 38)
        Me.btAddNA.TabIndex = 0
        Me.btAddNA.UseVisualStyleBackColor = True
        '
        'btDeleteNA
        '
        Me.btDeleteNA.FlatAppearance.BorderSize = 0
        Me.btDeleteNA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btDeleteNA.Image = My.Resources.Resources.Delete32
        Me.btDeleteNA.Location = New System.Drawing.Point(48, 3)
        Me.btDeleteNA.Name = "btDeleteNA"
        Me.btDeleteNA.Size = New System.Drawing.Size(39, 38)
        Me.btDeleteNA.TabIndex = 0
        Me.btDeleteNA.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.dgvActive, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(607, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(550, 660)
        Me.TableLayoutPanel4.TabIndex = 20
        '
        'dgvActive
        '
        Me.dgvActive.AllowUserToAddRows = False
        Me.dgvActive.AllowUserToDeleteRows = False
        Me.dgvActive.AllowUserToResizeRows = False
        Me.dgvActive.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActive.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvActive.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActive.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAChecked, Me.ColANum, Me.ColAProcessID, Me.ColAName, Me.ColAprio})
        Me.dgvActive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvActive.Location = New System.Drawing.Point(10, 95)
        Me.dgvActive.Margin = New System.Windows.Forms.Padding(10)
        Me.dgvActive.MultiSelect = False
        Me.dgvActive.Name = "dgvActive"
        Me.dgvActive.ReadOnly = True
        Me.dgvActive.RowHeadersVisible = False
        Me.dgvActive.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvActive.Size = New System.Drawing.Size(530, 595)
        Me.dgvActive.TabIndex = 1
        '
        'ColAChecked
        '
        Me.ColAChecked.HeaderText = ""
        Me.ColAChecked.MinimumWidth = 30
        Me.ColAChecked.Name = "ColAChecked"
        Me.ColAChecked.ReadOnly = True
        Me.ColAChecked.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAChecked.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAChecked.Width = 30
        '
        'ColANum
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColANum.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColANum.HeaderText = "ลำดับ"
        Me.ColANum.MinimumWidth = 40
        Me.ColANum.Name = "ColANum"
        Me.ColANum.ReadOnly = True
        Me.ColANum.Width = 40
        '
        'ColAProcessID
        '
        Me.ColAProcessID.HeaderText = "APocessID"
        Me.ColAProcessID.Name = "ColAProcessID"
        Me.ColAProcessID.ReadOnly = True
        Me.ColAProcessID.Visible = False
        '
        'ColAName
        '
        Me.ColAName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAName.HeaderText = "Name"
        Me.ColAName.Name = "ColAName"
        Me.ColAName.ReadOnly = True
        '
        'ColAprio
        '
        Me.ColAprio.HeaderText = "Prio"
        Me.ColAprio.Name = "ColAprio"
        Me.ColAprio.ReadOnly = True
        Me.ColAprio.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(3, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(450, 29)
        Me.Panel2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(450, 29)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "ประเภทกระบวนการที่ใช้งานได้"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.btMoveUpA, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btAddA, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btMoveDownA, 3, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(544, 44)
        Me.TableLayoutPanel7.TabIndex = 3
        '
        'btMoveUpA
        '
        Me.btMoveUpA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btMoveUpA.FlatAppearance.BorderSize = 0
        Me.btMoveUpA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btMoveUpA.Image = My.Resources.Resources.MoveTagUp32
        Me.btMoveUpA.Location = New System.Drawing.Point(467, 3)
        Me.btMoveUpA.Name = "btMoveUpA"
        Me.btMoveUpA.Size = New System.Drawing.Size(29, 32)
        Me.btMoveUpA.TabIndex = 0
        Me.btMoveUpA.UseVisualStyleBackColor = True
        '
        'btAddA
        '
        Me.btAddA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAddA.FlatAppearance.BorderSize = 0
        Me.btAddA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAddA.Image = My.Resources.Resources.Add32
        Me.btAddA.Location = New System.Drawing.Point(3, 3)
        Me.btAddA.Name = "btAddA"
        Me.btAddA.Size = New System.Drawing.Size(39, 32)
        Me.btAddA.TabIndex = 0
        Me.btAddA.UseVisualStyleBackColor = True
        '
        'btMoveDownA
        '
        Me.btMoveDownA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btMoveDownA.FlatAppearance.BorderSize = 0
        Me.btMoveDownA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btMoveDownA.Image = My.Resources.Resources.MoveTagDown32
        Me.btMoveDownA.Location = New System.Drawing.Point(503, 3)
        Me.btMoveDownA.Name = "btMoveDownA"
        Me.btMoveDownA.Size = New System.Drawing.Size(38, 32)
        Me.btMoveDownA.TabIndex = 0
        Me.btMoveDownA.UseVisualStyleBackColor = True
        '
        'frmSetProcessPolicy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1168, 749)
        Me.Name = "frmSetProcessPolicy"
        Me.Text = "ตั้งค่าขั้นตอนจัดซื้อจัดหา"
        Me.pnlBackground.ResumeLayout(False)
        Me.plOpenClose.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.plProcess.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.dgvNonActive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.dgvActive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNonActive As System.Windows.Forms.Button
    Friend WithEvents btnActive As System.Windows.Forms.Button
    Friend WithEvents plProcess As System.Windows.Forms.Panel
    Friend WithEvents btMoveDownA As System.Windows.Forms.Button
    Friend WithEvents btMoveUpA As System.Windows.Forms.Button
    Friend WithEvents btAddA As System.Windows.Forms.Button
    Friend WithEvents btDeleteNA As System.Windows.Forms.Button
    Friend WithEvents btAddNA As System.Windows.Forms.Button
    Friend WithEvents plOpenClose As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbbProcessStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvNonActive As System.Windows.Forms.DataGridView
    Friend WithEvents ColNAChecked As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNAProcessID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNaName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvActive As System.Windows.Forms.DataGridView
    Friend WithEvents ColAChecked As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColANum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAProcessID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAprio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
End Class
