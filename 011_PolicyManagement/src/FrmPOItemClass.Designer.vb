<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOItemClass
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOItemClass))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvItemClass = New System.Windows.Forms.DataGridView()
        Me.ColIChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColIName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIHold = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColIDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColIID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbIAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbIDel = New System.Windows.Forms.ToolStripButton()
        Me.tsbFilter = New System.Windows.Forms.ToolStripButton()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblItemClass = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvItemClass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvItemClass)
        Me.pnlBackground.Controls.Add(Me.ToolStrip2)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dgvItemClass
        '
        Me.dgvItemClass.AllowUserToAddRows = False
        Me.dgvItemClass.AllowUserToDeleteRows = False
        Me.dgvItemClass.AllowUserToOrderColumns = True
        Me.dgvItemClass.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemClass.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvItemClass.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemClass.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvItemClass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemClass.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColIChk, Me.ColIName, Me.ColIMax, Me.ColIHold, Me.ColIEdit, Me.ColIDel, Me.ColIID})
        resources.ApplyResources(Me.dgvItemClass, "dgvItemClass")
        Me.dgvItemClass.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvItemClass.MultiSelect = False
        Me.dgvItemClass.Name = "dgvItemClass"
        Me.dgvItemClass.RowHeadersVisible = False
        Me.dgvItemClass.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColIChk
        '
        Me.ColIChk.FalseValue = "False"
        resources.ApplyResources(Me.ColIChk, "ColIChk")
        Me.ColIChk.Name = "ColIChk"
        Me.ColIChk.TrueValue = "True"
        '
        'ColIName
        '
        Me.ColIName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColIName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColIName, "ColIName")
        Me.ColIName.Name = "ColIName"
        Me.ColIName.ReadOnly = True
        '
        'ColIMax
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColIMax.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColIMax, "ColIMax")
        Me.ColIMax.Name = "ColIMax"
        Me.ColIMax.ReadOnly = True
        '
        'ColIHold
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColIHold.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColIHold, "ColIHold")
        Me.ColIHold.Name = "ColIHold"
        Me.ColIHold.ReadOnly = True
        '
        'ColIEdit
        '
        resources.ApplyResources(Me.ColIEdit, "ColIEdit")
        Me.ColIEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColIEdit.Name = "ColIEdit"
        '
        'ColIDel
        '
        resources.ApplyResources(Me.ColIDel, "ColIDel")
        Me.ColIDel.Image = My.Resources.Resources.GridDelete16
        Me.ColIDel.Name = "ColIDel"
        '
        'ColIID
        '
        resources.ApplyResources(Me.ColIID, "ColIID")
        Me.ColIID.Name = "ColIID"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbIAdd, Me.tsbIDel, Me.tsbClear, Me.tsbFilter})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbIAdd
        '
        resources.ApplyResources(Me.tsbIAdd, "tsbIAdd")
        Me.tsbIAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbIAdd.Image = My.Resources.Resources.Add32
        Me.tsbIAdd.Name = "tsbIAdd"
        '
        'tsbIDel
        '
        resources.ApplyResources(Me.tsbIDel, "tsbIDel")
        Me.tsbIDel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbIDel.Image = My.Resources.Resources.Delete32
        Me.tsbIDel.Name = "tsbIDel"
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblItemClass)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblItemClass
        '
        resources.ApplyResources(Me.lblItemClass, "lblItemClass")
        Me.lblItemClass.Name = "lblItemClass"
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslAllPage, Me.tstPageNo, Me.tsbPrev, Me.tsbFirst})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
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
        'FrmPOItemClass
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPOItemClass"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvItemClass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvItemClass As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbIAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbIDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblItemClass As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColIChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColIName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIHold As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColIDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColIID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
End Class
