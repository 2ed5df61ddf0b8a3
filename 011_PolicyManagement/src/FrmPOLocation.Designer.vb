<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOLocation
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOLocation))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TCLocation = New System.Windows.Forms.TabControl()
        Me.tpLocation = New System.Windows.Forms.TabPage()
        Me.pnlLocationList = New System.Windows.Forms.Panel()
        Me.dgvLocationList = New System.Windows.Forms.DataGridView()
        Me.tspLocation = New System.Windows.Forms.ToolStrip()
        Me.tsbAddLocation = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditLocation = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tpOpenhours = New System.Windows.Forms.TabPage()
        Me.dgvOpenhour = New System.Windows.Forms.DataGridView()
        Me.tspOpenhour = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAddOpenhour = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelOpenhour = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintOpenhour = New System.Windows.Forms.ToolStripButton()
        Me.pnlSeachOpenhour = New System.Windows.Forms.Panel()
        Me.cboopenhourdate = New System.Windows.Forms.ComboBox()
        Me.cboopenhourloc = New System.Windows.Forms.ComboBox()
        Me.rbtopenhourdate = New System.Windows.Forms.RadioButton()
        Me.rbtopenhourloc = New System.Windows.Forms.RadioButton()
        Me.tpHoliday = New System.Windows.Forms.TabPage()
        Me.pnldgvHoliday = New System.Windows.Forms.Panel()
        Me.dgvHoliday = New System.Windows.Forms.DataGridView()
        Me.tspholiday = New System.Windows.Forms.ToolStrip()
        Me.tsbAddHoliday = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelHoliday = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintHoliday = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.pnlsearch = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnHPrevYear = New System.Windows.Forms.Button()
        Me.lbYear = New System.Windows.Forms.TextBox()
        Me.btnHNextYear = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtSelectDate = New System.Windows.Forms.RadioButton()
        Me.dtpSelectDate = New System.Windows.Forms.DateTimePicker()
        Me.rbtLocation = New System.Windows.Forms.RadioButton()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colLocCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LOCATIONINITIAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LOCATIONNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collocEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.collocDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colloclistlocID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOpenhourCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOpenhourday = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hLOCATIONNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.weekend = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIMEOPENclose = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.timereservecheckout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.timereservecheckin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JUSTRETURNEDHOUR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JUSTRETURNEDCLOSE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOpenhourLOCID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dayofweek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLochouredit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colLochourdel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colholdatecheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rowitem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.holdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.holdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.locname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colholdatereplacey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.holfixflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.del = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TCLocation.SuspendLayout()
        Me.tpLocation.SuspendLayout()
        Me.pnlLocationList.SuspendLayout()
        CType(Me.dgvLocationList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspLocation.SuspendLayout()
        Me.tpOpenhours.SuspendLayout()
        CType(Me.dgvOpenhour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspOpenhour.SuspendLayout()
        Me.pnlSeachOpenhour.SuspendLayout()
        Me.tpHoliday.SuspendLayout()
        Me.pnldgvHoliday.SuspendLayout()
        CType(Me.dgvHoliday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspholiday.SuspendLayout()
        Me.pnlsearch.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TCLocation)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TCLocation
        '
        Me.TCLocation.Controls.Add(Me.tpLocation)
        Me.TCLocation.Controls.Add(Me.tpOpenhours)
        Me.TCLocation.Controls.Add(Me.tpHoliday)
        resources.ApplyResources(Me.TCLocation, "TCLocation")
        Me.TCLocation.Name = "TCLocation"
        Me.TCLocation.SelectedIndex = 0
        '
        'tpLocation
        '
        Me.tpLocation.Controls.Add(Me.pnlLocationList)
        resources.ApplyResources(Me.tpLocation, "tpLocation")
        Me.tpLocation.Name = "tpLocation"
        Me.tpLocation.UseVisualStyleBackColor = True
        '
        'pnlLocationList
        '
        Me.pnlLocationList.Controls.Add(Me.dgvLocationList)
        Me.pnlLocationList.Controls.Add(Me.tspLocation)
        resources.ApplyResources(Me.pnlLocationList, "pnlLocationList")
        Me.pnlLocationList.Name = "pnlLocationList"
        '
        'dgvLocationList
        '
        Me.dgvLocationList.AllowUserToAddRows = False
        Me.dgvLocationList.AllowUserToDeleteRows = False
        Me.dgvLocationList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLocationList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLocationList.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLocationList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvLocationList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLocationList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLocCheck, Me.DataGridViewTextBoxColumn5, Me.LOCATIONINITIAL, Me.LOCATIONNAME, Me.collocEdit, Me.collocDel, Me.colloclistlocID})
        resources.ApplyResources(Me.dgvLocationList, "dgvLocationList")
        Me.dgvLocationList.MultiSelect = False
        Me.dgvLocationList.Name = "dgvLocationList"
        Me.dgvLocationList.RowHeadersVisible = False
        Me.dgvLocationList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tspLocation
        '
        resources.ApplyResources(Me.tspLocation, "tspLocation")
        Me.tspLocation.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspLocation.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspLocation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddLocation, Me.tsbEditLocation, Me.tsbDelete, Me.ToolStripSeparator1, Me.tsbPrint})
        Me.tspLocation.Name = "tspLocation"
        '
        'tsbAddLocation
        '
        resources.ApplyResources(Me.tsbAddLocation, "tsbAddLocation")
        Me.tsbAddLocation.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddLocation.Image = My.Resources.Resources.Add32
        Me.tsbAddLocation.Name = "tsbAddLocation"
        Me.tsbAddLocation.Tag = ""
        '
        'tsbEditLocation
        '
        resources.ApplyResources(Me.tsbEditLocation, "tsbEditLocation")
        Me.tsbEditLocation.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEditLocation.Image = My.Resources.Resources.Edit32
        Me.tsbEditLocation.Name = "tsbEditLocation"
        Me.tsbEditLocation.Tag = ""
        '
        'tsbDelete
        '
        resources.ApplyResources(Me.tsbDelete, "tsbDelete")
        Me.tsbDelete.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDelete.Image = My.Resources.Resources.Delete32
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Tag = ""
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbPrint
        '
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrint.Image = My.Resources.Resources.Print32
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Tag = ""
        '
        'tpOpenhours
        '
        Me.tpOpenhours.Controls.Add(Me.dgvOpenhour)
        Me.tpOpenhours.Controls.Add(Me.tspOpenhour)
        Me.tpOpenhours.Controls.Add(Me.pnlSeachOpenhour)
        resources.ApplyResources(Me.tpOpenhours, "tpOpenhours")
        Me.tpOpenhours.Name = "tpOpenhours"
        Me.tpOpenhours.UseVisualStyleBackColor = True
        '
        'dgvOpenhour
        '
        Me.dgvOpenhour.AllowUserToAddRows = False
        Me.dgvOpenhour.AllowUserToDeleteRows = False
        Me.dgvOpenhour.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvOpenhour.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvOpenhour.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOpenhour.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvOpenhour.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOpenhour.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOpenhourCheck, Me.DataGridViewTextBoxColumn1, Me.colOpenhourday, Me.hLOCATIONNAME, Me.weekend, Me.TIMEOPENclose, Me.timereservecheckout, Me.timereservecheckin, Me.JUSTRETURNEDHOUR, Me.JUSTRETURNEDCLOSE, Me.colOpenhourLOCID, Me.dayofweek, Me.colLochouredit, Me.colLochourdel})
        resources.ApplyResources(Me.dgvOpenhour, "dgvOpenhour")
        Me.dgvOpenhour.MultiSelect = False
        Me.dgvOpenhour.Name = "dgvOpenhour"
        Me.dgvOpenhour.RowHeadersVisible = False
        Me.dgvOpenhour.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tspOpenhour
        '
        resources.ApplyResources(Me.tspOpenhour, "tspOpenhour")
        Me.tspOpenhour.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspOpenhour.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspOpenhour.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator4, Me.tsbAddOpenhour, Me.tsbEdit, Me.tsbDelOpenhour, Me.ToolStripSeparator2, Me.tsbPrintOpenhour})
        Me.tspOpenhour.Name = "tspOpenhour"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripButton1.Image = My.Resources.Resources.Search32
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'tsbAddOpenhour
        '
        Me.tsbAddOpenhour.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddOpenhour.Image = My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbAddOpenhour, "tsbAddOpenhour")
        Me.tsbAddOpenhour.Name = "tsbAddOpenhour"
        Me.tsbAddOpenhour.Tag = ""
        '
        'tsbEdit
        '
        Me.tsbEdit.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEdit.Image = My.Resources.Resources.Edit32
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.Name = "tsbEdit"
        '
        'tsbDelOpenhour
        '
        Me.tsbDelOpenhour.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDelOpenhour.Image = My.Resources.Resources.Delete32
        resources.ApplyResources(Me.tsbDelOpenhour, "tsbDelOpenhour")
        Me.tsbDelOpenhour.Name = "tsbDelOpenhour"
        Me.tsbDelOpenhour.Tag = ""
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tsbPrintOpenhour
        '
        Me.tsbPrintOpenhour.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrintOpenhour.Image = My.Resources.Resources.Print32
        resources.ApplyResources(Me.tsbPrintOpenhour, "tsbPrintOpenhour")
        Me.tsbPrintOpenhour.Name = "tsbPrintOpenhour"
        Me.tsbPrintOpenhour.Tag = ""
        '
        'pnlSeachOpenhour
        '
        Me.pnlSeachOpenhour.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlSeachOpenhour.Controls.Add(Me.cboopenhourdate)
        Me.pnlSeachOpenhour.Controls.Add(Me.cboopenhourloc)
        Me.pnlSeachOpenhour.Controls.Add(Me.rbtopenhourdate)
        Me.pnlSeachOpenhour.Controls.Add(Me.rbtopenhourloc)
        resources.ApplyResources(Me.pnlSeachOpenhour, "pnlSeachOpenhour")
        Me.pnlSeachOpenhour.Name = "pnlSeachOpenhour"
        '
        'cboopenhourdate
        '
        Me.cboopenhourdate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboopenhourdate, "cboopenhourdate")
        Me.cboopenhourdate.FormattingEnabled = True
        Me.cboopenhourdate.Name = "cboopenhourdate"
        '
        'cboopenhourloc
        '
        Me.cboopenhourloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboopenhourloc.FormattingEnabled = True
        resources.ApplyResources(Me.cboopenhourloc, "cboopenhourloc")
        Me.cboopenhourloc.Name = "cboopenhourloc"
        '
        'rbtopenhourdate
        '
        resources.ApplyResources(Me.rbtopenhourdate, "rbtopenhourdate")
        Me.rbtopenhourdate.Name = "rbtopenhourdate"
        Me.rbtopenhourdate.TabStop = True
        Me.rbtopenhourdate.UseVisualStyleBackColor = True
        '
        'rbtopenhourloc
        '
        resources.ApplyResources(Me.rbtopenhourloc, "rbtopenhourloc")
        Me.rbtopenhourloc.Checked = True
        Me.rbtopenhourloc.Name = "rbtopenhourloc"
        Me.rbtopenhourloc.TabStop = True
        Me.rbtopenhourloc.UseVisualStyleBackColor = True
        '
        'tpHoliday
        '
        Me.tpHoliday.Controls.Add(Me.pnldgvHoliday)
        Me.tpHoliday.Controls.Add(Me.pnlsearch)
        resources.ApplyResources(Me.tpHoliday, "tpHoliday")
        Me.tpHoliday.Name = "tpHoliday"
        Me.tpHoliday.UseVisualStyleBackColor = True
        '
        'pnldgvHoliday
        '
        Me.pnldgvHoliday.Controls.Add(Me.dgvHoliday)
        Me.pnldgvHoliday.Controls.Add(Me.tspholiday)
        resources.ApplyResources(Me.pnldgvHoliday, "pnldgvHoliday")
        Me.pnldgvHoliday.Name = "pnldgvHoliday"
        '
        'dgvHoliday
        '
        Me.dgvHoliday.AllowUserToAddRows = False
        Me.dgvHoliday.AllowUserToDeleteRows = False
        Me.dgvHoliday.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvHoliday.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvHoliday.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHoliday.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvHoliday.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHoliday.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colholdatecheck, Me.rowitem, Me.holdate, Me.hdate, Me.holdesc, Me.locname, Me.note, Me.colholdatereplacey, Me.holfixflag, Me.hlocationid, Me.edit, Me.del})
        resources.ApplyResources(Me.dgvHoliday, "dgvHoliday")
        Me.dgvHoliday.MultiSelect = False
        Me.dgvHoliday.Name = "dgvHoliday"
        Me.dgvHoliday.RowHeadersVisible = False
        Me.dgvHoliday.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tspholiday
        '
        resources.ApplyResources(Me.tspholiday, "tspholiday")
        Me.tspholiday.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspholiday.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspholiday.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddHoliday, Me.tsbDelHoliday, Me.ToolStripSeparator3, Me.tsbPrintHoliday, Me.ToolStripButton9})
        Me.tspholiday.Name = "tspholiday"
        '
        'tsbAddHoliday
        '
        Me.tsbAddHoliday.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddHoliday.Image = My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbAddHoliday, "tsbAddHoliday")
        Me.tsbAddHoliday.Name = "tsbAddHoliday"
        Me.tsbAddHoliday.Tag = ""
        '
        'tsbDelHoliday
        '
        Me.tsbDelHoliday.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDelHoliday.Image = My.Resources.Resources.Delete32
        resources.ApplyResources(Me.tsbDelHoliday, "tsbDelHoliday")
        Me.tsbDelHoliday.Name = "tsbDelHoliday"
        Me.tsbDelHoliday.Tag = ""
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tsbPrintHoliday
        '
        Me.tsbPrintHoliday.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrintHoliday.Image = My.Resources.Resources.Print32
        resources.ApplyResources(Me.tsbPrintHoliday, "tsbPrintHoliday")
        Me.tsbPrintHoliday.Name = "tsbPrintHoliday"
        Me.tsbPrintHoliday.Tag = ""
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton9, "ToolStripButton9")
        Me.ToolStripButton9.Name = "ToolStripButton9"
        '
        'pnlsearch
        '
        Me.pnlsearch.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlsearch.Controls.Add(Me.GroupBox3)
        Me.pnlsearch.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.pnlsearch, "pnlsearch")
        Me.pnlsearch.Name = "pnlsearch"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnHPrevYear)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbYear)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnHNextYear)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'btnHPrevYear
        '
        Me.btnHPrevYear.BackgroundImage = My.Resources.Resources.Arrow3
        resources.ApplyResources(Me.btnHPrevYear, "btnHPrevYear")
        Me.btnHPrevYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHPrevYear.Name = "btnHPrevYear"
        '
        'lbYear
        '
        Me.lbYear.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lbYear, "lbYear")
        Me.lbYear.Name = "lbYear"
        '
        'btnHNextYear
        '
        Me.btnHNextYear.BackgroundImage = My.Resources.Resources.Arrow4
        resources.ApplyResources(Me.btnHNextYear, "btnHNextYear")
        Me.btnHNextYear.Name = "btnHNextYear"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtSelectDate)
        Me.GroupBox2.Controls.Add(Me.dtpSelectDate)
        Me.GroupBox2.Controls.Add(Me.rbtLocation)
        Me.GroupBox2.Controls.Add(Me.cboLocation)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbtSelectDate
        '
        resources.ApplyResources(Me.rbtSelectDate, "rbtSelectDate")
        Me.rbtSelectDate.Name = "rbtSelectDate"
        Me.rbtSelectDate.UseVisualStyleBackColor = True
        '
        'dtpSelectDate
        '
        resources.ApplyResources(Me.dtpSelectDate, "dtpSelectDate")
        Me.dtpSelectDate.Name = "dtpSelectDate"
        '
        'rbtLocation
        '
        resources.ApplyResources(Me.rbtLocation, "rbtLocation")
        Me.rbtLocation.Checked = True
        Me.rbtLocation.Name = "rbtLocation"
        Me.rbtLocation.TabStop = True
        Me.rbtLocation.UseVisualStyleBackColor = True
        '
        'cboLocation
        '
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLocation, "cboLocation")
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Name = "cboLocation"
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLst.Images.SetKeyName(0, "_right.png")
        Me.imgLst.Images.SetKeyName(1, "_left.png")
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'DataGridViewImageColumn2
        '
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewImageColumn3
        '
        resources.ApplyResources(Me.DataGridViewImageColumn3, "DataGridViewImageColumn3")
        Me.DataGridViewImageColumn3.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewImageColumn4
        '
        resources.ApplyResources(Me.DataGridViewImageColumn4, "DataGridViewImageColumn4")
        Me.DataGridViewImageColumn4.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colLocCheck
        '
        resources.ApplyResources(Me.colLocCheck, "colLocCheck")
        Me.colLocCheck.Name = "colLocCheck"
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'LOCATIONINITIAL
        '
        Me.LOCATIONINITIAL.DataPropertyName = "LOCATIONINITIAL"
        resources.ApplyResources(Me.LOCATIONINITIAL, "LOCATIONINITIAL")
        Me.LOCATIONINITIAL.Name = "LOCATIONINITIAL"
        Me.LOCATIONINITIAL.ReadOnly = True
        '
        'LOCATIONNAME
        '
        Me.LOCATIONNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LOCATIONNAME.DataPropertyName = "LOCATIONNAME"
        resources.ApplyResources(Me.LOCATIONNAME, "LOCATIONNAME")
        Me.LOCATIONNAME.Name = "LOCATIONNAME"
        Me.LOCATIONNAME.ReadOnly = True
        '
        'collocEdit
        '
        resources.ApplyResources(Me.collocEdit, "collocEdit")
        Me.collocEdit.Image = My.Resources.Resources.GridEdit
        Me.collocEdit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.collocEdit.Name = "collocEdit"
        '
        'collocDel
        '
        resources.ApplyResources(Me.collocDel, "collocDel")
        Me.collocDel.Image = My.Resources.Resources.GridDelete
        Me.collocDel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.collocDel.Name = "collocDel"
        Me.collocDel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.collocDel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colloclistlocID
        '
        Me.colloclistlocID.DataPropertyName = "LOCATIONID"
        resources.ApplyResources(Me.colloclistlocID, "colloclistlocID")
        Me.colloclistlocID.Name = "colloclistlocID"
        Me.colloclistlocID.ReadOnly = True
        '
        'colOpenhourCheck
        '
        Me.colOpenhourCheck.FalseValue = "False"
        resources.ApplyResources(Me.colOpenhourCheck, "colOpenhourCheck")
        Me.colOpenhourCheck.Name = "colOpenhourCheck"
        Me.colOpenhourCheck.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'colOpenhourday
        '
        resources.ApplyResources(Me.colOpenhourday, "colOpenhourday")
        Me.colOpenhourday.Name = "colOpenhourday"
        Me.colOpenhourday.ReadOnly = True
        '
        'hLOCATIONNAME
        '
        Me.hLOCATIONNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.hLOCATIONNAME, "hLOCATIONNAME")
        Me.hLOCATIONNAME.Name = "hLOCATIONNAME"
        Me.hLOCATIONNAME.ReadOnly = True
        '
        'weekend
        '
        resources.ApplyResources(Me.weekend, "weekend")
        Me.weekend.Name = "weekend"
        Me.weekend.ReadOnly = True
        '
        'TIMEOPENclose
        '
        resources.ApplyResources(Me.TIMEOPENclose, "TIMEOPENclose")
        Me.TIMEOPENclose.Name = "TIMEOPENclose"
        Me.TIMEOPENclose.ReadOnly = True
        '
        'timereservecheckout
        '
        resources.ApplyResources(Me.timereservecheckout, "timereservecheckout")
        Me.timereservecheckout.Name = "timereservecheckout"
        Me.timereservecheckout.ReadOnly = True
        '
        'timereservecheckin
        '
        resources.ApplyResources(Me.timereservecheckin, "timereservecheckin")
        Me.timereservecheckin.Name = "timereservecheckin"
        Me.timereservecheckin.ReadOnly = True
        '
        'JUSTRETURNEDHOUR
        '
        resources.ApplyResources(Me.JUSTRETURNEDHOUR, "JUSTRETURNEDHOUR")
        Me.JUSTRETURNEDHOUR.Name = "JUSTRETURNEDHOUR"
        Me.JUSTRETURNEDHOUR.ReadOnly = True
        '
        'JUSTRETURNEDCLOSE
        '
        resources.ApplyResources(Me.JUSTRETURNEDCLOSE, "JUSTRETURNEDCLOSE")
        Me.JUSTRETURNEDCLOSE.Name = "JUSTRETURNEDCLOSE"
        Me.JUSTRETURNEDCLOSE.ReadOnly = True
        '
        'colOpenhourLOCID
        '
        resources.ApplyResources(Me.colOpenhourLOCID, "colOpenhourLOCID")
        Me.colOpenhourLOCID.Name = "colOpenhourLOCID"
        Me.colOpenhourLOCID.ReadOnly = True
        '
        'dayofweek
        '
        resources.ApplyResources(Me.dayofweek, "dayofweek")
        Me.dayofweek.Name = "dayofweek"
        '
        'colLochouredit
        '
        resources.ApplyResources(Me.colLochouredit, "colLochouredit")
        Me.colLochouredit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.colLochouredit.Name = "colLochouredit"
        '
        'colLochourdel
        '
        resources.ApplyResources(Me.colLochourdel, "colLochourdel")
        Me.colLochourdel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.colLochourdel.Name = "colLochourdel"
        '
        'colholdatecheck
        '
        resources.ApplyResources(Me.colholdatecheck, "colholdatecheck")
        Me.colholdatecheck.Name = "colholdatecheck"
        '
        'rowitem
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.rowitem.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.rowitem, "rowitem")
        Me.rowitem.Name = "rowitem"
        Me.rowitem.ReadOnly = True
        '
        'holdate
        '
        Me.holdate.DataPropertyName = "holdate"
        resources.ApplyResources(Me.holdate, "holdate")
        Me.holdate.Name = "holdate"
        Me.holdate.ReadOnly = True
        '
        'hdate
        '
        Me.hdate.DataPropertyName = "hdate"
        resources.ApplyResources(Me.hdate, "hdate")
        Me.hdate.Name = "hdate"
        Me.hdate.ReadOnly = True
        '
        'holdesc
        '
        Me.holdesc.DataPropertyName = "holdesc"
        resources.ApplyResources(Me.holdesc, "holdesc")
        Me.holdesc.Name = "holdesc"
        Me.holdesc.ReadOnly = True
        '
        'locname
        '
        Me.locname.DataPropertyName = "locationname"
        resources.ApplyResources(Me.locname, "locname")
        Me.locname.Name = "locname"
        Me.locname.ReadOnly = True
        '
        'note
        '
        Me.note.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.note.DataPropertyName = "note"
        resources.ApplyResources(Me.note, "note")
        Me.note.Name = "note"
        Me.note.ReadOnly = True
        '
        'colholdatereplacey
        '
        Me.colholdatereplacey.DataPropertyName = "holdatereplacey"
        resources.ApplyResources(Me.colholdatereplacey, "colholdatereplacey")
        Me.colholdatereplacey.Name = "colholdatereplacey"
        '
        'holfixflag
        '
        Me.holfixflag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.holfixflag.DataPropertyName = "holfixflag"
        resources.ApplyResources(Me.holfixflag, "holfixflag")
        Me.holfixflag.Name = "holfixflag"
        '
        'hlocationid
        '
        Me.hlocationid.DataPropertyName = "locationid"
        resources.ApplyResources(Me.hlocationid, "hlocationid")
        Me.hlocationid.Name = "hlocationid"
        '
        'edit
        '
        resources.ApplyResources(Me.edit, "edit")
        Me.edit.Image = My.Resources.Resources.GridEdit
        Me.edit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.edit.Name = "edit"
        Me.edit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.edit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'del
        '
        resources.ApplyResources(Me.del, "del")
        Me.del.Image = My.Resources.Resources.GridDelete
        Me.del.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.del.Name = "del"
        Me.del.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.del.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'FrmPOLocation
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPOLocation"
        Me.pnlBackground.ResumeLayout(False)
        Me.TCLocation.ResumeLayout(False)
        Me.tpLocation.ResumeLayout(False)
        Me.pnlLocationList.ResumeLayout(False)
        Me.pnlLocationList.PerformLayout()
        CType(Me.dgvLocationList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspLocation.ResumeLayout(False)
        Me.tspLocation.PerformLayout()
        Me.tpOpenhours.ResumeLayout(False)
        Me.tpOpenhours.PerformLayout()
        CType(Me.dgvOpenhour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspOpenhour.ResumeLayout(False)
        Me.tspOpenhour.PerformLayout()
        Me.pnlSeachOpenhour.ResumeLayout(False)
        Me.pnlSeachOpenhour.PerformLayout()
        Me.tpHoliday.ResumeLayout(False)
        Me.pnldgvHoliday.ResumeLayout(False)
        Me.pnldgvHoliday.PerformLayout()
        CType(Me.dgvHoliday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspholiday.ResumeLayout(False)
        Me.tspholiday.PerformLayout()
        Me.pnlsearch.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TCLocation As System.Windows.Forms.TabControl
    Friend WithEvents tpLocation As System.Windows.Forms.TabPage
    Friend WithEvents tpOpenhours As System.Windows.Forms.TabPage
    Friend WithEvents pnlLocationList As System.Windows.Forms.Panel
    Friend WithEvents tspLocation As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddLocation As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditLocation As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvLocationList As System.Windows.Forms.DataGridView
    Friend WithEvents tspOpenhour As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddOpenhour As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelOpenhour As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintOpenhour As System.Windows.Forms.ToolStripButton
    Friend WithEvents tpHoliday As System.Windows.Forms.TabPage
    Friend WithEvents dgvHoliday As System.Windows.Forms.DataGridView
    Friend WithEvents tspholiday As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddHoliday As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelHoliday As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintHoliday As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlsearch As System.Windows.Forms.Panel
    Friend WithEvents rbtSelectDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLocation As System.Windows.Forms.RadioButton
    Friend WithEvents dtpSelectDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents pnldgvHoliday As System.Windows.Forms.Panel
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvOpenhour As System.Windows.Forms.DataGridView
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlSeachOpenhour As System.Windows.Forms.Panel
    Friend WithEvents cboopenhourloc As System.Windows.Forms.ComboBox
    Friend WithEvents rbtopenhourdate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtopenhourloc As System.Windows.Forms.RadioButton
    Friend WithEvents cboopenhourdate As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lbYear As System.Windows.Forms.TextBox
    Friend WithEvents btnHPrevYear As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnHNextYear As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents colLocCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LOCATIONINITIAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LOCATIONNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collocEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents collocDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colloclistlocID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOpenhourCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOpenhourday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hLOCATIONNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents weekend As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TIMEOPENclose As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents timereservecheckout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents timereservecheckin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JUSTRETURNEDHOUR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JUSTRETURNEDCLOSE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOpenhourLOCID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dayofweek As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLochouredit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colLochourdel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colholdatecheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rowitem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents holdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents holdesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents locname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents note As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colholdatereplacey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents holfixflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents edit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents del As System.Windows.Forms.DataGridViewImageColumn
End Class
