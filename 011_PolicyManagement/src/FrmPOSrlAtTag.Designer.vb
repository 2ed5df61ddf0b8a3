<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOSrlAtTag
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOSrlAtTag))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbJtag = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tspBottom = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvJTag = New System.Windows.Forms.DataGridView()
        Me.ColJTChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColJTID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJTDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJTRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJTEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColJTDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.tsbJTAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbJTDel = New System.Windows.Forms.ToolStripButton()
        Me.tsbJTprint = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.gsbJSubfield = New System.Windows.Forms.GroupBox()
        Me.dgvJSubfield = New System.Windows.Forms.DataGridView()
        Me.ColJSChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColJSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJSDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJSRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJSEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColJSDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbJSAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbJSDel = New System.Windows.Forms.ToolStripButton()
        Me.gsbJIndicator = New System.Windows.Forms.GroupBox()
        Me.dgvJIndicator = New System.Windows.Forms.DataGridView()
        Me.ColJIChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColJINo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJICode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJIDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJIEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColJIDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.tsbJIAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbJIDel = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        Me.grbJtag.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tspBottom.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvJTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.gsbJSubfield.SuspendLayout()
        CType(Me.dgvJSubfield, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.gsbJIndicator.SuspendLayout()
        CType(Me.dgvJIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip7.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbJtag)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grbJtag
        '
        Me.grbJtag.Controls.Add(Me.Panel2)
        Me.grbJtag.Controls.Add(Me.Panel1)
        Me.grbJtag.Controls.Add(Me.ToolStrip5)
        resources.ApplyResources(Me.grbJtag, "grbJtag")
        Me.grbJtag.Name = "grbJtag"
        Me.grbJtag.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tspBottom)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvJTag)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvJTag
        '
        Me.dgvJTag.AllowUserToAddRows = False
        Me.dgvJTag.AllowUserToDeleteRows = False
        Me.dgvJTag.AllowUserToOrderColumns = True
        Me.dgvJTag.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvJTag.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvJTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColJTChk, Me.ColJTID, Me.ColJTDesc, Me.ColJTRepeat, Me.ColJTEdit, Me.ColJTDel})
        resources.ApplyResources(Me.dgvJTag, "dgvJTag")
        Me.dgvJTag.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvJTag.MultiSelect = False
        Me.dgvJTag.Name = "dgvJTag"
        Me.dgvJTag.RowHeadersVisible = False
        Me.dgvJTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColJTChk
        '
        Me.ColJTChk.FalseValue = "False"
        resources.ApplyResources(Me.ColJTChk, "ColJTChk")
        Me.ColJTChk.Name = "ColJTChk"
        Me.ColJTChk.TrueValue = "True"
        '
        'ColJTID
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColJTID.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColJTID, "ColJTID")
        Me.ColJTID.Name = "ColJTID"
        Me.ColJTID.ReadOnly = True
        '
        'ColJTDesc
        '
        Me.ColJTDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColJTDesc.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColJTDesc, "ColJTDesc")
        Me.ColJTDesc.Name = "ColJTDesc"
        Me.ColJTDesc.ReadOnly = True
        '
        'ColJTRepeat
        '
        resources.ApplyResources(Me.ColJTRepeat, "ColJTRepeat")
        Me.ColJTRepeat.Name = "ColJTRepeat"
        Me.ColJTRepeat.ReadOnly = True
        '
        'ColJTEdit
        '
        resources.ApplyResources(Me.ColJTEdit, "ColJTEdit")
        Me.ColJTEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColJTEdit.Name = "ColJTEdit"
        '
        'ColJTDel
        '
        resources.ApplyResources(Me.ColJTDel, "ColJTDel")
        Me.ColJTDel.Image = My.Resources.Resources.GridDelete16
        Me.ColJTDel.Name = "ColJTDel"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbJTAdd, Me.tsbJTDel, Me.tsbJTprint})
        resources.ApplyResources(Me.ToolStrip5, "ToolStrip5")
        Me.ToolStrip5.Name = "ToolStrip5"
        '
        'tsbJTAdd
        '
        resources.ApplyResources(Me.tsbJTAdd, "tsbJTAdd")
        Me.tsbJTAdd.Image = My.Resources.Resources.Add24
        Me.tsbJTAdd.Name = "tsbJTAdd"
        '
        'tsbJTDel
        '
        resources.ApplyResources(Me.tsbJTDel, "tsbJTDel")
        Me.tsbJTDel.Image = My.Resources.Resources.Delete24
        Me.tsbJTDel.Name = "tsbJTDel"
        '
        'tsbJTprint
        '
        Me.tsbJTprint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbJTprint, "tsbJTprint")
        Me.tsbJTprint.Image = My.Resources.Resources.Print24x24
        Me.tsbJTprint.Name = "tsbJTprint"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.gsbJSubfield, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.gsbJIndicator, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'gsbJSubfield
        '
        Me.gsbJSubfield.Controls.Add(Me.dgvJSubfield)
        Me.gsbJSubfield.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.gsbJSubfield, "gsbJSubfield")
        Me.gsbJSubfield.Name = "gsbJSubfield"
        Me.gsbJSubfield.TabStop = False
        '
        'dgvJSubfield
        '
        Me.dgvJSubfield.AllowUserToAddRows = False
        Me.dgvJSubfield.AllowUserToDeleteRows = False
        Me.dgvJSubfield.AllowUserToOrderColumns = True
        Me.dgvJSubfield.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJSubfield.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvJSubfield.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJSubfield.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvJSubfield.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJSubfield.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColJSChk, Me.ColJSID, Me.ColJSDesc, Me.ColJSRepeat, Me.ColJSEdit, Me.ColJSDel})
        resources.ApplyResources(Me.dgvJSubfield, "dgvJSubfield")
        Me.dgvJSubfield.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvJSubfield.MultiSelect = False
        Me.dgvJSubfield.Name = "dgvJSubfield"
        Me.dgvJSubfield.RowHeadersVisible = False
        Me.dgvJSubfield.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColJSChk
        '
        Me.ColJSChk.FalseValue = "False"
        resources.ApplyResources(Me.ColJSChk, "ColJSChk")
        Me.ColJSChk.Name = "ColJSChk"
        Me.ColJSChk.TrueValue = "True"
        '
        'ColJSID
        '
        Me.ColJSID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColJSID.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColJSID, "ColJSID")
        Me.ColJSID.Name = "ColJSID"
        Me.ColJSID.ReadOnly = True
        '
        'ColJSDesc
        '
        Me.ColJSDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColJSDesc, "ColJSDesc")
        Me.ColJSDesc.Name = "ColJSDesc"
        Me.ColJSDesc.ReadOnly = True
        '
        'ColJSRepeat
        '
        resources.ApplyResources(Me.ColJSRepeat, "ColJSRepeat")
        Me.ColJSRepeat.Name = "ColJSRepeat"
        Me.ColJSRepeat.ReadOnly = True
        '
        'ColJSEdit
        '
        resources.ApplyResources(Me.ColJSEdit, "ColJSEdit")
        Me.ColJSEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColJSEdit.Name = "ColJSEdit"
        '
        'ColJSDel
        '
        resources.ApplyResources(Me.ColJSDel, "ColJSDel")
        Me.ColJSDel.Image = My.Resources.Resources.GridDelete16
        Me.ColJSDel.Name = "ColJSDel"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbJSAdd, Me.tsbJSDel})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tsbJSAdd
        '
        resources.ApplyResources(Me.tsbJSAdd, "tsbJSAdd")
        Me.tsbJSAdd.Image = My.Resources.Resources.Add24
        Me.tsbJSAdd.Name = "tsbJSAdd"
        '
        'tsbJSDel
        '
        resources.ApplyResources(Me.tsbJSDel, "tsbJSDel")
        Me.tsbJSDel.Image = My.Resources.Resources.Delete24
        Me.tsbJSDel.Name = "tsbJSDel"
        '
        'gsbJIndicator
        '
        Me.gsbJIndicator.Controls.Add(Me.dgvJIndicator)
        Me.gsbJIndicator.Controls.Add(Me.ToolStrip7)
        resources.ApplyResources(Me.gsbJIndicator, "gsbJIndicator")
        Me.gsbJIndicator.Name = "gsbJIndicator"
        Me.gsbJIndicator.TabStop = False
        '
        'dgvJIndicator
        '
        Me.dgvJIndicator.AllowUserToAddRows = False
        Me.dgvJIndicator.AllowUserToDeleteRows = False
        Me.dgvJIndicator.AllowUserToOrderColumns = True
        Me.dgvJIndicator.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJIndicator.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvJIndicator.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvJIndicator.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJIndicator.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvJIndicator.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJIndicator.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColJIChk, Me.ColJINo, Me.ColJICode, Me.ColJIDesc, Me.ColJIEdit, Me.ColJIDel})
        resources.ApplyResources(Me.dgvJIndicator, "dgvJIndicator")
        Me.dgvJIndicator.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvJIndicator.MultiSelect = False
        Me.dgvJIndicator.Name = "dgvJIndicator"
        Me.dgvJIndicator.RowHeadersVisible = False
        Me.dgvJIndicator.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColJIChk
        '
        Me.ColJIChk.FalseValue = "False"
        Me.ColJIChk.Frozen = True
        resources.ApplyResources(Me.ColJIChk, "ColJIChk")
        Me.ColJIChk.Name = "ColJIChk"
        Me.ColJIChk.TrueValue = "True"
        '
        'ColJINo
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColJINo.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColJINo, "ColJINo")
        Me.ColJINo.Name = "ColJINo"
        Me.ColJINo.ReadOnly = True
        '
        'ColJICode
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColJICode.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ColJICode, "ColJICode")
        Me.ColJICode.Name = "ColJICode"
        Me.ColJICode.ReadOnly = True
        '
        'ColJIDesc
        '
        Me.ColJIDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColJIDesc.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ColJIDesc, "ColJIDesc")
        Me.ColJIDesc.Name = "ColJIDesc"
        Me.ColJIDesc.ReadOnly = True
        '
        'ColJIEdit
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.NullValue = resources.GetObject("DataGridViewCellStyle13.NullValue")
        Me.ColJIEdit.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ColJIEdit, "ColJIEdit")
        Me.ColJIEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColJIEdit.Name = "ColJIEdit"
        '
        'ColJIDel
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.NullValue = resources.GetObject("DataGridViewCellStyle14.NullValue")
        Me.ColJIDel.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.ColJIDel, "ColJIDel")
        Me.ColJIDel.Image = My.Resources.Resources.GridDelete16
        Me.ColJIDel.Name = "ColJIDel"
        '
        'ToolStrip7
        '
        Me.ToolStrip7.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip7.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbJIAdd, Me.tsbJIDel})
        resources.ApplyResources(Me.ToolStrip7, "ToolStrip7")
        Me.ToolStrip7.Name = "ToolStrip7"
        '
        'tsbJIAdd
        '
        resources.ApplyResources(Me.tsbJIAdd, "tsbJIAdd")
        Me.tsbJIAdd.Image = My.Resources.Resources.Add24
        Me.tsbJIAdd.Name = "tsbJIAdd"
        '
        'tsbJIDel
        '
        resources.ApplyResources(Me.tsbJIDel, "tsbJIDel")
        Me.tsbJIDel.Image = My.Resources.Resources.Delete24
        Me.tsbJIDel.Name = "tsbJIDel"
        '
        'FrmPOSrlAtTag
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPOSrlAtTag"
        Me.pnlBackground.ResumeLayout(False)
        Me.grbJtag.ResumeLayout(False)
        Me.grbJtag.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tspBottom.ResumeLayout(False)
        Me.tspBottom.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvJTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.gsbJSubfield.ResumeLayout(False)
        Me.gsbJSubfield.PerformLayout()
        CType(Me.dgvJSubfield, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.gsbJIndicator.ResumeLayout(False)
        Me.gsbJIndicator.PerformLayout()
        CType(Me.dgvJIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbJtag As System.Windows.Forms.GroupBox
    Friend WithEvents dgvJTag As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbJTAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbJTDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gsbJSubfield As System.Windows.Forms.GroupBox
    Friend WithEvents dgvJSubfield As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbJSAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbJSDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents gsbJIndicator As System.Windows.Forms.GroupBox
    Friend WithEvents dgvJIndicator As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip7 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbJIAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbJIDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbJTprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColJSChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColJSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJSDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJSRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJSEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColJSDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColJIChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColJINo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJICode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJIDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJIEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColJIDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ColJTChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColJTID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJTDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJTRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJTEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColJTDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tspBottom As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
End Class
