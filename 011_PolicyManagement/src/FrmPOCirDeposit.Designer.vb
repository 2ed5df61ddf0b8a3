<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirDeposit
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOCirDeposit))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpdeposit = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtCash = New System.Windows.Forms.RadioButton()
        Me.rbtDeposit = New System.Windows.Forms.RadioButton()
        Me.tpInsure = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tpSetInsurerate = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvInsure = New System.Windows.Forms.DataGridView()
        Me.colitemclassname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colinsureRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemclassid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnltype0 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.txtInsureallItemclass = New System.Windows.Forms.TextBox()
        Me.pnlType1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtrate = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbtType1 = New System.Windows.Forms.RadioButton()
        Me.rbtType0 = New System.Windows.Forms.RadioButton()
        Me.tpExceptInsure = New System.Windows.Forms.TabPage()
        Me.dgvEInsure = New System.Windows.Forms.DataGridView()
        Me.coleLocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colepttypename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colestatusname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colelocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colepttypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleinsurestatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleedit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pblSearch = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbopttype = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.lbleinsure = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbsearch = New System.Windows.Forms.ToolStripButton()
        Me.cboStatus = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExceptInsure = New System.Windows.Forms.ToolStripButton()
        Me.ImgArrow = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpdeposit.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tpInsure.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tpSetInsurerate.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvInsure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.pnltype0.SuspendLayout()
        Me.pnlType1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tpExceptInsure.SuspendLayout()
        CType(Me.dgvEInsure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pblSearch.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpdeposit)
        Me.TabControl1.Controls.Add(Me.tpInsure)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(726, 426)
        Me.TabControl1.TabIndex = 0
        '
        'tpdeposit
        '
        Me.tpdeposit.Controls.Add(Me.GroupBox2)
        Me.tpdeposit.Location = New System.Drawing.Point(4, 25)
        Me.tpdeposit.Name = "tpdeposit"
        Me.tpdeposit.Padding = New System.Windows.Forms.Padding(3)
        Me.tpdeposit.Size = New System.Drawing.Size(718, 397)
        Me.tpdeposit.TabIndex = 0
        Me.tpdeposit.Text = "เงินประกัน"
        Me.tpdeposit.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtCash)
        Me.GroupBox2.Controls.Add(Me.rbtDeposit)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(706, 86)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "การชำระค่าปรับ"
        '
        'rbtCash
        '
        Me.rbtCash.AutoSize = True
        Me.rbtCash.Checked = True
        Me.rbtCash.Location = New System.Drawing.Point(18, 22)
        Me.rbtCash.Name = "rbtCash"
        Me.rbtCash.Size = New System.Drawing.Size(60, 20)
        Me.rbtCash.TabIndex = 2
        Me.rbtCash.TabStop = True
        Me.rbtCash.Text = "เงินสด"
        Me.rbtCash.UseVisualStyleBackColor = True
        '
        'rbtDeposit
        '
        Me.rbtDeposit.AutoSize = True
        Me.rbtDeposit.Location = New System.Drawing.Point(18, 48)
        Me.rbtDeposit.Name = "rbtDeposit"
        Me.rbtDeposit.Size = New System.Drawing.Size(96, 20)
        Me.rbtDeposit.TabIndex = 3
        Me.rbtDeposit.Text = "หักเงินประกัน"
        Me.rbtDeposit.UseVisualStyleBackColor = True
        '
        'tpInsure
        '
        Me.tpInsure.Controls.Add(Me.TabControl2)
        Me.tpInsure.Location = New System.Drawing.Point(4, 25)
        Me.tpInsure.Name = "tpInsure"
        Me.tpInsure.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInsure.Size = New System.Drawing.Size(718, 397)
        Me.tpInsure.TabIndex = 1
        Me.tpInsure.Text = "การหักเงินมัดจำ"
        Me.tpInsure.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tpSetInsurerate)
        Me.TabControl2.Controls.Add(Me.tpExceptInsure)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(712, 391)
        Me.TabControl2.TabIndex = 5
        '
        'tpSetInsurerate
        '
        Me.tpSetInsurerate.Controls.Add(Me.GroupBox1)
        Me.tpSetInsurerate.Location = New System.Drawing.Point(4, 25)
        Me.tpSetInsurerate.Name = "tpSetInsurerate"
        Me.tpSetInsurerate.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSetInsurerate.Size = New System.Drawing.Size(704, 362)
        Me.tpSetInsurerate.TabIndex = 0
        Me.tpSetInsurerate.Text = "อัตราค่ามัดจำ"
        Me.tpSetInsurerate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dgvInsure)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.pnltype0)
        Me.GroupBox1.Controls.Add(Me.pnlType1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(687, 347)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "อัตราการหักค่ามัดจำ"
        '
        'dgvInsure
        '
        Me.dgvInsure.AllowDrop = True
        Me.dgvInsure.AllowUserToAddRows = False
        Me.dgvInsure.AllowUserToDeleteRows = False
        Me.dgvInsure.AllowUserToOrderColumns = True
        Me.dgvInsure.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInsure.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInsure.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInsure.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvInsure.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInsure.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colitemclassname, Me.colinsureRate, Me.colitemclassid})
        Me.dgvInsure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvInsure.Location = New System.Drawing.Point(3, 151)
        Me.dgvInsure.MultiSelect = False
        Me.dgvInsure.Name = "dgvInsure"
        Me.dgvInsure.RowHeadersVisible = False
        Me.dgvInsure.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInsure.Size = New System.Drawing.Size(681, 193)
        Me.dgvInsure.TabIndex = 27
        '
        'colitemclassname
        '
        Me.colitemclassname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colitemclassname.DefaultCellStyle = DataGridViewCellStyle2
        Me.colitemclassname.FillWeight = 50.0!
        Me.colitemclassname.HeaderText = "ชื่อประเภททรัพยากร"
        Me.colitemclassname.Name = "colitemclassname"
        Me.colitemclassname.ReadOnly = True
        '
        'colinsureRate
        '
        Me.colinsureRate.FillWeight = 25.0!
        Me.colinsureRate.HeaderText = "ค่ามัดจำ"
        Me.colinsureRate.Name = "colinsureRate"
        Me.colinsureRate.Width = 221
        '
        'colitemclassid
        '
        Me.colitemclassid.HeaderText = "itemclassid"
        Me.colitemclassid.Name = "colitemclassid"
        Me.colitemclassid.Visible = False
        Me.colitemclassid.Width = 50
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 114)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(681, 37)
        Me.Panel2.TabIndex = 31
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(107, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'pnltype0
        '
        Me.pnltype0.Controls.Add(Me.Label4)
        Me.pnltype0.Controls.Add(Me.btnAdd)
        Me.pnltype0.Controls.Add(Me.txtInsureallItemclass)
        Me.pnltype0.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnltype0.Location = New System.Drawing.Point(3, 83)
        Me.pnltype0.Name = "pnltype0"
        Me.pnltype0.Size = New System.Drawing.Size(681, 31)
        Me.pnltype0.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(104, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(207, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "บาท สำหรับทุกประเภททรัพยากร หรือ"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(311, 2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 26)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "กำหนด"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtInsureallItemclass
        '
        Me.txtInsureallItemclass.Location = New System.Drawing.Point(35, 5)
        Me.txtInsureallItemclass.Name = "txtInsureallItemclass"
        Me.txtInsureallItemclass.Size = New System.Drawing.Size(63, 23)
        Me.txtInsureallItemclass.TabIndex = 2
        Me.txtInsureallItemclass.Text = "0"
        Me.txtInsureallItemclass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlType1
        '
        Me.pnlType1.Controls.Add(Me.Label2)
        Me.pnlType1.Controls.Add(Me.txtrate)
        Me.pnlType1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlType1.Location = New System.Drawing.Point(3, 52)
        Me.pnlType1.Name = "pnlType1"
        Me.pnlType1.Size = New System.Drawing.Size(681, 31)
        Me.pnlType1.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(104, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "% ของราคาหนังสือ"
        '
        'txtrate
        '
        Me.txtrate.Location = New System.Drawing.Point(36, 5)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(62, 23)
        Me.txtrate.TabIndex = 2
        Me.txtrate.Text = "0"
        Me.txtrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(681, 33)
        Me.Panel1.TabIndex = 28
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.rbtType1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtType0, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(681, 27)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'rbtType1
        '
        Me.rbtType1.AutoSize = True
        Me.rbtType1.Location = New System.Drawing.Point(188, 3)
        Me.rbtType1.Name = "rbtType1"
        Me.rbtType1.Size = New System.Drawing.Size(251, 20)
        Me.rbtType1.TabIndex = 1
        Me.rbtType1.Text = "กำหนดเป็นเปอร์เซ็นต์(%) ของราคาหนังสือ"
        Me.rbtType1.UseVisualStyleBackColor = True
        '
        'rbtType0
        '
        Me.rbtType0.AutoSize = True
        Me.rbtType0.Checked = True
        Me.rbtType0.Location = New System.Drawing.Point(3, 3)
        Me.rbtType0.Name = "rbtType0"
        Me.rbtType0.Size = New System.Drawing.Size(179, 20)
        Me.rbtType0.TabIndex = 0
        Me.rbtType0.TabStop = True
        Me.rbtType0.Text = "กำหนดตามประเภททรัพยากร"
        Me.rbtType0.UseVisualStyleBackColor = True
        '
        'tpExceptInsure
        '
        Me.tpExceptInsure.Controls.Add(Me.dgvEInsure)
        Me.tpExceptInsure.Controls.Add(Me.pblSearch)
        Me.tpExceptInsure.Controls.Add(Me.ToolStrip2)
        Me.tpExceptInsure.Location = New System.Drawing.Point(4, 25)
        Me.tpExceptInsure.Name = "tpExceptInsure"
        Me.tpExceptInsure.Padding = New System.Windows.Forms.Padding(3)
        Me.tpExceptInsure.Size = New System.Drawing.Size(704, 362)
        Me.tpExceptInsure.TabIndex = 1
        Me.tpExceptInsure.Text = "การละเว้นค่ามัดจำ"
        Me.tpExceptInsure.UseVisualStyleBackColor = True
        '
        'dgvEInsure
        '
        Me.dgvEInsure.AllowDrop = True
        Me.dgvEInsure.AllowUserToAddRows = False
        Me.dgvEInsure.AllowUserToDeleteRows = False
        Me.dgvEInsure.AllowUserToOrderColumns = True
        Me.dgvEInsure.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEInsure.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvEInsure.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEInsure.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEInsure.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEInsure.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coleLocationname, Me.colepttypename, Me.colestatusname, Me.colelocationid, Me.colepttypeid, Me.coleinsurestatus, Me.coleedit})
        Me.dgvEInsure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEInsure.Location = New System.Drawing.Point(3, 107)
        Me.dgvEInsure.MultiSelect = False
        Me.dgvEInsure.Name = "dgvEInsure"
        Me.dgvEInsure.RowHeadersVisible = False
        Me.dgvEInsure.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEInsure.Size = New System.Drawing.Size(698, 252)
        Me.dgvEInsure.TabIndex = 28
        '
        'coleLocationname
        '
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.coleLocationname.DefaultCellStyle = DataGridViewCellStyle6
        Me.coleLocationname.FillWeight = 50.0!
        Me.coleLocationname.HeaderText = "สาขา"
        Me.coleLocationname.Name = "coleLocationname"
        Me.coleLocationname.ReadOnly = True
        Me.coleLocationname.Width = 200
        '
        'colepttypename
        '
        Me.colepttypename.FillWeight = 25.0!
        Me.colepttypename.HeaderText = "ประเภทสมาชิก"
        Me.colepttypename.Name = "colepttypename"
        Me.colepttypename.Width = 200
        '
        'colestatusname
        '
        Me.colestatusname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colestatusname.HeaderText = "การละเว้น"
        Me.colestatusname.Name = "colestatusname"
        '
        'colelocationid
        '
        Me.colelocationid.HeaderText = "locationid"
        Me.colelocationid.Name = "colelocationid"
        Me.colelocationid.Visible = False
        '
        'colepttypeid
        '
        Me.colepttypeid.HeaderText = "pttypeid"
        Me.colepttypeid.Name = "colepttypeid"
        Me.colepttypeid.Visible = False
        '
        'coleinsurestatus
        '
        Me.coleinsurestatus.HeaderText = "insurestatus"
        Me.coleinsurestatus.Name = "coleinsurestatus"
        Me.coleinsurestatus.Visible = False
        '
        'coleedit
        '
        Me.coleedit.HeaderText = ""
        Me.coleedit.Image = My.Resources.Resources.Edit16x16
        Me.coleedit.Name = "coleedit"
        Me.coleedit.Width = 30
        '
        'pblSearch
        '
        Me.pblSearch.Controls.Add(Me.Label5)
        Me.pblSearch.Controls.Add(Me.cbopttype)
        Me.pblSearch.Controls.Add(Me.Label3)
        Me.pblSearch.Controls.Add(Me.cboLocation)
        Me.pblSearch.Controls.Add(Me.lbleinsure)
        Me.pblSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pblSearch.Location = New System.Drawing.Point(3, 34)
        Me.pblSearch.Name = "pblSearch"
        Me.pblSearch.Size = New System.Drawing.Size(698, 73)
        Me.pblSearch.TabIndex = 29
        Me.pblSearch.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 16)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "ประเภทสมาชิก"
        '
        'cbopttype
        '
        Me.cbopttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbopttype.FormattingEnabled = True
        Me.cbopttype.Location = New System.Drawing.Point(124, 37)
        Me.cbopttype.Name = "cbopttype"
        Me.cbopttype.Size = New System.Drawing.Size(174, 24)
        Me.cbopttype.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 16)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "สาขา"
        '
        'cboLocation
        '
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Location = New System.Drawing.Point(124, 7)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(174, 24)
        Me.cboLocation.TabIndex = 32
        '
        'lbleinsure
        '
        Me.lbleinsure.AutoSize = True
        Me.lbleinsure.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbleinsure.Location = New System.Drawing.Point(14, 8)
        Me.lbleinsure.Name = "lbleinsure"
        Me.lbleinsure.Size = New System.Drawing.Size(0, 16)
        Me.lbleinsure.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbsearch, Me.cboStatus, Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.tsbExceptInsure})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(698, 31)
        Me.ToolStrip2.TabIndex = 30
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbsearch
        '
        Me.tsbsearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbsearch.Image = My.Resources.Resources.Search24x24
        Me.tsbsearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbsearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbsearch.Name = "tsbsearch"
        Me.tsbsearch.Size = New System.Drawing.Size(28, 28)
        '
        'cboStatus
        '
        Me.cboStatus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.DropDownWidth = 80
        Me.cboStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(80, 31)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(44, 28)
        Me.ToolStripLabel1.Text = "สถานะ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbExceptInsure
        '
        Me.tsbExceptInsure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExceptInsure.Image = My.Resources.Resources.Edit24x24
        Me.tsbExceptInsure.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbExceptInsure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExceptInsure.Name = "tsbExceptInsure"
        Me.tsbExceptInsure.Size = New System.Drawing.Size(28, 28)
        Me.tsbExceptInsure.Text = "New"
        '
        'ImgArrow
        '
        Me.ImgArrow.ImageStream = CType(resources.GetObject("ImgArrow.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgArrow.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgArrow.Images.SetKeyName(0, "rightarrow1.png")
        Me.ImgArrow.Images.SetKeyName(1, "rightarrow2.png")
        Me.ImgArrow.Images.SetKeyName(2, "leftarrow1.png")
        Me.ImgArrow.Images.SetKeyName(3, "leftarrow2.png")
        '
        'FrmPOCirDeposit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmPOCirDeposit"
        Me.Text = "นโยบายเงินประกันและค่ามัดจำ"
        Me.pnlBackground.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpdeposit.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tpInsure.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tpSetInsurerate.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvInsure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.pnltype0.ResumeLayout(False)
        Me.pnltype0.PerformLayout()
        Me.pnlType1.ResumeLayout(False)
        Me.pnlType1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tpExceptInsure.ResumeLayout(False)
        Me.tpExceptInsure.PerformLayout()
        CType(Me.dgvEInsure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pblSearch.ResumeLayout(False)
        Me.pblSearch.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpdeposit As System.Windows.Forms.TabPage
    Friend WithEvents tpInsure As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbtType1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtType0 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tpSetInsurerate As System.Windows.Forms.TabPage
    Friend WithEvents tpExceptInsure As System.Windows.Forms.TabPage
    Friend WithEvents ImgArrow As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtCash As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDeposit As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents dgvInsure As System.Windows.Forms.DataGridView
    Friend WithEvents txtrate As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents pnltype0 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtInsureallItemclass As System.Windows.Forms.TextBox
    Friend WithEvents pnlType1 As System.Windows.Forms.Panel
    Friend WithEvents colitemclassname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colinsureRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemclassid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEInsure As System.Windows.Forms.DataGridView
    Friend WithEvents coleepttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExceptInsure As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbsearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pblSearch As System.Windows.Forms.Panel
    Friend WithEvents lbleinsure As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbopttype As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents coleLocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colepttypename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colestatusname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colelocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colepttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleinsurestatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleedit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
