<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOBib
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOBib))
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
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbTag = New System.Windows.Forms.GroupBox()
        Me.dgvTag = New System.Windows.Forms.DataGridView()
        Me.ColTChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColTID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMerge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColTDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbTAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbTDel = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grbIndicator = New System.Windows.Forms.GroupBox()
        Me.dgvIndicator = New System.Windows.Forms.DataGridView()
        Me.ColIChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColINo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColICode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColIDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbIAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbIDel = New System.Windows.Forms.ToolStripButton()
        Me.grbSubfield = New System.Windows.Forms.GroupBox()
        Me.dgvSubfield = New System.Windows.Forms.DataGridView()
        Me.ColSChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbSAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbSDel = New System.Windows.Forms.ToolStripButton()
        Me.tsbFilter = New System.Windows.Forms.ToolStripButton()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        Me.grbTag.SuspendLayout()
        CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbIndicator.SuspendLayout()
        CType(Me.dgvIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.grbSubfield.SuspendLayout()
        CType(Me.dgvSubfield, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grbTag
        '
        Me.grbTag.Controls.Add(Me.dgvTag)
        Me.grbTag.Controls.Add(Me.ToolStrip4)
        Me.grbTag.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.grbTag, "grbTag")
        Me.grbTag.Name = "grbTag"
        Me.TableLayoutPanel1.SetRowSpan(Me.grbTag, 2)
        Me.grbTag.TabStop = False
        '
        'dgvTag
        '
        Me.dgvTag.AllowUserToAddRows = False
        Me.dgvTag.AllowUserToDeleteRows = False
        Me.dgvTag.AllowUserToOrderColumns = True
        Me.dgvTag.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTag.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTChk, Me.ColTID, Me.ColTDesc, Me.ColTRepeat, Me.ColMerge, Me.ColTEdit, Me.ColTDel})
        resources.ApplyResources(Me.dgvTag, "dgvTag")
        Me.dgvTag.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvTag.MultiSelect = False
        Me.dgvTag.Name = "dgvTag"
        Me.dgvTag.RowHeadersVisible = False
        Me.dgvTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColTChk
        '
        Me.ColTChk.FalseValue = "False"
        resources.ApplyResources(Me.ColTChk, "ColTChk")
        Me.ColTChk.Name = "ColTChk"
        Me.ColTChk.TrueValue = "True"
        '
        'ColTID
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColTID.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColTID, "ColTID")
        Me.ColTID.Name = "ColTID"
        Me.ColTID.ReadOnly = True
        '
        'ColTDesc
        '
        Me.ColTDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTDesc.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColTDesc, "ColTDesc")
        Me.ColTDesc.Name = "ColTDesc"
        Me.ColTDesc.ReadOnly = True
        '
        'ColTRepeat
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColTRepeat.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColTRepeat, "ColTRepeat")
        Me.ColTRepeat.Name = "ColTRepeat"
        Me.ColTRepeat.ReadOnly = True
        '
        'ColMerge
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColMerge.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColMerge, "ColMerge")
        Me.ColMerge.Name = "ColMerge"
        Me.ColMerge.ReadOnly = True
        '
        'ColTEdit
        '
        resources.ApplyResources(Me.ColTEdit, "ColTEdit")
        Me.ColTEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColTEdit.Name = "ColTEdit"
        '
        'ColTDel
        '
        resources.ApplyResources(Me.ColTDel, "ColTDel")
        Me.ColTDel.Image = My.Resources.Resources.GridDelete16
        Me.ColTDel.Name = "ColTDel"
        '
        'ToolStrip4
        '
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslAllPage, Me.tstPageNo, Me.tsbPrev, Me.tsbFirst})
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbLast
        '
        Me.tsbLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbLast, "tsbLast")
        Me.tsbLast.Image = My.Resources.Resources.rightarrow2
        Me.tsbLast.Name = "tsbLast"
        '
        'tsbNext
        '
        Me.tsbNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext, "tsbNext")
        Me.tsbNext.Image = My.Resources.Resources.rightarrow1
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
        Me.tstPageNo.Name = "tstPageNo"
        '
        'tsbPrev
        '
        Me.tsbPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbPrev, "tsbPrev")
        Me.tsbPrev.Image = My.Resources.Resources.leftarrow1
        Me.tsbPrev.Name = "tsbPrev"
        '
        'tsbFirst
        '
        Me.tsbFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst, "tsbFirst")
        Me.tsbFirst.Image = My.Resources.Resources.leftarrow2
        Me.tsbFirst.Name = "tsbFirst"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbTAdd, Me.tsbTDel, Me.tsbClear, Me.tsbFilter})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbTAdd
        '
        resources.ApplyResources(Me.tsbTAdd, "tsbTAdd")
        Me.tsbTAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbTAdd.Name = "tsbTAdd"
        '
        'tsbTDel
        '
        resources.ApplyResources(Me.tsbTDel, "tsbTDel")
        Me.tsbTDel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbTDel.Name = "tsbTDel"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.grbTag, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grbIndicator, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grbSubfield, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'grbIndicator
        '
        Me.grbIndicator.Controls.Add(Me.dgvIndicator)
        Me.grbIndicator.Controls.Add(Me.ToolStrip3)
        resources.ApplyResources(Me.grbIndicator, "grbIndicator")
        Me.grbIndicator.Name = "grbIndicator"
        Me.grbIndicator.TabStop = False
        '
        'dgvIndicator
        '
        Me.dgvIndicator.AllowUserToAddRows = False
        Me.dgvIndicator.AllowUserToDeleteRows = False
        Me.dgvIndicator.AllowUserToOrderColumns = True
        Me.dgvIndicator.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIndicator.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvIndicator.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIndicator.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvIndicator.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIndicator.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColIChk, Me.ColINo, Me.ColICode, Me.ColIDesc, Me.ColIEdit, Me.ColIDel})
        resources.ApplyResources(Me.dgvIndicator, "dgvIndicator")
        Me.dgvIndicator.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvIndicator.MultiSelect = False
        Me.dgvIndicator.Name = "dgvIndicator"
        Me.dgvIndicator.RowHeadersVisible = False
        Me.dgvIndicator.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColIChk
        '
        Me.ColIChk.FalseValue = "False"
        Me.ColIChk.Frozen = True
        resources.ApplyResources(Me.ColIChk, "ColIChk")
        Me.ColIChk.Name = "ColIChk"
        Me.ColIChk.TrueValue = "True"
        '
        'ColINo
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColINo.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColINo, "ColINo")
        Me.ColINo.Name = "ColINo"
        Me.ColINo.ReadOnly = True
        '
        'ColICode
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColICode.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColICode, "ColICode")
        Me.ColICode.Name = "ColICode"
        Me.ColICode.ReadOnly = True
        '
        'ColIDesc
        '
        Me.ColIDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColIDesc.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ColIDesc, "ColIDesc")
        Me.ColIDesc.Name = "ColIDesc"
        Me.ColIDesc.ReadOnly = True
        '
        'ColIEdit
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.NullValue = resources.GetObject("DataGridViewCellStyle12.NullValue")
        Me.ColIEdit.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ColIEdit, "ColIEdit")
        Me.ColIEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColIEdit.Name = "ColIEdit"
        '
        'ColIDel
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.NullValue = resources.GetObject("DataGridViewCellStyle13.NullValue")
        Me.ColIDel.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ColIDel, "ColIDel")
        Me.ColIDel.Image = My.Resources.Resources.GridDelete16
        Me.ColIDel.Name = "ColIDel"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbIAdd, Me.tsbIDel})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbIAdd
        '
        resources.ApplyResources(Me.tsbIAdd, "tsbIAdd")
        Me.tsbIAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbIAdd.Name = "tsbIAdd"
        '
        'tsbIDel
        '
        resources.ApplyResources(Me.tsbIDel, "tsbIDel")
        Me.tsbIDel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbIDel.Name = "tsbIDel"
        '
        'grbSubfield
        '
        Me.grbSubfield.Controls.Add(Me.dgvSubfield)
        Me.grbSubfield.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.grbSubfield, "grbSubfield")
        Me.grbSubfield.Name = "grbSubfield"
        Me.grbSubfield.TabStop = False
        '
        'dgvSubfield
        '
        Me.dgvSubfield.AllowUserToAddRows = False
        Me.dgvSubfield.AllowUserToDeleteRows = False
        Me.dgvSubfield.AllowUserToOrderColumns = True
        Me.dgvSubfield.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubfield.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvSubfield.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubfield.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvSubfield.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSubfield.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSChk, Me.ColSID, Me.ColSDesc, Me.ColSRepeat, Me.ColSEdit, Me.ColSDel})
        resources.ApplyResources(Me.dgvSubfield, "dgvSubfield")
        Me.dgvSubfield.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSubfield.MultiSelect = False
        Me.dgvSubfield.Name = "dgvSubfield"
        Me.dgvSubfield.RowHeadersVisible = False
        Me.dgvSubfield.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColSChk
        '
        Me.ColSChk.FalseValue = "False"
        resources.ApplyResources(Me.ColSChk, "ColSChk")
        Me.ColSChk.Name = "ColSChk"
        Me.ColSChk.TrueValue = "True"
        '
        'ColSID
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColSID.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.ColSID, "ColSID")
        Me.ColSID.Name = "ColSID"
        Me.ColSID.ReadOnly = True
        '
        'ColSDesc
        '
        Me.ColSDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSDesc.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.ColSDesc, "ColSDesc")
        Me.ColSDesc.Name = "ColSDesc"
        Me.ColSDesc.ReadOnly = True
        '
        'ColSRepeat
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColSRepeat.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.ColSRepeat, "ColSRepeat")
        Me.ColSRepeat.Name = "ColSRepeat"
        Me.ColSRepeat.ReadOnly = True
        '
        'ColSEdit
        '
        resources.ApplyResources(Me.ColSEdit, "ColSEdit")
        Me.ColSEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColSEdit.Name = "ColSEdit"
        '
        'ColSDel
        '
        resources.ApplyResources(Me.ColSDel, "ColSDel")
        Me.ColSDel.Image = My.Resources.Resources.GridDelete16
        Me.ColSDel.Name = "ColSDel"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSAdd, Me.tsbSDel})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbSAdd
        '
        resources.ApplyResources(Me.tsbSAdd, "tsbSAdd")
        Me.tsbSAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSAdd.Name = "tsbSAdd"
        '
        'tsbSDel
        '
        resources.ApplyResources(Me.tsbSDel, "tsbSDel")
        Me.tsbSDel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSDel.Name = "tsbSDel"
        '
        'tsbFilter
        '
        Me.tsbFilter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFilter.ForeColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.tsbFilter, "tsbFilter")
        Me.tsbFilter.Name = "tsbFilter"
        '
        'tsbClear
        '
        Me.tsbClear.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbClear.ForeColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.tsbClear, "tsbClear")
        Me.tsbClear.Name = "tsbClear"
        '
        'FrmPOBib
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPOBib"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.grbTag.ResumeLayout(False)
        Me.grbTag.PerformLayout()
        CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grbIndicator.ResumeLayout(False)
        Me.grbIndicator.PerformLayout()
        CType(Me.dgvIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.grbSubfield.ResumeLayout(False)
        Me.grbSubfield.PerformLayout()
        CType(Me.dgvSubfield, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbTag As System.Windows.Forms.GroupBox
    Friend WithEvents dgvTag As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbTAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grbSubfield As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSubfield As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents grbIndicator As System.Windows.Forms.GroupBox
    Friend WithEvents dgvIndicator As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbIAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbIDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColTChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColTID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMerge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColTDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColIChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColINo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColICode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColIDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFilter As System.Windows.Forms.ToolStripButton
End Class
