<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirOffLineImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirOffLineImport))
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvBorrow = New System.Windows.Forms.DataGridView()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDisplayCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDisplayDueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficerid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckouttime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFree = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvImportresult = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrpatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrpatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrtitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrcheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrofficer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colimpresult = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveImportResult = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.lblCountFail = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblcountSuccess = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotal = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbreload = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbtfixDuedate = New System.Windows.Forms.RadioButton()
        Me.dtpNewduedate = New System.Windows.Forms.DateTimePicker()
        Me.rbtOldnewdate = New System.Windows.Forms.RadioButton()
        Me.rbtNewduedate = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvImportresult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvBorrow)
        '
        'SplitContainer1.Panel2
        '
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip1)
        '
        'dgvBorrow
        '
        resources.ApplyResources(Me.dgvBorrow, "dgvBorrow")
        Me.dgvBorrow.AllowUserToAddRows = False
        Me.dgvBorrow.AllowUserToDeleteRows = False
        Me.dgvBorrow.AllowUserToResizeRows = False
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBorrow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle28
        Me.dgvBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColNo, Me.colPatroncode, Me.ColBarcode, Me.ColDisplayCheckoutdate, Me.ColDisplayDueDate, Me.colOfficerid, Me.colCheckoutdate, Me.colCheckouttime, Me.colduedate, Me.ColEdit, Me.ColDel, Me.ColFree})
        Me.dgvBorrow.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvBorrow.Name = "dgvBorrow"
        Me.dgvBorrow.RowHeadersVisible = False
        Me.dgvBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColChk
        '
        Me.ColChk.FalseValue = "False"
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        Me.ColChk.TrueValue = "True"
        '
        'ColNo
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colPatroncode
        '
        resources.ApplyResources(Me.colPatroncode, "colPatroncode")
        Me.colPatroncode.Name = "colPatroncode"
        Me.colPatroncode.ReadOnly = True
        '
        'ColBarcode
        '
        resources.ApplyResources(Me.ColBarcode, "ColBarcode")
        Me.ColBarcode.Name = "ColBarcode"
        Me.ColBarcode.ReadOnly = True
        '
        'ColDisplayCheckoutdate
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColDisplayCheckoutdate.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.ColDisplayCheckoutdate, "ColDisplayCheckoutdate")
        Me.ColDisplayCheckoutdate.Name = "ColDisplayCheckoutdate"
        Me.ColDisplayCheckoutdate.ReadOnly = True
        '
        'ColDisplayDueDate
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColDisplayDueDate.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.ColDisplayDueDate, "ColDisplayDueDate")
        Me.ColDisplayDueDate.Name = "ColDisplayDueDate"
        Me.ColDisplayDueDate.ReadOnly = True
        '
        'colOfficerid
        '
        resources.ApplyResources(Me.colOfficerid, "colOfficerid")
        Me.colOfficerid.Name = "colOfficerid"
        Me.colOfficerid.ReadOnly = True
        '
        'colCheckoutdate
        '
        resources.ApplyResources(Me.colCheckoutdate, "colCheckoutdate")
        Me.colCheckoutdate.Name = "colCheckoutdate"
        Me.colCheckoutdate.ReadOnly = True
        '
        'colCheckouttime
        '
        resources.ApplyResources(Me.colCheckouttime, "colCheckouttime")
        Me.colCheckouttime.Name = "colCheckouttime"
        Me.colCheckouttime.ReadOnly = True
        '
        'colduedate
        '
        resources.ApplyResources(Me.colduedate, "colduedate")
        Me.colduedate.Name = "colduedate"
        Me.colduedate.ReadOnly = True
        '
        'ColEdit
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.NullValue = resources.GetObject("DataGridViewCellStyle22.NullValue")
        DataGridViewCellStyle32.Padding = New System.Windows.Forms.Padding(2)
        Me.ColEdit.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColEdit.Name = "ColEdit"
        '
        'ColDel
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.NullValue = resources.GetObject("DataGridViewCellStyle23.NullValue")
        DataGridViewCellStyle33.Padding = New System.Windows.Forms.Padding(2)
        Me.ColDel.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Image = My.Resources.Resources.GridDelete16
        Me.ColDel.Name = "ColDel"
        '
        'ColFree
        '
        Me.ColFree.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColFree, "ColFree")
        Me.ColFree.Name = "ColFree"
        Me.ColFree.ReadOnly = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.dgvImportresult)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dgvImportresult
        '
        resources.ApplyResources(Me.dgvImportresult, "dgvImportresult")
        Me.dgvImportresult.AllowUserToAddRows = False
        Me.dgvImportresult.AllowUserToDeleteRows = False
        Me.dgvImportresult.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvImportresult.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvImportresult.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvImportresult.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.dgvImportresult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImportresult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.colrpatroncode, Me.colrpatronname, Me.colrbarcode, Me.colrtitle, Me.colrcheckoutdate, Me.colrduedate, Me.colrofficer, Me.colimpresult, Me.colnote, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewImageColumn3, Me.DataGridViewImageColumn4})
        Me.dgvImportresult.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvImportresult.Name = "dgvImportresult"
        Me.dgvImportresult.RowHeadersVisible = False
        Me.dgvImportresult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colrpatroncode
        '
        Me.colrpatroncode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colrpatroncode.FillWeight = 30.0!
        resources.ApplyResources(Me.colrpatroncode, "colrpatroncode")
        Me.colrpatroncode.Name = "colrpatroncode"
        Me.colrpatroncode.ReadOnly = True
        '
        'colrpatronname
        '
        Me.colrpatronname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colrpatronname.FillWeight = 40.0!
        resources.ApplyResources(Me.colrpatronname, "colrpatronname")
        Me.colrpatronname.Name = "colrpatronname"
        Me.colrpatronname.ReadOnly = True
        '
        'colrbarcode
        '
        Me.colrbarcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colrbarcode.FillWeight = 30.0!
        resources.ApplyResources(Me.colrbarcode, "colrbarcode")
        Me.colrbarcode.Name = "colrbarcode"
        Me.colrbarcode.ReadOnly = True
        '
        'colrtitle
        '
        Me.colrtitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colrtitle.FillWeight = 70.0!
        resources.ApplyResources(Me.colrtitle, "colrtitle")
        Me.colrtitle.Name = "colrtitle"
        Me.colrtitle.ReadOnly = True
        '
        'colrcheckoutdate
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colrcheckoutdate.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.colrcheckoutdate, "colrcheckoutdate")
        Me.colrcheckoutdate.Name = "colrcheckoutdate"
        Me.colrcheckoutdate.ReadOnly = True
        '
        'colrduedate
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colrduedate.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.colrduedate, "colrduedate")
        Me.colrduedate.Name = "colrduedate"
        Me.colrduedate.ReadOnly = True
        '
        'colrofficer
        '
        resources.ApplyResources(Me.colrofficer, "colrofficer")
        Me.colrofficer.Name = "colrofficer"
        Me.colrofficer.ReadOnly = True
        '
        'colimpresult
        '
        Me.colimpresult.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colimpresult.FillWeight = 30.0!
        resources.ApplyResources(Me.colimpresult, "colimpresult")
        Me.colimpresult.Name = "colimpresult"
        Me.colimpresult.ReadOnly = True
        '
        'colnote
        '
        Me.colnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colnote, "colnote")
        Me.colnote.Name = "colnote"
        Me.colnote.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewImageColumn3
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.NullValue = resources.GetObject("DataGridViewCellStyle29.NullValue")
        DataGridViewCellStyle39.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn3.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.DataGridViewImageColumn3, "DataGridViewImageColumn3")
        Me.DataGridViewImageColumn3.Image = My.Resources.Resources.GridEdit16
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        '
        'DataGridViewImageColumn4
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.NullValue = resources.GetObject("DataGridViewCellStyle30.NullValue")
        DataGridViewCellStyle40.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn4.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Me.DataGridViewImageColumn4, "DataGridViewImageColumn4")
        Me.DataGridViewImageColumn4.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImport, Me.tsbSaveImportResult, Me.ToolStripLabel7, Me.lblCountFail, Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.lblcountSuccess, Me.ToolStripLabel3, Me.ToolStripSeparator2, Me.ToolStripLabel4, Me.lbltotal, Me.ToolStripLabel6, Me.tsbClear, Me.ToolStripSeparator3, Me.tsbreload})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbImport
        '
        resources.ApplyResources(Me.tsbImport, "tsbImport")
        Me.tsbImport.ForeColor = System.Drawing.Color.DimGray
        Me.tsbImport.Image = My.Resources.Resources.Import32
        Me.tsbImport.Name = "tsbImport"
        '
        'tsbSaveImportResult
        '
        resources.ApplyResources(Me.tsbSaveImportResult, "tsbSaveImportResult")
        Me.tsbSaveImportResult.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSaveImportResult.Image = My.Resources.Resources.Save32
        Me.tsbSaveImportResult.Name = "tsbSaveImportResult"
        '
        'ToolStripLabel7
        '
        resources.ApplyResources(Me.ToolStripLabel7, "ToolStripLabel7")
        Me.ToolStripLabel7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        '
        'lblCountFail
        '
        resources.ApplyResources(Me.lblCountFail, "lblCountFail")
        Me.lblCountFail.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblCountFail.Name = "lblCountFail"
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripLabel2
        '
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'lblcountSuccess
        '
        resources.ApplyResources(Me.lblcountSuccess, "lblcountSuccess")
        Me.lblcountSuccess.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblcountSuccess.Name = "lblcountSuccess"
        '
        'ToolStripLabel3
        '
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripLabel4
        '
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        Me.ToolStripLabel4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        '
        'lbltotal
        '
        resources.ApplyResources(Me.lbltotal, "lbltotal")
        Me.lbltotal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lbltotal.Name = "lbltotal"
        '
        'ToolStripLabel6
        '
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        Me.ToolStripLabel6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        '
        'tsbClear
        '
        resources.ApplyResources(Me.tsbClear, "tsbClear")
        Me.tsbClear.ForeColor = System.Drawing.Color.DimGray
        Me.tsbClear.Image = My.Resources.Resources.FormClear
        Me.tsbClear.Name = "tsbClear"
        '
        'ToolStripSeparator3
        '
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'tsbreload
        '
        resources.ApplyResources(Me.tsbreload, "tsbreload")
        Me.tsbreload.ForeColor = System.Drawing.Color.DimGray
        Me.tsbreload.Image = My.Resources.Resources.Refresh32
        Me.tsbreload.Name = "tsbreload"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.rbtfixDuedate, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpNewduedate, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtOldnewdate, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtNewduedate, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'rbtfixDuedate
        '
        resources.ApplyResources(Me.rbtfixDuedate, "rbtfixDuedate")
        Me.rbtfixDuedate.Name = "rbtfixDuedate"
        Me.rbtfixDuedate.UseVisualStyleBackColor = True
        '
        'dtpNewduedate
        '
        resources.ApplyResources(Me.dtpNewduedate, "dtpNewduedate")
        Me.dtpNewduedate.Name = "dtpNewduedate"
        '
        'rbtOldnewdate
        '
        resources.ApplyResources(Me.rbtOldnewdate, "rbtOldnewdate")
        Me.TableLayoutPanel1.SetColumnSpan(Me.rbtOldnewdate, 2)
        Me.rbtOldnewdate.Name = "rbtOldnewdate"
        Me.rbtOldnewdate.UseVisualStyleBackColor = True
        '
        'rbtNewduedate
        '
        resources.ApplyResources(Me.rbtNewduedate, "rbtNewduedate")
        Me.rbtNewduedate.Checked = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.rbtNewduedate, 2)
        Me.rbtNewduedate.Name = "rbtNewduedate"
        Me.rbtNewduedate.TabStop = True
        Me.rbtNewduedate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.NullValue = resources.GetObject("DataGridViewCellStyle31.NullValue")
        DataGridViewCellStyle41.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.GridEdit16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.NullValue = resources.GetObject("DataGridViewCellStyle32.NullValue")
        DataGridViewCellStyle42.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle42
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        '
        'FrmCirOffLineImport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirOffLineImport"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvImportresult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvBorrow As System.Windows.Forms.DataGridView
    Friend WithEvents rbtNewduedate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOldnewdate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtfixDuedate As System.Windows.Forms.RadioButton
    Friend WithEvents dtpNewduedate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsbSaveImportResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblCountFail As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblcountSuccess As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDisplayCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDisplayDueDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficerid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckouttime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColFree As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgvImportresult As System.Windows.Forms.DataGridView
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbreload As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrpatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrpatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrtitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrcheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrofficer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colimpresult As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn4 As System.Windows.Forms.DataGridViewImageColumn
End Class
