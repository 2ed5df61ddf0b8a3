<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOInventory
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOInventory))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvCase = New System.Windows.Forms.DataGridView()
        Me.ColCChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColCMap = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCHor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCVer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCQR = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCNext = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.tscCLocation = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tscCFloor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbCDel = New System.Windows.Forms.ToolStripButton()
        Me.dgvFloor = New System.Windows.Forms.DataGridView()
        Me.ColFChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColFName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFNext = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tscFLocation = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbFDel = New System.Windows.Forms.ToolStripButton()
        Me.dgvShelf = New System.Windows.Forms.DataGridView()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.tscSLocation = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.tscSFloor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscSCase = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbSDel = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgvIndex = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColShelfName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCollection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColItemClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCnStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCnEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColProgress = New BelsaVik.DataGridViewProgressColumn(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.tsbStartIndex = New System.Windows.Forms.ToolStripButton()
        Me.tslIndexNote = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bgwAddIndex = New System.ComponentModel.BackgroundWorker()
        Me.bgwLoadData = New System.ComponentModel.BackgroundWorker()
        Me.ColSChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSIndex = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSCnStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSCnEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSItem = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSQR = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvCase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dgvFloor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvShelf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dgvCase
        '
        Me.dgvCase.AllowUserToAddRows = False
        Me.dgvCase.AllowUserToDeleteRows = False
        Me.dgvCase.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCase.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvCase.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvCase.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvCase.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvCase.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvCase.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCase.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCChk, Me.ColCMap, Me.ColCName, Me.ColCHor, Me.ColCVer, Me.ColCEdit, Me.ColCDel, Me.ColCQR, Me.ColCNext})
        resources.ApplyResources(Me.dgvCase, "dgvCase")
        Me.dgvCase.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvCase.MultiSelect = False
        Me.dgvCase.Name = "dgvCase"
        Me.dgvCase.RowHeadersVisible = False
        Me.dgvCase.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ColCChk
        '
        Me.ColCChk.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColCChk.FalseValue = "False"
        resources.ApplyResources(Me.ColCChk, "ColCChk")
        Me.ColCChk.Name = "ColCChk"
        Me.ColCChk.TrueValue = "True"
        '
        'ColCMap
        '
        Me.ColCMap.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = resources.GetObject("DataGridViewCellStyle9.NullValue")
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(2)
        Me.ColCMap.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColCMap, "ColCMap")
        Me.ColCMap.Name = "ColCMap"
        '
        'ColCName
        '
        Me.ColCName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCName.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColCName, "ColCName")
        Me.ColCName.Name = "ColCName"
        Me.ColCName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCHor
        '
        Me.ColCHor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCHor.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ColCHor, "ColCHor")
        Me.ColCHor.Name = "ColCHor"
        Me.ColCHor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCVer
        '
        Me.ColCVer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCVer.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ColCVer, "ColCVer")
        Me.ColCVer.Name = "ColCVer"
        Me.ColCVer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCEdit
        '
        Me.ColCEdit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.NullValue = resources.GetObject("DataGridViewCellStyle13.NullValue")
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(2)
        Me.ColCEdit.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ColCEdit, "ColCEdit")
        Me.ColCEdit.Image = CType(resources.GetObject("ColCEdit.Image"), System.Drawing.Image)
        Me.ColCEdit.Name = "ColCEdit"
        '
        'ColCDel
        '
        Me.ColCDel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.NullValue = resources.GetObject("DataGridViewCellStyle14.NullValue")
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(2)
        Me.ColCDel.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.ColCDel, "ColCDel")
        Me.ColCDel.Image = CType(resources.GetObject("ColCDel.Image"), System.Drawing.Image)
        Me.ColCDel.Name = "ColCDel"
        '
        'ColCQR
        '
        Me.ColCQR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = resources.GetObject("DataGridViewCellStyle15.NullValue")
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(2)
        Me.ColCQR.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.ColCQR, "ColCQR")
        Me.ColCQR.Image = CType(resources.GetObject("ColCQR.Image"), System.Drawing.Image)
        Me.ColCQR.Name = "ColCQR"
        '
        'ColCNext
        '
        Me.ColCNext.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.NullValue = resources.GetObject("DataGridViewCellStyle16.NullValue")
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(2)
        Me.ColCNext.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.ColCNext, "ColCNext")
        Me.ColCNext.Image = CType(resources.GetObject("ColCNext.Image"), System.Drawing.Image)
        Me.ColCNext.Name = "ColCNext"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel5, Me.tscCLocation, Me.ToolStripLabel2, Me.tscCFloor, Me.ToolStripSeparator2, Me.tsbCAdd, Me.tsbCDel})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        '
        'tscCLocation
        '
        Me.tscCLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscCLocation, "tscCLocation")
        Me.tscCLocation.Name = "tscCLocation"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'tscCFloor
        '
        Me.tscCFloor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscCFloor, "tscCFloor")
        Me.tscCFloor.Name = "tscCFloor"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tsbCAdd
        '
        Me.tsbCAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbCAdd, "tsbCAdd")
        Me.tsbCAdd.Name = "tsbCAdd"
        '
        'tsbCDel
        '
        Me.tsbCDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbCDel, "tsbCDel")
        Me.tsbCDel.Name = "tsbCDel"
        '
        'dgvFloor
        '
        Me.dgvFloor.AllowUserToAddRows = False
        Me.dgvFloor.AllowUserToDeleteRows = False
        Me.dgvFloor.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvFloor.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFloor.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvFloor.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvFloor.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvFloor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFloor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFloor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFChk, Me.ColFName, Me.ColFDesc, Me.ColFEdit, Me.ColFDel, Me.ColFNext})
        resources.ApplyResources(Me.dgvFloor, "dgvFloor")
        Me.dgvFloor.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvFloor.MultiSelect = False
        Me.dgvFloor.Name = "dgvFloor"
        Me.dgvFloor.RowHeadersVisible = False
        Me.dgvFloor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ColFChk
        '
        Me.ColFChk.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColFChk.FalseValue = "False"
        resources.ApplyResources(Me.ColFChk, "ColFChk")
        Me.ColFChk.Name = "ColFChk"
        Me.ColFChk.TrueValue = "True"
        '
        'ColFName
        '
        Me.ColFName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColFName, "ColFName")
        Me.ColFName.Name = "ColFName"
        Me.ColFName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColFDesc
        '
        Me.ColFDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColFDesc.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColFDesc, "ColFDesc")
        Me.ColFDesc.Name = "ColFDesc"
        Me.ColFDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColFEdit
        '
        Me.ColFEdit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = resources.GetObject("DataGridViewCellStyle4.NullValue")
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.ColFEdit.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColFEdit, "ColFEdit")
        Me.ColFEdit.Image = CType(resources.GetObject("ColFEdit.Image"), System.Drawing.Image)
        Me.ColFEdit.Name = "ColFEdit"
        '
        'ColFDel
        '
        Me.ColFDel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = resources.GetObject("DataGridViewCellStyle5.NullValue")
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2)
        Me.ColFDel.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColFDel, "ColFDel")
        Me.ColFDel.Image = CType(resources.GetObject("ColFDel.Image"), System.Drawing.Image)
        Me.ColFDel.Name = "ColFDel"
        '
        'ColFNext
        '
        Me.ColFNext.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = resources.GetObject("DataGridViewCellStyle6.NullValue")
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(2)
        Me.ColFNext.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColFNext, "ColFNext")
        Me.ColFNext.Image = CType(resources.GetObject("ColFNext.Image"), System.Drawing.Image)
        Me.ColFNext.Name = "ColFNext"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.tscFLocation, Me.ToolStripSeparator3, Me.tsbFAdd, Me.tsbFDel})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'tscFLocation
        '
        Me.tscFLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscFLocation, "tscFLocation")
        Me.tscFLocation.Name = "tscFLocation"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tsbFAdd
        '
        Me.tsbFAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbFAdd, "tsbFAdd")
        Me.tsbFAdd.Name = "tsbFAdd"
        '
        'tsbFDel
        '
        Me.tsbFDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbFDel, "tsbFDel")
        Me.tsbFDel.Name = "tsbFDel"
        '
        'dgvShelf
        '
        Me.dgvShelf.AllowUserToAddRows = False
        Me.dgvShelf.AllowUserToDeleteRows = False
        Me.dgvShelf.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvShelf.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvShelf.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvShelf.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvShelf.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvShelf.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvShelf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvShelf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSChk, Me.ColSIndex, Me.ColSName, Me.ColSCnStart, Me.ColSCnEnd, Me.ColSEdit, Me.ColSDel, Me.ColSItem, Me.ColSQR})
        resources.ApplyResources(Me.dgvShelf, "dgvShelf")
        Me.dgvShelf.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvShelf.Name = "dgvShelf"
        Me.dgvShelf.RowHeadersVisible = False
        Me.dgvShelf.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6, Me.tscSLocation, Me.ToolStripLabel7, Me.tscSFloor, Me.ToolStripLabel1, Me.tscSCase, Me.ToolStripSeparator1, Me.tsbSAdd, Me.tsbSDel})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        '
        'tscSLocation
        '
        Me.tscSLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscSLocation, "tscSLocation")
        Me.tscSLocation.Name = "tscSLocation"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        resources.ApplyResources(Me.ToolStripLabel7, "ToolStripLabel7")
        '
        'tscSFloor
        '
        Me.tscSFloor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscSFloor, "tscSFloor")
        Me.tscSFloor.Name = "tscSFloor"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'tscSCase
        '
        Me.tscSCase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscSCase, "tscSCase")
        Me.tscSCase.Name = "tscSCase"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbSAdd
        '
        Me.tsbSAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbSAdd, "tsbSAdd")
        Me.tsbSAdd.Name = "tsbSAdd"
        '
        'tsbSDel
        '
        Me.tsbSDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbSDel, "tsbSDel")
        Me.tsbSDel.Name = "tsbSDel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvFloor)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvCase)
        Me.TabPage2.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvShelf)
        Me.TabPage3.Controls.Add(Me.ToolStrip3)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvIndex)
        Me.TabPage4.Controls.Add(Me.ToolStrip4)
        Me.TabPage4.Controls.Add(Me.ToolStrip5)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvIndex
        '
        Me.dgvIndex.AllowUserToAddRows = False
        Me.dgvIndex.AllowUserToDeleteRows = False
        Me.dgvIndex.AllowUserToResizeRows = False
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvIndex.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvIndex.AutoGenerateColumns = False
        Me.dgvIndex.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvIndex.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvIndex.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvIndex.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.dgvIndex.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIndex.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColShelfName, Me.ColCollection, Me.ColItemClass, Me.ColCnStart, Me.ColCnEnd, Me.ColStatus, Me.ColProgress})
        Me.dgvIndex.DataSource = Me.BindingSource1
        resources.ApplyResources(Me.dgvIndex, "dgvIndex")
        Me.dgvIndex.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvIndex.Name = "dgvIndex"
        Me.dgvIndex.RowHeadersVisible = False
        Me.dgvIndex.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColShelfName
        '
        Me.ColShelfName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColShelfName, "ColShelfName")
        Me.ColShelfName.Name = "ColShelfName"
        Me.ColShelfName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCollection
        '
        Me.ColCollection.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColCollection, "ColCollection")
        Me.ColCollection.Name = "ColCollection"
        Me.ColCollection.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColItemClass
        '
        Me.ColItemClass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColItemClass, "ColItemClass")
        Me.ColItemClass.Name = "ColItemClass"
        Me.ColItemClass.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCnStart
        '
        Me.ColCnStart.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColCnStart, "ColCnStart")
        Me.ColCnStart.Name = "ColCnStart"
        Me.ColCnStart.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCnEnd
        '
        Me.ColCnEnd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColCnEnd, "ColCnEnd")
        Me.ColCnEnd.Name = "ColCnEnd"
        Me.ColCnEnd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColStatus
        '
        Me.ColStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColStatus, "ColStatus")
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColProgress
        '
        resources.ApplyResources(Me.ColProgress, "ColProgress")
        Me.ColProgress.Maximum = 100
        Me.ColProgress.Mimimum = 0
        Me.ColProgress.Name = "ColProgress"
        Me.ColProgress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbStartIndex, Me.tslIndexNote})
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbStartIndex
        '
        resources.ApplyResources(Me.tsbStartIndex, "tsbStartIndex")
        Me.tsbStartIndex.ForeColor = System.Drawing.Color.DimGray
        Me.tsbStartIndex.Name = "tsbStartIndex"
        '
        'tslIndexNote
        '
        Me.tslIndexNote.ForeColor = System.Drawing.Color.OrangeRed
        Me.tslIndexNote.Name = "tslIndexNote"
        resources.ApplyResources(Me.tslIndexNote, "tslIndexNote")
        '
        'ToolStrip5
        '
        resources.ApplyResources(Me.ToolStrip5, "ToolStrip5")
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslAllPage, Me.tstPageNo, Me.tsbPrev, Me.tsbFirst})
        Me.ToolStrip5.Name = "ToolStrip5"
        '
        'tsbLast
        '
        Me.tsbLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbLast, "tsbLast")
        Me.tsbLast.Name = "tsbLast"
        '
        'tsbNext
        '
        Me.tsbNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext, "tsbNext")
        Me.tsbNext.Name = "tsbNext"
        '
        'tslAllPage
        '
        resources.ApplyResources(Me.tslAllPage, "tslAllPage")
        Me.tslAllPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslAllPage.Name = "tslAllPage"
        Me.tslAllPage.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        '
        'tstPageNo
        '
        resources.ApplyResources(Me.tstPageNo, "tstPageNo")
        Me.tstPageNo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstPageNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstPageNo.Name = "tstPageNo"
        '
        'tsbPrev
        '
        Me.tsbPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbPrev, "tsbPrev")
        Me.tsbPrev.Name = "tsbPrev"
        '
        'tsbFirst
        '
        Me.tsbFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst, "tsbFirst")
        Me.tsbFirst.Name = "tsbFirst"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'bgwAddIndex
        '
        Me.bgwAddIndex.WorkerReportsProgress = True
        Me.bgwAddIndex.WorkerSupportsCancellation = True
        '
        'bgwLoadData
        '
        Me.bgwLoadData.WorkerReportsProgress = True
        Me.bgwLoadData.WorkerSupportsCancellation = True
        '
        'ColSChk
        '
        Me.ColSChk.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColSChk.FalseValue = "False"
        resources.ApplyResources(Me.ColSChk, "ColSChk")
        Me.ColSChk.Name = "ColSChk"
        Me.ColSChk.TrueValue = "True"
        '
        'ColSIndex
        '
        Me.ColSIndex.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.NullValue = resources.GetObject("DataGridViewCellStyle19.NullValue")
        DataGridViewCellStyle19.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSIndex.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.ColSIndex, "ColSIndex")
        Me.ColSIndex.Name = "ColSIndex"
        '
        'ColSName
        '
        Me.ColSName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSName.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.ColSName, "ColSName")
        Me.ColSName.Name = "ColSName"
        Me.ColSName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSCnStart
        '
        resources.ApplyResources(Me.ColSCnStart, "ColSCnStart")
        Me.ColSCnStart.Name = "ColSCnStart"
        Me.ColSCnStart.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSCnEnd
        '
        resources.ApplyResources(Me.ColSCnEnd, "ColSCnEnd")
        Me.ColSCnEnd.Name = "ColSCnEnd"
        Me.ColSCnEnd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSEdit
        '
        Me.ColSEdit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.NullValue = resources.GetObject("DataGridViewCellStyle21.NullValue")
        DataGridViewCellStyle21.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSEdit.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.ColSEdit, "ColSEdit")
        Me.ColSEdit.Image = CType(resources.GetObject("ColSEdit.Image"), System.Drawing.Image)
        Me.ColSEdit.Name = "ColSEdit"
        '
        'ColSDel
        '
        Me.ColSDel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.NullValue = resources.GetObject("DataGridViewCellStyle22.NullValue")
        DataGridViewCellStyle22.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSDel.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.ColSDel, "ColSDel")
        Me.ColSDel.Image = CType(resources.GetObject("ColSDel.Image"), System.Drawing.Image)
        Me.ColSDel.Name = "ColSDel"
        '
        'ColSItem
        '
        Me.ColSItem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.NullValue = resources.GetObject("DataGridViewCellStyle23.NullValue")
        DataGridViewCellStyle23.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSItem.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.ColSItem, "ColSItem")
        Me.ColSItem.Image = CType(resources.GetObject("ColSItem.Image"), System.Drawing.Image)
        Me.ColSItem.Name = "ColSItem"
        '
        'ColSQR
        '
        Me.ColSQR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.NullValue = resources.GetObject("DataGridViewCellStyle24.NullValue")
        DataGridViewCellStyle24.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSQR.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.ColSQR, "ColSQR")
        Me.ColSQR.Image = CType(resources.GetObject("ColSQR.Image"), System.Drawing.Image)
        Me.ColSQR.Name = "ColSQR"
        '
        'FrmPOInventory
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPOInventory"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvCase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dgvFloor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvShelf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.dgvIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvFloor As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbFAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvCase As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbCAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvShelf As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscSCase As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscCFloor As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscFLocation As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbStartIndex As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvIndex As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tslIndexNote As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscCLocation As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscSLocation As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscSFloor As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents bgwAddIndex As System.ComponentModel.BackgroundWorker
    Friend WithEvents ColCChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColCMap As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCHor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCVer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCQR As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCNext As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents bgwLoadData As System.ComponentModel.BackgroundWorker
    Friend WithEvents ColFChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColFName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColFDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColFNext As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColShelfName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCollection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItemClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCnStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCnEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColProgress As BelsaVik.DataGridViewProgressColumn
    Friend WithEvents ColSChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColSIndex As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSCnStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSCnEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSItem As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSQR As System.Windows.Forms.DataGridViewImageColumn
End Class
