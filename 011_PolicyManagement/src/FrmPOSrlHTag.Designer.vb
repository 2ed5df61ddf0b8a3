<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOSrlHTag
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOSrlHTag))
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.grbHIndicator = New System.Windows.Forms.GroupBox()
        Me.dgvHIndicator = New System.Windows.Forms.DataGridView()
        Me.ColHIChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColHINo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHICode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHIDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHIEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColHIDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.tsbHIAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbHIDel = New System.Windows.Forms.ToolStripButton()
        Me.grbHTag = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tspBottom = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvHTag = New System.Windows.Forms.DataGridView()
        Me.ColHTChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColHTID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHTDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHTRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHTEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColHTDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbHTAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbHTDel = New System.Windows.Forms.ToolStripButton()
        Me.tsbHTprint = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grbHSubfield = New System.Windows.Forms.GroupBox()
        Me.dgvHSubfield = New System.Windows.Forms.DataGridView()
        Me.ColHSChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColHSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHSDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHSRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHSEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColHSDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.tsbHSAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbHSDel = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        Me.grbHIndicator.SuspendLayout()
        CType(Me.dgvHIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip6.SuspendLayout()
        Me.grbHTag.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tspBottom.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvHTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbHSubfield.SuspendLayout()
        CType(Me.dgvHSubfield, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbHTag)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'miniToolStrip
        '
        resources.ApplyResources(Me.miniToolStrip, "miniToolStrip")
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.miniToolStrip.Name = "miniToolStrip"
        '
        'grbHIndicator
        '
        Me.grbHIndicator.Controls.Add(Me.dgvHIndicator)
        Me.grbHIndicator.Controls.Add(Me.ToolStrip6)
        resources.ApplyResources(Me.grbHIndicator, "grbHIndicator")
        Me.grbHIndicator.Name = "grbHIndicator"
        Me.grbHIndicator.TabStop = False
        '
        'dgvHIndicator
        '
        Me.dgvHIndicator.AllowUserToAddRows = False
        Me.dgvHIndicator.AllowUserToDeleteRows = False
        Me.dgvHIndicator.AllowUserToOrderColumns = True
        Me.dgvHIndicator.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHIndicator.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvHIndicator.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHIndicator.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHIndicator.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvHIndicator.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHIndicator.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHIChk, Me.ColHINo, Me.ColHICode, Me.ColHIDesc, Me.ColHIEdit, Me.ColHIDel})
        resources.ApplyResources(Me.dgvHIndicator, "dgvHIndicator")
        Me.dgvHIndicator.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHIndicator.MultiSelect = False
        Me.dgvHIndicator.Name = "dgvHIndicator"
        Me.dgvHIndicator.RowHeadersVisible = False
        Me.dgvHIndicator.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHIChk
        '
        Me.ColHIChk.FalseValue = "False"
        Me.ColHIChk.Frozen = True
        resources.ApplyResources(Me.ColHIChk, "ColHIChk")
        Me.ColHIChk.Name = "ColHIChk"
        Me.ColHIChk.TrueValue = "True"
        '
        'ColHINo
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColHINo.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.ColHINo, "ColHINo")
        Me.ColHINo.Name = "ColHINo"
        Me.ColHINo.ReadOnly = True
        '
        'ColHICode
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColHICode.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.ColHICode, "ColHICode")
        Me.ColHICode.Name = "ColHICode"
        Me.ColHICode.ReadOnly = True
        '
        'ColHIDesc
        '
        Me.ColHIDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColHIDesc.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.ColHIDesc, "ColHIDesc")
        Me.ColHIDesc.Name = "ColHIDesc"
        Me.ColHIDesc.ReadOnly = True
        '
        'ColHIEdit
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = CType(resources.GetObject("DataGridViewCellStyle13.NullValue"), Object)
        Me.ColHIEdit.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColHIEdit, "ColHIEdit")
        Me.ColHIEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColHIEdit.Name = "ColHIEdit"
        '
        'ColHIDel
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = CType(resources.GetObject("DataGridViewCellStyle14.NullValue"), Object)
        Me.ColHIDel.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColHIDel, "ColHIDel")
        Me.ColHIDel.Image = My.Resources.Resources.GridDelete16
        Me.ColHIDel.Name = "ColHIDel"
        '
        'ToolStrip6
        '
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHIAdd, Me.tsbHIDel})
        resources.ApplyResources(Me.ToolStrip6, "ToolStrip6")
        Me.ToolStrip6.Name = "ToolStrip6"
        '
        'tsbHIAdd
        '
        resources.ApplyResources(Me.tsbHIAdd, "tsbHIAdd")
        Me.tsbHIAdd.Image = My.Resources.Resources.Add24
        Me.tsbHIAdd.Name = "tsbHIAdd"
        '
        'tsbHIDel
        '
        resources.ApplyResources(Me.tsbHIDel, "tsbHIDel")
        Me.tsbHIDel.Image = My.Resources.Resources.Delete24
        Me.tsbHIDel.Name = "tsbHIDel"
        '
        'grbHTag
        '
        Me.grbHTag.Controls.Add(Me.Panel1)
        Me.grbHTag.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.grbHTag, "grbHTag")
        Me.grbHTag.Name = "grbHTag"
        Me.grbHTag.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.tspBottom)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'tspBottom
        '
        resources.ApplyResources(Me.tspBottom, "tspBottom")
        Me.tspBottom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspBottom.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslAllPage, Me.tstPageNo, Me.tsbPrev, Me.tsbFirst})
        Me.tspBottom.Name = "tspBottom"
        Me.tspBottom.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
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
        Me.tslAllPage.BackColor = System.Drawing.SystemColors.Control
        Me.tslAllPage.Name = "tslAllPage"
        Me.tslAllPage.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        '
        'tstPageNo
        '
        Me.tstPageNo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tstPageNo, "tstPageNo")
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvHTag)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvHTag
        '
        Me.dgvHTag.AllowUserToAddRows = False
        Me.dgvHTag.AllowUserToDeleteRows = False
        Me.dgvHTag.AllowUserToOrderColumns = True
        Me.dgvHTag.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvHTag.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvHTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHTChk, Me.ColHTID, Me.ColHTDesc, Me.ColHTRepeat, Me.ColHTEdit, Me.ColHTDel})
        resources.ApplyResources(Me.dgvHTag, "dgvHTag")
        Me.dgvHTag.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHTag.MultiSelect = False
        Me.dgvHTag.Name = "dgvHTag"
        Me.dgvHTag.RowHeadersVisible = False
        Me.dgvHTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHTChk
        '
        Me.ColHTChk.FalseValue = "False"
        resources.ApplyResources(Me.ColHTChk, "ColHTChk")
        Me.ColHTChk.Name = "ColHTChk"
        Me.ColHTChk.TrueValue = "True"
        '
        'ColHTID
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColHTID.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColHTID, "ColHTID")
        Me.ColHTID.Name = "ColHTID"
        Me.ColHTID.ReadOnly = True
        '
        'ColHTDesc
        '
        Me.ColHTDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColHTDesc.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColHTDesc, "ColHTDesc")
        Me.ColHTDesc.Name = "ColHTDesc"
        Me.ColHTDesc.ReadOnly = True
        '
        'ColHTRepeat
        '
        resources.ApplyResources(Me.ColHTRepeat, "ColHTRepeat")
        Me.ColHTRepeat.Name = "ColHTRepeat"
        Me.ColHTRepeat.ReadOnly = True
        '
        'ColHTEdit
        '
        resources.ApplyResources(Me.ColHTEdit, "ColHTEdit")
        Me.ColHTEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColHTEdit.Name = "ColHTEdit"
        '
        'ColHTDel
        '
        resources.ApplyResources(Me.ColHTDel, "ColHTDel")
        Me.ColHTDel.Image = My.Resources.Resources.GridDelete16
        Me.ColHTDel.Name = "ColHTDel"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHTAdd, Me.tsbHTDel, Me.tsbHTprint})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbHTAdd
        '
        resources.ApplyResources(Me.tsbHTAdd, "tsbHTAdd")
        Me.tsbHTAdd.Image = My.Resources.Resources.Add24
        Me.tsbHTAdd.Name = "tsbHTAdd"
        '
        'tsbHTDel
        '
        resources.ApplyResources(Me.tsbHTDel, "tsbHTDel")
        Me.tsbHTDel.Image = My.Resources.Resources.Delete24
        Me.tsbHTDel.Name = "tsbHTDel"
        '
        'tsbHTprint
        '
        Me.tsbHTprint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbHTprint, "tsbHTprint")
        Me.tsbHTprint.Image = My.Resources.Resources.Print24x24
        Me.tsbHTprint.Name = "tsbHTprint"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.grbHSubfield, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grbHIndicator, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'grbHSubfield
        '
        Me.grbHSubfield.Controls.Add(Me.dgvHSubfield)
        Me.grbHSubfield.Controls.Add(Me.ToolStrip4)
        resources.ApplyResources(Me.grbHSubfield, "grbHSubfield")
        Me.grbHSubfield.Name = "grbHSubfield"
        Me.grbHSubfield.TabStop = False
        '
        'dgvHSubfield
        '
        Me.dgvHSubfield.AllowUserToAddRows = False
        Me.dgvHSubfield.AllowUserToDeleteRows = False
        Me.dgvHSubfield.AllowUserToOrderColumns = True
        Me.dgvHSubfield.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHSubfield.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvHSubfield.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHSubfield.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHSubfield.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHSubfield.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHSChk, Me.ColHSID, Me.ColHSDesc, Me.ColHSRepeat, Me.ColHSEdit, Me.ColHSDel})
        resources.ApplyResources(Me.dgvHSubfield, "dgvHSubfield")
        Me.dgvHSubfield.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHSubfield.MultiSelect = False
        Me.dgvHSubfield.Name = "dgvHSubfield"
        Me.dgvHSubfield.RowHeadersVisible = False
        Me.dgvHSubfield.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHSChk
        '
        Me.ColHSChk.FalseValue = "False"
        resources.ApplyResources(Me.ColHSChk, "ColHSChk")
        Me.ColHSChk.Name = "ColHSChk"
        Me.ColHSChk.TrueValue = "True"
        '
        'ColHSID
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColHSID.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColHSID, "ColHSID")
        Me.ColHSID.Name = "ColHSID"
        Me.ColHSID.ReadOnly = True
        '
        'ColHSDesc
        '
        Me.ColHSDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColHSDesc, "ColHSDesc")
        Me.ColHSDesc.Name = "ColHSDesc"
        Me.ColHSDesc.ReadOnly = True
        '
        'ColHSRepeat
        '
        resources.ApplyResources(Me.ColHSRepeat, "ColHSRepeat")
        Me.ColHSRepeat.Name = "ColHSRepeat"
        Me.ColHSRepeat.ReadOnly = True
        '
        'ColHSEdit
        '
        resources.ApplyResources(Me.ColHSEdit, "ColHSEdit")
        Me.ColHSEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColHSEdit.Name = "ColHSEdit"
        '
        'ColHSDel
        '
        resources.ApplyResources(Me.ColHSDel, "ColHSDel")
        Me.ColHSDel.Image = My.Resources.Resources.GridDelete16
        Me.ColHSDel.Name = "ColHSDel"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHSAdd, Me.tsbHSDel})
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'tsbHSAdd
        '
        resources.ApplyResources(Me.tsbHSAdd, "tsbHSAdd")
        Me.tsbHSAdd.Image = My.Resources.Resources.Add24
        Me.tsbHSAdd.Name = "tsbHSAdd"
        '
        'tsbHSDel
        '
        resources.ApplyResources(Me.tsbHSDel, "tsbHSDel")
        Me.tsbHSDel.Image = My.Resources.Resources.Delete24
        Me.tsbHSDel.Name = "tsbHSDel"
        '
        'FrmPOSrlHTag
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPOSrlHTag"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.grbHIndicator.ResumeLayout(False)
        Me.grbHIndicator.PerformLayout()
        CType(Me.dgvHIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.grbHTag.ResumeLayout(False)
        Me.grbHTag.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tspBottom.ResumeLayout(False)
        Me.tspBottom.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvHTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grbHSubfield.ResumeLayout(False)
        Me.grbHSubfield.PerformLayout()
        CType(Me.dgvHSubfield, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents grbHTag As System.Windows.Forms.GroupBox
    Friend WithEvents dgvHTag As System.Windows.Forms.DataGridView
    Friend WithEvents ColTChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbHTAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHTDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHTprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grbHSubfield As System.Windows.Forms.GroupBox
    Friend WithEvents dgvHSubfield As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbHSAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHSDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents grbHIndicator As System.Windows.Forms.GroupBox
    Friend WithEvents dgvHIndicator As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip6 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbHIAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHIDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColHTChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColHTID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHTDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHTRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHTEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColHTDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColHIChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColHINo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHICode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHIDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHIEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColHIDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ColHSChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColHSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHSDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHSRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHSEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColHSDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tspBottom As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
End Class
