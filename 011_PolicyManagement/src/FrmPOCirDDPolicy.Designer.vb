<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirDDPolicy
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOCirDDPolicy))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpDDLocation = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dgvDDLocation = New System.Windows.Forms.DataGridView
        Me.colCheckloc = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDDLocationName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDDLocationID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDDEdit = New System.Windows.Forms.DataGridViewImageColumn
        Me.colDDDelete = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tsbAddDDLocation = New System.Windows.Forms.ToolStripButton
        Me.tsbDelDDloc = New System.Windows.Forms.ToolStripButton
        Me.cboStatus = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblDDLoc = New System.Windows.Forms.Label
        Me.TpTimes = New System.Windows.Forms.TabPage
        Me.dgvDstimes = New System.Windows.Forms.DataGridView
        Me.coldsCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.coldslocationname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.coldsday = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.coldstimes = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.coldsdayofweek = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.coledittime = New System.Windows.Forms.DataGridViewImageColumn
        Me.colDeltime = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.coldsddlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbAddDsRule = New System.Windows.Forms.ToolStripButton
        Me.cbodayofweek = New System.Windows.Forms.ToolStripComboBox
        Me.lbldayofweek = New System.Windows.Forms.ToolStripLabel
        Me.cbolocation = New System.Windows.Forms.ToolStripComboBox
        Me.lblddlocationname = New System.Windows.Forms.ToolStripLabel
        Me.tsbDelDDTimes = New System.Windows.Forms.ToolStripButton
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lblresult = New System.Windows.Forms.Label
        Me.tpDDPolicy = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TpPTtype = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnSetPriority = New System.Windows.Forms.Button
        Me.dgvSelectedPttype = New System.Windows.Forms.DataGridView
        Me.colPttypename = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPttypeid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMaxItem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colpriority = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.dgvPttype = New System.Windows.Forms.DataGridView
        Me.Colallpttypename = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Colallpttypeid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnOutAll = New System.Windows.Forms.Button
        Me.btnOut = New System.Windows.Forms.Button
        Me.btnInAll = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnIn = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblpttype = New System.Windows.Forms.Label
        Me.tpItemClass = New System.Windows.Forms.TabPage
        Me.btnlIn = New System.Windows.Forms.Button
        Me.dgvSelectedItemclass = New System.Windows.Forms.DataGridView
        Me.colitemclassname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colitemclassid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvItemclass = New System.Windows.Forms.DataGridView
        Me.colallitemclassname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colallitemclassid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblItemclass = New System.Windows.Forms.Label
        Me.btnIOutAll = New System.Windows.Forms.Button
        Me.btnIOut = New System.Windows.Forms.Button
        Me.btnIInAll = New System.Windows.Forms.Button
        Me.tpFee = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSaveDDFee = New System.Windows.Forms.Button
        Me.rbtFeeNone = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBPerItem = New System.Windows.Forms.TextBox
        Me.txtBPertime = New System.Windows.Forms.TextBox
        Me.rbtPerItem = New System.Windows.Forms.RadioButton
        Me.rbtPerTime = New System.Windows.Forms.RadioButton
        Me.ImgArrow = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpDDLocation.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvDDLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TpTimes.SuspendLayout()
        CType(Me.dgvDstimes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.tpDDPolicy.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TpPTtype.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvSelectedPttype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPttype, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tpItemClass.SuspendLayout()
        CType(Me.dgvSelectedItemclass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemclass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.tpFee.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Size = New System.Drawing.Size(679, 410)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(422, 20)
        Me.lblTitle.Text = "นโยบายการขอยืม Document Delivery"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpDDLocation)
        Me.TabControl1.Controls.Add(Me.TpTimes)
        Me.TabControl1.Controls.Add(Me.tpDDPolicy)
        Me.TabControl1.Controls.Add(Me.tpFee)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(675, 406)
        Me.TabControl1.TabIndex = 0
        '
        'tpDDLocation
        '
        Me.tpDDLocation.Controls.Add(Me.Panel2)
        Me.tpDDLocation.Controls.Add(Me.ToolStrip2)
        Me.tpDDLocation.Controls.Add(Me.Panel3)
        Me.tpDDLocation.Location = New System.Drawing.Point(4, 25)
        Me.tpDDLocation.Name = "tpDDLocation"
        Me.tpDDLocation.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDDLocation.Size = New System.Drawing.Size(667, 377)
        Me.tpDDLocation.TabIndex = 0
        Me.tpDDLocation.Text = "จุดให้บริการ"
        Me.tpDDLocation.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvDDLocation)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 78)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(661, 296)
        Me.Panel2.TabIndex = 11
        '
        'dgvDDLocation
        '
        Me.dgvDDLocation.AllowUserToAddRows = False
        Me.dgvDDLocation.AllowUserToDeleteRows = False
        Me.dgvDDLocation.AllowUserToResizeColumns = False
        Me.dgvDDLocation.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDDLocation.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDDLocation.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDDLocation.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDDLocation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDDLocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheckloc, Me.DataGridViewTextBoxColumn1, Me.colDDLocationName, Me.colDDLocationID, Me.colDDEdit, Me.colDDDelete, Me.DataGridViewTextBoxColumn7})
        Me.dgvDDLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDDLocation.Location = New System.Drawing.Point(0, 0)
        Me.dgvDDLocation.MultiSelect = False
        Me.dgvDDLocation.Name = "dgvDDLocation"
        Me.dgvDDLocation.ReadOnly = True
        Me.dgvDDLocation.RowHeadersVisible = False
        Me.dgvDDLocation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDDLocation.Size = New System.Drawing.Size(661, 296)
        Me.dgvDDLocation.TabIndex = 4
        '
        'colCheckloc
        '
        Me.colCheckloc.Frozen = True
        Me.colCheckloc.HeaderText = ""
        Me.colCheckloc.MinimumWidth = 30
        Me.colCheckloc.Name = "colCheckloc"
        Me.colCheckloc.ReadOnly = True
        Me.colCheckloc.Width = 30
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn1.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 30
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 63
        '
        'colDDLocationName
        '
        Me.colDDLocationName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDDLocationName.HeaderText = "จุดให้บริการ"
        Me.colDDLocationName.Name = "colDDLocationName"
        Me.colDDLocationName.ReadOnly = True
        '
        'colDDLocationID
        '
        Me.colDDLocationID.HeaderText = "DDLocationID"
        Me.colDDLocationID.Name = "colDDLocationID"
        Me.colDDLocationID.ReadOnly = True
        Me.colDDLocationID.Visible = False
        '
        'colDDEdit
        '
        Me.colDDEdit.HeaderText = ""
        Me.colDDEdit.Image = My.Resources.Resources.GridEdit
        Me.colDDEdit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.colDDEdit.Name = "colDDEdit"
        Me.colDDEdit.ReadOnly = True
        Me.colDDEdit.Width = 20
        '
        'colDDDelete
        '
        Me.colDDDelete.HeaderText = ""
        Me.colDDDelete.Image = My.Resources.Resources.GridDelete
        Me.colDDDelete.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.colDDDelete.Name = "colDDDelete"
        Me.colDDDelete.ReadOnly = True
        Me.colDDDelete.Width = 20
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = ""
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 30
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddDDLocation, Me.tsbDelDDloc, Me.cboStatus, Me.ToolStripLabel1})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 34)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(661, 44)
        Me.ToolStrip2.TabIndex = 12
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbAddDDLocation
        '
        Me.tsbAddDDLocation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbAddDDLocation.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddDDLocation.Image = My.Resources.Resources.Add32
        Me.tsbAddDDLocation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddDDLocation.Name = "tsbAddDDLocation"
        Me.tsbAddDDLocation.Size = New System.Drawing.Size(29, 41)
        Me.tsbAddDDLocation.Text = "เพิ่ม"
        Me.tsbAddDDLocation.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbDelDDloc
        '
        Me.tsbDelDDloc.Enabled = False
        Me.tsbDelDDloc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbDelDDloc.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDelDDloc.Image = My.Resources.Resources.Delete32
        Me.tsbDelDDloc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelDDloc.Name = "tsbDelDDloc"
        Me.tsbDelDDloc.Size = New System.Drawing.Size(28, 41)
        Me.tsbDelDDloc.Text = "ลบ"
        Me.tsbDelDDloc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cboStatus
        '
        Me.cboStatus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.DropDownWidth = 80
        Me.cboStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(80, 44)
        Me.cboStatus.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(44, 41)
        Me.ToolStripLabel1.Text = "สถานะ"
        Me.ToolStripLabel1.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblDDLoc)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(661, 31)
        Me.Panel3.TabIndex = 10
        '
        'lblDDLoc
        '
        Me.lblDDLoc.AutoSize = True
        Me.lblDDLoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDDLoc.Location = New System.Drawing.Point(14, 8)
        Me.lblDDLoc.Name = "lblDDLoc"
        Me.lblDDLoc.Size = New System.Drawing.Size(165, 16)
        Me.lblDDLoc.TabIndex = 1
        Me.lblDDLoc.Text = "จุดให้บริการทั้งหมด 0 รายการ"
        '
        'TpTimes
        '
        Me.TpTimes.Controls.Add(Me.dgvDstimes)
        Me.TpTimes.Controls.Add(Me.ToolStrip1)
        Me.TpTimes.Controls.Add(Me.Panel6)
        Me.TpTimes.Location = New System.Drawing.Point(4, 25)
        Me.TpTimes.Name = "TpTimes"
        Me.TpTimes.Padding = New System.Windows.Forms.Padding(3)
        Me.TpTimes.Size = New System.Drawing.Size(667, 377)
        Me.TpTimes.TabIndex = 3
        Me.TpTimes.Text = "วัน-เวลาจัดส่ง"
        Me.TpTimes.UseVisualStyleBackColor = True
        '
        'dgvDstimes
        '
        Me.dgvDstimes.AllowUserToAddRows = False
        Me.dgvDstimes.AllowUserToDeleteRows = False
        Me.dgvDstimes.AllowUserToResizeColumns = False
        Me.dgvDstimes.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDstimes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDstimes.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDstimes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDstimes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDstimes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coldsCheck, Me.coldslocationname, Me.coldsday, Me.coldstimes, Me.coldsdayofweek, Me.coledittime, Me.colDeltime, Me.DataGridViewTextBoxColumn2, Me.coldsddlocationid})
        Me.dgvDstimes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDstimes.Location = New System.Drawing.Point(3, 78)
        Me.dgvDstimes.MultiSelect = False
        Me.dgvDstimes.Name = "dgvDstimes"
        Me.dgvDstimes.RowHeadersVisible = False
        Me.dgvDstimes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDstimes.Size = New System.Drawing.Size(661, 296)
        Me.dgvDstimes.TabIndex = 6
        '
        'coldsCheck
        '
        Me.coldsCheck.HeaderText = ""
        Me.coldsCheck.MinimumWidth = 30
        Me.coldsCheck.Name = "coldsCheck"
        Me.coldsCheck.Width = 30
        '
        'coldslocationname
        '
        Me.coldslocationname.HeaderText = "จุดบริการ"
        Me.coldslocationname.Name = "coldslocationname"
        Me.coldslocationname.ReadOnly = True
        '
        'coldsday
        '
        Me.coldsday.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.coldsday.DefaultCellStyle = DataGridViewCellStyle6
        Me.coldsday.HeaderText = "วัน"
        Me.coldsday.MinimumWidth = 30
        Me.coldsday.Name = "coldsday"
        Me.coldsday.ReadOnly = True
        Me.coldsday.Width = 120
        '
        'coldstimes
        '
        Me.coldstimes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.coldstimes.HeaderText = "เวลา"
        Me.coldstimes.Name = "coldstimes"
        Me.coldstimes.ReadOnly = True
        '
        'coldsdayofweek
        '
        Me.coldsdayofweek.HeaderText = "dayofweek"
        Me.coldsdayofweek.Name = "coldsdayofweek"
        Me.coldsdayofweek.Visible = False
        '
        'coledittime
        '
        Me.coledittime.HeaderText = ""
        Me.coledittime.Image = My.Resources.Resources.GridEdit
        Me.coledittime.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.coledittime.Name = "coledittime"
        Me.coledittime.Width = 20
        '
        'colDeltime
        '
        Me.colDeltime.HeaderText = ""
        Me.colDeltime.Image = My.Resources.Resources.GridDelete
        Me.colDeltime.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.colDeltime.Name = "colDeltime"
        Me.colDeltime.Width = 20
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 30
        '
        'coldsddlocationid
        '
        Me.coldsddlocationid.HeaderText = "Column1"
        Me.coldsddlocationid.Name = "coldsddlocationid"
        Me.coldsddlocationid.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddDsRule, Me.cbodayofweek, Me.lbldayofweek, Me.cbolocation, Me.lblddlocationname, Me.tsbDelDDTimes})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 34)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(661, 44)
        Me.ToolStrip1.TabIndex = 7
        '
        'tsbAddDsRule
        '
        Me.tsbAddDsRule.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbAddDsRule.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddDsRule.Image = My.Resources.Resources.Add32
        Me.tsbAddDsRule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddDsRule.Name = "tsbAddDsRule"
        Me.tsbAddDsRule.Size = New System.Drawing.Size(29, 41)
        Me.tsbAddDsRule.Text = "เพิ่ม"
        Me.tsbAddDsRule.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cbodayofweek
        '
        Me.cbodayofweek.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cbodayofweek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbodayofweek.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbodayofweek.Name = "cbodayofweek"
        Me.cbodayofweek.Size = New System.Drawing.Size(121, 44)
        '
        'lbldayofweek
        '
        Me.lbldayofweek.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lbldayofweek.Name = "lbldayofweek"
        Me.lbldayofweek.Size = New System.Drawing.Size(22, 41)
        Me.lbldayofweek.Text = "วัน"
        '
        'cbolocation
        '
        Me.cbolocation.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cbolocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbolocation.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbolocation.Name = "cbolocation"
        Me.cbolocation.Size = New System.Drawing.Size(121, 44)
        '
        'lblddlocationname
        '
        Me.lblddlocationname.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblddlocationname.Name = "lblddlocationname"
        Me.lblddlocationname.Size = New System.Drawing.Size(57, 41)
        Me.lblddlocationname.Text = "จุดบริการ"
        '
        'tsbDelDDTimes
        '
        Me.tsbDelDDTimes.Enabled = False
        Me.tsbDelDDTimes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbDelDDTimes.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDelDDTimes.Image = My.Resources.Resources.Delete32
        Me.tsbDelDDTimes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelDDTimes.Name = "tsbDelDDTimes"
        Me.tsbDelDDTimes.Size = New System.Drawing.Size(28, 41)
        Me.tsbDelDDTimes.Text = "ลบ"
        Me.tsbDelDDTimes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblresult)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(661, 31)
        Me.Panel6.TabIndex = 0
        '
        'lblresult
        '
        Me.lblresult.AutoSize = True
        Me.lblresult.Location = New System.Drawing.Point(7, 8)
        Me.lblresult.Name = "lblresult"
        Me.lblresult.Size = New System.Drawing.Size(0, 16)
        Me.lblresult.TabIndex = 0
        '
        'tpDDPolicy
        '
        Me.tpDDPolicy.Controls.Add(Me.TabControl2)
        Me.tpDDPolicy.Location = New System.Drawing.Point(4, 25)
        Me.tpDDPolicy.Name = "tpDDPolicy"
        Me.tpDDPolicy.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDDPolicy.Size = New System.Drawing.Size(667, 377)
        Me.tpDDPolicy.TabIndex = 1
        Me.tpDDPolicy.Text = "การให้บริการ"
        Me.tpDDPolicy.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TpPTtype)
        Me.TabControl2.Controls.Add(Me.tpItemClass)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(661, 371)
        Me.TabControl2.TabIndex = 0
        '
        'TpPTtype
        '
        Me.TpPTtype.Controls.Add(Me.Panel5)
        Me.TpPTtype.Controls.Add(Me.Panel1)
        Me.TpPTtype.Location = New System.Drawing.Point(4, 25)
        Me.TpPTtype.Name = "TpPTtype"
        Me.TpPTtype.Padding = New System.Windows.Forms.Padding(3)
        Me.TpPTtype.Size = New System.Drawing.Size(653, 342)
        Me.TpPTtype.TabIndex = 0
        Me.TpPTtype.Text = "ประเภทสมาชิก"
        Me.TpPTtype.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnSetPriority)
        Me.Panel5.Controls.Add(Me.dgvSelectedPttype)
        Me.Panel5.Controls.Add(Me.dgvPttype)
        Me.Panel5.Controls.Add(Me.btnOutAll)
        Me.Panel5.Controls.Add(Me.btnOut)
        Me.Panel5.Controls.Add(Me.btnInAll)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.btnIn)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 39)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(647, 300)
        Me.Panel5.TabIndex = 1
        '
        'btnSetPriority
        '
        Me.btnSetPriority.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSetPriority.Location = New System.Drawing.Point(8, 265)
        Me.btnSetPriority.Name = "btnSetPriority"
        Me.btnSetPriority.Size = New System.Drawing.Size(157, 27)
        Me.btnSetPriority.TabIndex = 27
        Me.btnSetPriority.Text = "กำหนดระดับความสำคัญ"
        Me.btnSetPriority.UseVisualStyleBackColor = True
        '
        'dgvSelectedPttype
        '
        Me.dgvSelectedPttype.AllowDrop = True
        Me.dgvSelectedPttype.AllowUserToAddRows = False
        Me.dgvSelectedPttype.AllowUserToDeleteRows = False
        Me.dgvSelectedPttype.AllowUserToOrderColumns = True
        Me.dgvSelectedPttype.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectedPttype.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvSelectedPttype.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSelectedPttype.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectedPttype.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvSelectedPttype.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelectedPttype.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPttypename, Me.colPttypeid, Me.colMaxItem, Me.colpriority})
        Me.dgvSelectedPttype.Location = New System.Drawing.Point(318, 22)
        Me.dgvSelectedPttype.MultiSelect = False
        Me.dgvSelectedPttype.Name = "dgvSelectedPttype"
        Me.dgvSelectedPttype.RowHeadersVisible = False
        Me.dgvSelectedPttype.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSelectedPttype.Size = New System.Drawing.Size(310, 237)
        Me.dgvSelectedPttype.TabIndex = 26
        '
        'colPttypename
        '
        Me.colPttypename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPttypename.DefaultCellStyle = DataGridViewCellStyle19
        Me.colPttypename.FillWeight = 50.0!
        Me.colPttypename.HeaderText = "ชื่อ"
        Me.colPttypename.Name = "colPttypename"
        Me.colPttypename.ReadOnly = True
        '
        'colPttypeid
        '
        Me.colPttypeid.HeaderText = "pttypeid"
        Me.colPttypeid.Name = "colPttypeid"
        Me.colPttypeid.Visible = False
        Me.colPttypeid.Width = 15
        '
        'colMaxItem
        '
        Me.colMaxItem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMaxItem.FillWeight = 25.0!
        Me.colMaxItem.HeaderText = "จำนวนจัดส่งสูงสุด"
        Me.colMaxItem.Name = "colMaxItem"
        '
        'colpriority
        '
        Me.colpriority.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colpriority.FillWeight = 25.0!
        Me.colpriority.HeaderText = "ระดับความสำคัญ"
        Me.colpriority.MaxDropDownItems = 10
        Me.colpriority.Name = "colpriority"
        Me.colpriority.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colpriority.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgvPttype
        '
        Me.dgvPttype.AllowDrop = True
        Me.dgvPttype.AllowUserToAddRows = False
        Me.dgvPttype.AllowUserToDeleteRows = False
        Me.dgvPttype.AllowUserToOrderColumns = True
        Me.dgvPttype.AllowUserToResizeRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPttype.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvPttype.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvPttype.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPttype.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvPttype.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPttype.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colallpttypename, Me.Colallpttypeid})
        Me.dgvPttype.Location = New System.Drawing.Point(37, 22)
        Me.dgvPttype.MultiSelect = False
        Me.dgvPttype.Name = "dgvPttype"
        Me.dgvPttype.RowHeadersVisible = False
        Me.dgvPttype.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPttype.Size = New System.Drawing.Size(233, 237)
        Me.dgvPttype.TabIndex = 25
        '
        'Colallpttypename
        '
        Me.Colallpttypename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Colallpttypename.DefaultCellStyle = DataGridViewCellStyle22
        Me.Colallpttypename.HeaderText = "ชื่อ"
        Me.Colallpttypename.Name = "Colallpttypename"
        Me.Colallpttypename.ReadOnly = True
        '
        'Colallpttypeid
        '
        Me.Colallpttypeid.HeaderText = "ID"
        Me.Colallpttypeid.Name = "Colallpttypeid"
        Me.Colallpttypeid.Visible = False
        '
        'btnOutAll
        '
        Me.btnOutAll.BackgroundImage = My.Resources.Resources.Arrow2
        Me.btnOutAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOutAll.ImageIndex = 3
        Me.btnOutAll.Location = New System.Drawing.Point(276, 157)
        Me.btnOutAll.Name = "btnOutAll"
        Me.btnOutAll.Size = New System.Drawing.Size(33, 29)
        Me.btnOutAll.TabIndex = 19
        Me.btnOutAll.UseVisualStyleBackColor = True
        '
        'btnOut
        '
        Me.btnOut.BackgroundImage = My.Resources.Resources.Arrow3
        Me.btnOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOut.ImageIndex = 2
        Me.btnOut.Location = New System.Drawing.Point(276, 127)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(33, 29)
        Me.btnOut.TabIndex = 18
        Me.btnOut.UseVisualStyleBackColor = True
        '
        'btnInAll
        '
        Me.btnInAll.BackgroundImage = My.Resources.Resources.Arrow5
        Me.btnInAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInAll.ImageIndex = 1
        Me.btnInAll.Location = New System.Drawing.Point(276, 67)
        Me.btnInAll.Name = "btnInAll"
        Me.btnInAll.Size = New System.Drawing.Size(33, 29)
        Me.btnInAll.TabIndex = 17
        Me.btnInAll.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(315, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(254, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "ประเภทสมาชิกที่ให้บริการ Document Delivery"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(34, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "ประเภทสมาชิกทั้งหมด"
        '
        'btnIn
        '
        Me.btnIn.BackgroundImage = My.Resources.Resources.Arrow4
        Me.btnIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIn.ImageIndex = 0
        Me.btnIn.Location = New System.Drawing.Point(276, 97)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(33, 29)
        Me.btnIn.TabIndex = 14
        Me.btnIn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblpttype)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(647, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblpttype
        '
        Me.lblpttype.AutoSize = True
        Me.lblpttype.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblpttype.Location = New System.Drawing.Point(23, 10)
        Me.lblpttype.Name = "lblpttype"
        Me.lblpttype.Size = New System.Drawing.Size(352, 16)
        Me.lblpttype.TabIndex = 2
        Me.lblpttype.Text = "ประเภทสมาชิกที่ให้บริการ Document Delivery ทั้งหมด 0 รายการ"
        '
        'tpItemClass
        '
        Me.tpItemClass.Controls.Add(Me.btnlIn)
        Me.tpItemClass.Controls.Add(Me.dgvSelectedItemclass)
        Me.tpItemClass.Controls.Add(Me.dgvItemclass)
        Me.tpItemClass.Controls.Add(Me.Label11)
        Me.tpItemClass.Controls.Add(Me.Label12)
        Me.tpItemClass.Controls.Add(Me.Panel4)
        Me.tpItemClass.Controls.Add(Me.btnIOutAll)
        Me.tpItemClass.Controls.Add(Me.btnIOut)
        Me.tpItemClass.Controls.Add(Me.btnIInAll)
        Me.tpItemClass.Location = New System.Drawing.Point(4, 25)
        Me.tpItemClass.Name = "tpItemClass"
        Me.tpItemClass.Padding = New System.Windows.Forms.Padding(3)
        Me.tpItemClass.Size = New System.Drawing.Size(653, 342)
        Me.tpItemClass.TabIndex = 1
        Me.tpItemClass.Text = "ประเภททรัพยากร"
        Me.tpItemClass.UseVisualStyleBackColor = True
        '
        'btnlIn
        '
        Me.btnlIn.BackgroundImage = My.Resources.Resources.Arrow4
        Me.btnlIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnlIn.ImageIndex = 1
        Me.btnlIn.Location = New System.Drawing.Point(276, 125)
        Me.btnlIn.Name = "btnlIn"
        Me.btnlIn.Size = New System.Drawing.Size(33, 29)
        Me.btnlIn.TabIndex = 35
        Me.btnlIn.UseVisualStyleBackColor = True
        '
        'dgvSelectedItemclass
        '
        Me.dgvSelectedItemclass.AllowDrop = True
        Me.dgvSelectedItemclass.AllowUserToAddRows = False
        Me.dgvSelectedItemclass.AllowUserToDeleteRows = False
        Me.dgvSelectedItemclass.AllowUserToOrderColumns = True
        Me.dgvSelectedItemclass.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectedItemclass.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvSelectedItemclass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvSelectedItemclass.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectedItemclass.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvSelectedItemclass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelectedItemclass.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colitemclassname, Me.colitemclassid})
        Me.dgvSelectedItemclass.Location = New System.Drawing.Point(315, 61)
        Me.dgvSelectedItemclass.MultiSelect = False
        Me.dgvSelectedItemclass.Name = "dgvSelectedItemclass"
        Me.dgvSelectedItemclass.RowHeadersVisible = False
        Me.dgvSelectedItemclass.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSelectedItemclass.Size = New System.Drawing.Size(220, 216)
        Me.dgvSelectedItemclass.TabIndex = 34
        '
        'colitemclassname
        '
        Me.colitemclassname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colitemclassname.DefaultCellStyle = DataGridViewCellStyle11
        Me.colitemclassname.HeaderText = "ชื่อ"
        Me.colitemclassname.Name = "colitemclassname"
        Me.colitemclassname.ReadOnly = True
        '
        'colitemclassid
        '
        Me.colitemclassid.HeaderText = "ID"
        Me.colitemclassid.Name = "colitemclassid"
        Me.colitemclassid.Visible = False
        '
        'dgvItemclass
        '
        Me.dgvItemclass.AllowDrop = True
        Me.dgvItemclass.AllowUserToAddRows = False
        Me.dgvItemclass.AllowUserToDeleteRows = False
        Me.dgvItemclass.AllowUserToOrderColumns = True
        Me.dgvItemclass.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemclass.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvItemclass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvItemclass.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemclass.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvItemclass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemclass.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colallitemclassname, Me.colallitemclassid})
        Me.dgvItemclass.Location = New System.Drawing.Point(37, 61)
        Me.dgvItemclass.MultiSelect = False
        Me.dgvItemclass.Name = "dgvItemclass"
        Me.dgvItemclass.RowHeadersVisible = False
        Me.dgvItemclass.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItemclass.Size = New System.Drawing.Size(233, 216)
        Me.dgvItemclass.TabIndex = 33
        '
        'colallitemclassname
        '
        Me.colallitemclassname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colallitemclassname.DefaultCellStyle = DataGridViewCellStyle14
        Me.colallitemclassname.HeaderText = "ชื่อ"
        Me.colallitemclassname.Name = "colallitemclassname"
        Me.colallitemclassname.ReadOnly = True
        '
        'colallitemclassid
        '
        Me.colallitemclassid.HeaderText = "ID"
        Me.colallitemclassid.Name = "colallitemclassid"
        Me.colallitemclassid.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(312, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(268, 16)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "ประเภททรัพยากรที่ให้บริการ Document Delivery"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(34, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(140, 16)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "ประเภททรัพยากรทั้งหมด"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblItemclass)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(647, 36)
        Me.Panel4.TabIndex = 1
        '
        'lblItemclass
        '
        Me.lblItemclass.AutoSize = True
        Me.lblItemclass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblItemclass.Location = New System.Drawing.Point(23, 10)
        Me.lblItemclass.Name = "lblItemclass"
        Me.lblItemclass.Size = New System.Drawing.Size(366, 16)
        Me.lblItemclass.TabIndex = 3
        Me.lblItemclass.Text = "ประเภททรัพยากรที่ให้บริการ Document Delivery ทั้งหมด 0 รายการ"
        '
        'btnIOutAll
        '
        Me.btnIOutAll.BackgroundImage = My.Resources.Resources.Arrow2
        Me.btnIOutAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIOutAll.ImageIndex = 3
        Me.btnIOutAll.Location = New System.Drawing.Point(276, 185)
        Me.btnIOutAll.Name = "btnIOutAll"
        Me.btnIOutAll.Size = New System.Drawing.Size(33, 29)
        Me.btnIOutAll.TabIndex = 32
        Me.btnIOutAll.UseVisualStyleBackColor = True
        '
        'btnIOut
        '
        Me.btnIOut.BackgroundImage = My.Resources.Resources.Arrow3
        Me.btnIOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIOut.ImageIndex = 2
        Me.btnIOut.Location = New System.Drawing.Point(276, 155)
        Me.btnIOut.Name = "btnIOut"
        Me.btnIOut.Size = New System.Drawing.Size(33, 29)
        Me.btnIOut.TabIndex = 31
        Me.btnIOut.UseVisualStyleBackColor = True
        '
        'btnIInAll
        '
        Me.btnIInAll.BackgroundImage = My.Resources.Resources.Arrow5
        Me.btnIInAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIInAll.ImageIndex = 1
        Me.btnIInAll.Location = New System.Drawing.Point(276, 95)
        Me.btnIInAll.Name = "btnIInAll"
        Me.btnIInAll.Size = New System.Drawing.Size(33, 29)
        Me.btnIInAll.TabIndex = 30
        Me.btnIInAll.UseVisualStyleBackColor = True
        '
        'tpFee
        '
        Me.tpFee.Controls.Add(Me.GroupBox2)
        Me.tpFee.Location = New System.Drawing.Point(4, 25)
        Me.tpFee.Name = "tpFee"
        Me.tpFee.Size = New System.Drawing.Size(667, 377)
        Me.tpFee.TabIndex = 2
        Me.tpFee.Text = "ค่าบริการ"
        Me.tpFee.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSaveDDFee)
        Me.GroupBox2.Controls.Add(Me.rbtFeeNone)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtBPerItem)
        Me.GroupBox2.Controls.Add(Me.txtBPertime)
        Me.GroupBox2.Controls.Add(Me.rbtPerItem)
        Me.GroupBox2.Controls.Add(Me.rbtPerTime)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(623, 149)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ค่าบริการ"
        '
        'btnSaveDDFee
        '
        Me.btnSaveDDFee.Location = New System.Drawing.Point(83, 110)
        Me.btnSaveDDFee.Name = "btnSaveDDFee"
        Me.btnSaveDDFee.Size = New System.Drawing.Size(75, 26)
        Me.btnSaveDDFee.TabIndex = 7
        Me.btnSaveDDFee.Text = "บันทึก"
        Me.btnSaveDDFee.UseVisualStyleBackColor = True
        '
        'rbtFeeNone
        '
        Me.rbtFeeNone.AutoSize = True
        Me.rbtFeeNone.Checked = True
        Me.rbtFeeNone.Location = New System.Drawing.Point(50, 29)
        Me.rbtFeeNone.Name = "rbtFeeNone"
        Me.rbtFeeNone.Size = New System.Drawing.Size(105, 20)
        Me.rbtFeeNone.TabIndex = 6
        Me.rbtFeeNone.TabStop = True
        Me.rbtFeeNone.Text = "ไม่คิดค่าบริการ"
        Me.rbtFeeNone.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "บาท ต่อเล่ม"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(180, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "บาท ต่อครั้ง"
        '
        'txtBPerItem
        '
        Me.txtBPerItem.Location = New System.Drawing.Point(130, 53)
        Me.txtBPerItem.MaxLength = 4
        Me.txtBPerItem.Name = "txtBPerItem"
        Me.txtBPerItem.Size = New System.Drawing.Size(44, 23)
        Me.txtBPerItem.TabIndex = 3
        '
        'txtBPertime
        '
        Me.txtBPertime.Location = New System.Drawing.Point(130, 78)
        Me.txtBPertime.MaxLength = 4
        Me.txtBPertime.Name = "txtBPertime"
        Me.txtBPertime.Size = New System.Drawing.Size(44, 23)
        Me.txtBPertime.TabIndex = 2
        '
        'rbtPerItem
        '
        Me.rbtPerItem.AutoSize = True
        Me.rbtPerItem.Location = New System.Drawing.Point(50, 53)
        Me.rbtPerItem.Name = "rbtPerItem"
        Me.rbtPerItem.Size = New System.Drawing.Size(74, 20)
        Me.rbtPerItem.TabIndex = 1
        Me.rbtPerItem.Text = "ค่าบริการ"
        Me.rbtPerItem.UseVisualStyleBackColor = True
        '
        'rbtPerTime
        '
        Me.rbtPerTime.AutoSize = True
        Me.rbtPerTime.Location = New System.Drawing.Point(50, 81)
        Me.rbtPerTime.Name = "rbtPerTime"
        Me.rbtPerTime.Size = New System.Drawing.Size(74, 20)
        Me.rbtPerTime.TabIndex = 0
        Me.rbtPerTime.Text = "ค่าบริการ"
        Me.rbtPerTime.UseVisualStyleBackColor = True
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
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 20
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Width = 20
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.HeaderText = ""
        Me.DataGridViewImageColumn3.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.Width = 20
        '
        'DataGridViewImageColumn4
        '
        Me.DataGridViewImageColumn4.HeaderText = ""
        Me.DataGridViewImageColumn4.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.Width = 20
        '
        'FrmPOCirDDPolicy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(683, 434)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmPOCirDDPolicy"
        Me.Text = "นโยบายการขอยืม Document Delivery"
        Me.pnlBackground.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpDDLocation.ResumeLayout(False)
        Me.tpDDLocation.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvDDLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TpTimes.ResumeLayout(False)
        Me.TpTimes.PerformLayout()
        CType(Me.dgvDstimes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.tpDDPolicy.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TpPTtype.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgvSelectedPttype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPttype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpItemClass.ResumeLayout(False)
        Me.tpItemClass.PerformLayout()
        CType(Me.dgvSelectedItemclass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemclass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tpFee.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpDDLocation As System.Windows.Forms.TabPage
    Friend WithEvents tpDDPolicy As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvDDLocation As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddDDLocation As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelDDloc As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblDDLoc As System.Windows.Forms.Label
    Friend WithEvents tpFee As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBPerItem As System.Windows.Forms.TextBox
    Friend WithEvents txtBPertime As System.Windows.Forms.TextBox
    Friend WithEvents rbtPerItem As System.Windows.Forms.RadioButton
    Friend WithEvents rbtPerTime As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TpPTtype As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblpttype As System.Windows.Forms.Label
    Friend WithEvents tpItemClass As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblItemclass As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ImgArrow As System.Windows.Forms.ImageList
    Friend WithEvents btnOutAll As System.Windows.Forms.Button
    Friend WithEvents btnOut As System.Windows.Forms.Button
    Friend WithEvents btnInAll As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnIn As System.Windows.Forms.Button
    Friend WithEvents btnIOutAll As System.Windows.Forms.Button
    Friend WithEvents btnIOut As System.Windows.Forms.Button
    Friend WithEvents btnIInAll As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dgvPttype As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSelectedPttype As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSelectedItemclass As System.Windows.Forms.DataGridView
    Friend WithEvents dgvItemclass As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colallpttypename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colallpttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemclassname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemclassid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colallitemclassname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colallitemclassid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSetPriority As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colPttypename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMaxItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpriority As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents rbtFeeNone As System.Windows.Forms.RadioButton
    Friend WithEvents btnSaveDDFee As System.Windows.Forms.Button
    Friend WithEvents cboStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TpTimes As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents dgvDstimes As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddDsRule As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblresult As System.Windows.Forms.Label
    Friend WithEvents cbodayofweek As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lbldayofweek As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbolocation As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblddlocationname As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbDelDDTimes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnlIn As System.Windows.Forms.Button
    Friend WithEvents colCheckloc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDLocationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDLocationID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDDDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldsCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents coldslocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldsday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldstimes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldsdayofweek As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coledittime As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDeltime As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldsddlocationid As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
