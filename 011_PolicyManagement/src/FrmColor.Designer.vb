<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmColor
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmColor))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grbSection = New System.Windows.Forms.GroupBox()
        Me.dgvSection = New System.Windows.Forms.DataGridView()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbSIns = New System.Windows.Forms.ToolStripButton()
        Me.tsbSColor = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSGroup1 = New System.Windows.Forms.Label()
        Me.lblSColor1 = New System.Windows.Forms.Label()
        Me.lblSColor2 = New System.Windows.Forms.Label()
        Me.lblSGroup2 = New System.Windows.Forms.Label()
        Me.grbDivision = New System.Windows.Forms.GroupBox()
        Me.dgvDivision = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbDIns = New System.Windows.Forms.ToolStripButton()
        Me.tsbDColor = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDColor = New System.Windows.Forms.Label()
        Me.lblDGroup = New System.Windows.Forms.Label()
        Me.grbClasses = New System.Windows.Forms.GroupBox()
        Me.dgvClasses = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbCIns = New System.Windows.Forms.ToolStripButton()
        Me.tsbCColor = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbCNType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCallno = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rdbTab1 = New System.Windows.Forms.RadioButton()
        Me.rdbTab2 = New System.Windows.Forms.RadioButton()
        Me.rdbTab3 = New System.Windows.Forms.RadioButton()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtCnFormat = New System.Windows.Forms.TextBox()
        Me.lblColor3 = New System.Windows.Forms.Label()
        Me.lblColor2 = New System.Windows.Forms.Label()
        Me.lblColor1 = New System.Windows.Forms.Label()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.ColCCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbSection.SuspendLayout()
        CType(Me.dgvSection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.grbDivision.SuspendLayout()
        CType(Me.dgvDivision, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.grbClasses.SuspendLayout()
        CType(Me.dgvClasses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(863, 497)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(622, 20)
        Me.lblTitle.Text = "แถบสีสันหนังสือ"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TableLayoutPanel1.Controls.Add(Me.grbSection, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grbDivision, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grbClasses, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(859, 493)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'grbSection
        '
        Me.grbSection.Controls.Add(Me.dgvSection)
        Me.grbSection.Controls.Add(Me.ToolStrip3)
        Me.grbSection.Controls.Add(Me.TableLayoutPanel4)
        Me.grbSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbSection.Location = New System.Drawing.Point(575, 3)
        Me.grbSection.Name = "grbSection"
        Me.TableLayoutPanel1.SetRowSpan(Me.grbSection, 2)
        Me.grbSection.Size = New System.Drawing.Size(281, 487)
        Me.grbSection.TabIndex = 6
        Me.grbSection.TabStop = False
        Me.grbSection.Text = "หมู่ย่อย"
        '
        'dgvSection
        '
        Me.dgvSection.AllowUserToAddRows = False
        Me.dgvSection.AllowUserToDeleteRows = False
        Me.dgvSection.AllowUserToResizeColumns = False
        Me.dgvSection.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSection.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSection.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvSection.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvSection.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSection.ColumnHeadersVisible = False
        Me.dgvSection.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSCode, Me.ColSName, Me.ColSColor, Me.ColSEdit, Me.ColSDel, Me.ColSID})
        Me.dgvSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSection.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSection.Location = New System.Drawing.Point(3, 94)
        Me.dgvSection.Name = "dgvSection"
        Me.dgvSection.RowHeadersVisible = False
        Me.dgvSection.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSection.Size = New System.Drawing.Size(275, 390)
        Me.dgvSection.TabIndex = 9
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSIns, Me.tsbSColor})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 67)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(275, 27)
        Me.ToolStrip3.TabIndex = 8
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tsbSIns
        '
        Me.tsbSIns.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSIns.Image = CType(resources.GetObject("tsbSIns.Image"), System.Drawing.Image)
        Me.tsbSIns.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSIns.Name = "tsbSIns"
        Me.tsbSIns.Size = New System.Drawing.Size(93, 24)
        Me.tsbSIns.Text = "เพิ่มหมู่ย่อย"
        '
        'tsbSColor
        '
        Me.tsbSColor.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSColor.Image = CType(resources.GetObject("tsbSColor.Image"), System.Drawing.Image)
        Me.tsbSColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSColor.Name = "tsbSColor"
        Me.tsbSColor.Size = New System.Drawing.Size(121, 24)
        Me.tsbSColor.Text = "แถบสีทุกหมู่ย่อย"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.lblSGroup1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblSColor1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblSColor2, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblSGroup2, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(275, 48)
        Me.TableLayoutPanel4.TabIndex = 10
        '
        'lblSGroup1
        '
        Me.lblSGroup1.AutoSize = True
        Me.lblSGroup1.Location = New System.Drawing.Point(3, 0)
        Me.lblSGroup1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblSGroup1.Name = "lblSGroup1"
        Me.lblSGroup1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.lblSGroup1.Size = New System.Drawing.Size(63, 24)
        Me.lblSGroup1.TabIndex = 9
        Me.lblSGroup1.Text = "หมวดใหญ่"
        '
        'lblSColor1
        '
        Me.lblSColor1.BackColor = System.Drawing.Color.White
        Me.lblSColor1.Location = New System.Drawing.Point(69, 0)
        Me.lblSColor1.Name = "lblSColor1"
        Me.lblSColor1.Size = New System.Drawing.Size(56, 20)
        Me.lblSColor1.TabIndex = 10
        '
        'lblSColor2
        '
        Me.lblSColor2.BackColor = System.Drawing.Color.White
        Me.lblSColor2.Location = New System.Drawing.Point(69, 24)
        Me.lblSColor2.Name = "lblSColor2"
        Me.lblSColor2.Size = New System.Drawing.Size(56, 22)
        Me.lblSColor2.TabIndex = 11
        '
        'lblSGroup2
        '
        Me.lblSGroup2.AutoSize = True
        Me.lblSGroup2.Location = New System.Drawing.Point(3, 24)
        Me.lblSGroup2.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblSGroup2.Name = "lblSGroup2"
        Me.lblSGroup2.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.lblSGroup2.Size = New System.Drawing.Size(62, 24)
        Me.lblSGroup2.TabIndex = 12
        Me.lblSGroup2.Text = "หมวดย่อย"
        '
        'grbDivision
        '
        Me.grbDivision.Controls.Add(Me.dgvDivision)
        Me.grbDivision.Controls.Add(Me.ToolStrip2)
        Me.grbDivision.Controls.Add(Me.TableLayoutPanel3)
        Me.grbDivision.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbDivision.Location = New System.Drawing.Point(289, 3)
        Me.grbDivision.Name = "grbDivision"
        Me.grbDivision.Size = New System.Drawing.Size(280, 348)
        Me.grbDivision.TabIndex = 5
        Me.grbDivision.TabStop = False
        Me.grbDivision.Text = "หมวดย่อย"
        '
        'dgvDivision
        '
        Me.dgvDivision.AllowUserToAddRows = False
        Me.dgvDivision.AllowUserToDeleteRows = False
        Me.dgvDivision.AllowUserToResizeColumns = False
        Me.dgvDivision.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDivision.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDivision.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvDivision.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvDivision.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDivision.ColumnHeadersVisible = False
        Me.dgvDivision.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDCode, Me.ColDName, Me.ColDColor, Me.ColDEdit, Me.ColDDel, Me.ColDID})
        Me.dgvDivision.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDivision.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDivision.Location = New System.Drawing.Point(3, 72)
        Me.dgvDivision.Name = "dgvDivision"
        Me.dgvDivision.RowHeadersVisible = False
        Me.dgvDivision.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDivision.Size = New System.Drawing.Size(274, 273)
        Me.dgvDivision.TabIndex = 9
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDIns, Me.tsbDColor})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 45)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(274, 27)
        Me.ToolStrip2.TabIndex = 7
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbDIns
        '
        Me.tsbDIns.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDIns.Image = CType(resources.GetObject("tsbDIns.Image"), System.Drawing.Image)
        Me.tsbDIns.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDIns.Name = "tsbDIns"
        Me.tsbDIns.Size = New System.Drawing.Size(107, 24)
        Me.tsbDIns.Text = "เพิ่มหมวดย่อย"
        '
        'tsbDColor
        '
        Me.tsbDColor.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDColor.Image = CType(resources.GetObject("tsbDColor.Image"), System.Drawing.Image)
        Me.tsbDColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDColor.Name = "tsbDColor"
        Me.tsbDColor.Size = New System.Drawing.Size(135, 24)
        Me.tsbDColor.Text = "แถบสีทุกหมวดย่อย"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.lblDColor, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDGroup, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(274, 26)
        Me.TableLayoutPanel3.TabIndex = 10
        '
        'lblDColor
        '
        Me.lblDColor.BackColor = System.Drawing.Color.White
        Me.lblDColor.Location = New System.Drawing.Point(69, 0)
        Me.lblDColor.Name = "lblDColor"
        Me.lblDColor.Size = New System.Drawing.Size(56, 20)
        Me.lblDColor.TabIndex = 8
        '
        'lblDGroup
        '
        Me.lblDGroup.AutoSize = True
        Me.lblDGroup.Location = New System.Drawing.Point(3, 0)
        Me.lblDGroup.Margin = New System.Windows.Forms.Padding(3, 0, 0, 2)
        Me.lblDGroup.Name = "lblDGroup"
        Me.lblDGroup.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.lblDGroup.Size = New System.Drawing.Size(63, 24)
        Me.lblDGroup.TabIndex = 7
        Me.lblDGroup.Text = "หมวดใหญ่"
        '
        'grbClasses
        '
        Me.grbClasses.Controls.Add(Me.dgvClasses)
        Me.grbClasses.Controls.Add(Me.ToolStrip1)
        Me.grbClasses.Controls.Add(Me.TableLayoutPanel2)
        Me.grbClasses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbClasses.Location = New System.Drawing.Point(3, 3)
        Me.grbClasses.Name = "grbClasses"
        Me.grbClasses.Size = New System.Drawing.Size(280, 348)
        Me.grbClasses.TabIndex = 4
        Me.grbClasses.TabStop = False
        Me.grbClasses.Text = "หมวดใหญ่"
        '
        'dgvClasses
        '
        Me.dgvClasses.AllowUserToAddRows = False
        Me.dgvClasses.AllowUserToDeleteRows = False
        Me.dgvClasses.AllowUserToResizeColumns = False
        Me.dgvClasses.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvClasses.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvClasses.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvClasses.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvClasses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvClasses.ColumnHeadersVisible = False
        Me.dgvClasses.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCCode, Me.ColCName, Me.ColCColor, Me.ColCEdit, Me.ColCDel, Me.ColCID})
        Me.dgvClasses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvClasses.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvClasses.Location = New System.Drawing.Point(3, 76)
        Me.dgvClasses.Name = "dgvClasses"
        Me.dgvClasses.RowHeadersVisible = False
        Me.dgvClasses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvClasses.Size = New System.Drawing.Size(274, 269)
        Me.dgvClasses.TabIndex = 8
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCIns, Me.tsbCColor})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 49)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(274, 27)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbCIns
        '
        Me.tsbCIns.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbCIns.Image = CType(resources.GetObject("tsbCIns.Image"), System.Drawing.Image)
        Me.tsbCIns.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCIns.Name = "tsbCIns"
        Me.tsbCIns.Size = New System.Drawing.Size(108, 24)
        Me.tsbCIns.Text = "เพิ่มหมวดใหญ่"
        '
        'tsbCColor
        '
        Me.tsbCColor.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbCColor.Image = CType(resources.GetObject("tsbCColor.Image"), System.Drawing.Image)
        Me.tsbCColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCColor.Name = "tsbCColor"
        Me.tsbCColor.Size = New System.Drawing.Size(136, 24)
        Me.tsbCColor.Text = "แถบสีทุกหมวดใหญ่"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.cmbCNType, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(274, 30)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'cmbCNType
        '
        Me.cmbCNType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCNType.FormattingEnabled = True
        Me.cmbCNType.Location = New System.Drawing.Point(58, 3)
        Me.cmbCNType.Name = "cmbCNType"
        Me.cmbCNType.Size = New System.Drawing.Size(210, 24)
        Me.cmbCNType.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 6, 0, 4)
        Me.Label1.Size = New System.Drawing.Size(49, 26)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "ประเภท"
        '
        'GroupBox1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.GroupBox1, 2)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 354)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(566, 136)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ตัวอย่าง"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 5
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtCallno, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.rdbTab1, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.rdbTab2, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.rdbTab3, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnPreview, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel1, 4, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(560, 114)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(54, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "เลขเรียก"
        '
        'txtCallno
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtCallno, 3)
        Me.txtCallno.Location = New System.Drawing.Point(63, 3)
        Me.txtCallno.Name = "txtCallno"
        Me.txtCallno.Size = New System.Drawing.Size(197, 23)
        Me.txtCallno.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 4, 0, 12)
        Me.Label3.Size = New System.Drawing.Size(49, 32)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "#แถบสี"
        '
        'rdbTab1
        '
        Me.rdbTab1.AutoSize = True
        Me.rdbTab1.Location = New System.Drawing.Point(63, 32)
        Me.rdbTab1.Name = "rdbTab1"
        Me.rdbTab1.Size = New System.Drawing.Size(33, 20)
        Me.rdbTab1.TabIndex = 4
        Me.rdbTab1.Text = "1"
        Me.rdbTab1.UseVisualStyleBackColor = True
        '
        'rdbTab2
        '
        Me.rdbTab2.AutoSize = True
        Me.rdbTab2.Location = New System.Drawing.Point(102, 32)
        Me.rdbTab2.Name = "rdbTab2"
        Me.rdbTab2.Size = New System.Drawing.Size(33, 20)
        Me.rdbTab2.TabIndex = 5
        Me.rdbTab2.Text = "2"
        Me.rdbTab2.UseVisualStyleBackColor = True
        '
        'rdbTab3
        '
        Me.rdbTab3.AutoSize = True
        Me.rdbTab3.Checked = True
        Me.rdbTab3.Location = New System.Drawing.Point(141, 32)
        Me.rdbTab3.Name = "rdbTab3"
        Me.rdbTab3.Size = New System.Drawing.Size(33, 20)
        Me.rdbTab3.TabIndex = 6
        Me.rdbTab3.TabStop = True
        Me.rdbTab3.Text = "3"
        Me.rdbTab3.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.AutoSize = True
        Me.btnPreview.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.SetColumnSpan(Me.btnPreview, 3)
        Me.btnPreview.Location = New System.Drawing.Point(63, 64)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnPreview.Size = New System.Drawing.Size(90, 28)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "แสดงตัวอย่าง"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtCnFormat)
        Me.Panel1.Controls.Add(Me.lblColor3)
        Me.Panel1.Controls.Add(Me.lblColor2)
        Me.Panel1.Controls.Add(Me.lblColor1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(266, 3)
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel5.SetRowSpan(Me.Panel1, 3)
        Me.Panel1.Size = New System.Drawing.Size(154, 109)
        Me.Panel1.TabIndex = 7
        '
        'txtCnFormat
        '
        Me.txtCnFormat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCnFormat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCnFormat.Location = New System.Drawing.Point(0, 36)
        Me.txtCnFormat.Multiline = True
        Me.txtCnFormat.Name = "txtCnFormat"
        Me.txtCnFormat.Size = New System.Drawing.Size(152, 71)
        Me.txtCnFormat.TabIndex = 3
        Me.txtCnFormat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCnFormat.WordWrap = False
        '
        'lblColor3
        '
        Me.lblColor3.BackColor = System.Drawing.Color.White
        Me.lblColor3.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblColor3.Location = New System.Drawing.Point(0, 24)
        Me.lblColor3.Name = "lblColor3"
        Me.lblColor3.Size = New System.Drawing.Size(152, 12)
        Me.lblColor3.TabIndex = 2
        '
        'lblColor2
        '
        Me.lblColor2.BackColor = System.Drawing.Color.White
        Me.lblColor2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblColor2.Location = New System.Drawing.Point(0, 12)
        Me.lblColor2.Name = "lblColor2"
        Me.lblColor2.Size = New System.Drawing.Size(152, 12)
        Me.lblColor2.TabIndex = 1
        '
        'lblColor1
        '
        Me.lblColor1.BackColor = System.Drawing.Color.White
        Me.lblColor1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblColor1.Location = New System.Drawing.Point(0, 0)
        Me.lblColor1.Name = "lblColor1"
        Me.lblColor1.Size = New System.Drawing.Size(152, 12)
        Me.lblColor1.TabIndex = 0
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.NullValue = CType(resources.GetObject("DataGridViewCellStyle16.NullValue"), Object)
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewImageColumn1.HeaderText = "Edit"
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.document_edit
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 30
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.NullValue = CType(resources.GetObject("DataGridViewCellStyle17.NullValue"), Object)
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewImageColumn2.HeaderText = "Del"
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.edit_delete
        Me.DataGridViewImageColumn2.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Width = 30
        '
        'dlgColor
        '
        Me.dlgColor.AnyColor = True
        '
        'ColCCode
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCCode.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColCCode.HeaderText = "Code"
        Me.ColCCode.Name = "ColCCode"
        Me.ColCCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCCode.Width = 40
        '
        'ColCName
        '
        Me.ColCName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCName.DefaultCellStyle = DataGridViewCellStyle13
        Me.ColCName.HeaderText = "Name"
        Me.ColCName.Name = "ColCName"
        Me.ColCName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCColor
        '
        Me.ColCColor.HeaderText = "Color"
        Me.ColCColor.Name = "ColCColor"
        Me.ColCColor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCColor.Width = 40
        '
        'ColCEdit
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.NullValue = CType(resources.GetObject("DataGridViewCellStyle14.NullValue"), Object)
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(2)
        Me.ColCEdit.DefaultCellStyle = DataGridViewCellStyle14
        Me.ColCEdit.HeaderText = "Edit"
        Me.ColCEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColCEdit.Name = "ColCEdit"
        Me.ColCEdit.Width = 30
        '
        'ColCDel
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = CType(resources.GetObject("DataGridViewCellStyle15.NullValue"), Object)
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(2)
        Me.ColCDel.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColCDel.HeaderText = "Del"
        Me.ColCDel.Image = My.Resources.Resources.GridDelete16
        Me.ColCDel.Name = "ColCDel"
        Me.ColCDel.Width = 30
        '
        'ColCID
        '
        Me.ColCID.HeaderText = "ID"
        Me.ColCID.Name = "ColCID"
        Me.ColCID.Visible = False
        '
        'ColDCode
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDCode.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColDCode.HeaderText = "Code"
        Me.ColDCode.Name = "ColDCode"
        Me.ColDCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColDCode.Width = 5
        '
        'ColDName
        '
        Me.ColDName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDName.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColDName.HeaderText = "Name"
        Me.ColDName.Name = "ColDName"
        Me.ColDName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColDColor
        '
        Me.ColDColor.HeaderText = "Color"
        Me.ColDColor.Name = "ColDColor"
        Me.ColDColor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColDColor.Width = 5
        '
        'ColDEdit
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = CType(resources.GetObject("DataGridViewCellStyle9.NullValue"), Object)
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(2)
        Me.ColDEdit.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColDEdit.HeaderText = "Edit"
        Me.ColDEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColDEdit.Name = "ColDEdit"
        Me.ColDEdit.Width = 5
        '
        'ColDDel
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = CType(resources.GetObject("DataGridViewCellStyle10.NullValue"), Object)
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(2)
        Me.ColDDel.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColDDel.HeaderText = "Del"
        Me.ColDDel.Image = My.Resources.Resources.GridDelete16
        Me.ColDDel.Name = "ColDDel"
        Me.ColDDel.Width = 5
        '
        'ColDID
        '
        Me.ColDID.HeaderText = "ID"
        Me.ColDID.Name = "ColDID"
        Me.ColDID.Visible = False
        Me.ColDID.Width = 5
        '
        'ColSCode
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSCode.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColSCode.HeaderText = "Code"
        Me.ColSCode.Name = "ColSCode"
        Me.ColSCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColSCode.Width = 40
        '
        'ColSName
        '
        Me.ColSName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSName.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColSName.HeaderText = "Name"
        Me.ColSName.Name = "ColSName"
        Me.ColSName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSColor
        '
        Me.ColSColor.HeaderText = "Color"
        Me.ColSColor.Name = "ColSColor"
        Me.ColSColor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColSColor.Width = 40
        '
        'ColSEdit
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = CType(resources.GetObject("DataGridViewCellStyle4.NullValue"), Object)
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSEdit.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColSEdit.HeaderText = "Edit"
        Me.ColSEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColSEdit.Name = "ColSEdit"
        Me.ColSEdit.Width = 30
        '
        'ColSDel
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = CType(resources.GetObject("DataGridViewCellStyle5.NullValue"), Object)
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSDel.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColSDel.HeaderText = "Del"
        Me.ColSDel.Image = My.Resources.Resources.GridDelete16
        Me.ColSDel.Name = "ColSDel"
        Me.ColSDel.Width = 30
        '
        'ColSID
        '
        Me.ColSID.HeaderText = "ID"
        Me.ColSID.Name = "ColSID"
        Me.ColSID.Visible = False
        '
        'FrmColor
        '
        Me.ClientSize = New System.Drawing.Size(867, 521)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmColor"
        Me.Text = "แถบสีสันหนังสือ"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grbSection.ResumeLayout(False)
        Me.grbSection.PerformLayout()
        CType(Me.dgvSection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.grbDivision.ResumeLayout(False)
        Me.grbDivision.PerformLayout()
        CType(Me.dgvDivision, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.grbClasses.ResumeLayout(False)
        Me.grbClasses.PerformLayout()
        CType(Me.dgvClasses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grbSection As System.Windows.Forms.GroupBox
    Friend WithEvents grbDivision As System.Windows.Forms.GroupBox
    Friend WithEvents grbClasses As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbCNType As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblDGroup As System.Windows.Forms.Label
    Friend WithEvents lblSColor2 As System.Windows.Forms.Label
    Friend WithEvents lblSColor1 As System.Windows.Forms.Label
    Friend WithEvents lblSGroup1 As System.Windows.Forms.Label
    Friend WithEvents lblDColor As System.Windows.Forms.Label
    Friend WithEvents tsbCIns As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDIns As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSIns As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvClasses As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dgvSection As System.Windows.Forms.DataGridView
    Friend WithEvents dgvDivision As System.Windows.Forms.DataGridView
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents tsbCColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSGroup2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCallno As System.Windows.Forms.TextBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdbTab1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTab2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTab3 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtCnFormat As System.Windows.Forms.TextBox
    Friend WithEvents lblColor3 As System.Windows.Forms.Label
    Friend WithEvents lblColor2 As System.Windows.Forms.Label
    Friend WithEvents lblColor1 As System.Windows.Forms.Label
    Friend WithEvents ColSCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
