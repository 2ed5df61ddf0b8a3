<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOBibIndex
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOBibIndex))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblIndex = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbDel = New System.Windows.Forms.ToolStripButton()
        Me.dgvIndex = New System.Windows.Forms.DataGridView()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIndicator1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIndicator2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbFilter = New System.Windows.Forms.ToolStripButton()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.dgvIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvIndex)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Controls.Add(Me.ToolStrip3)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblIndex)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblIndex
        '
        resources.ApplyResources(Me.lblIndex, "lblIndex")
        Me.lblIndex.Name = "lblIndex"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbDel, Me.tsbClear, Me.tsbFilter})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbAdd
        '
        Me.tsbAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAdd.Image = My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbAdd, "tsbAdd")
        Me.tsbAdd.Name = "tsbAdd"
        '
        'tsbDel
        '
        resources.ApplyResources(Me.tsbDel, "tsbDel")
        Me.tsbDel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDel.Image = My.Resources.Resources.Delete32
        Me.tsbDel.Name = "tsbDel"
        '
        'dgvIndex
        '
        Me.dgvIndex.AllowUserToAddRows = False
        Me.dgvIndex.AllowUserToDeleteRows = False
        Me.dgvIndex.AllowUserToOrderColumns = True
        Me.dgvIndex.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIndex.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvIndex.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIndex.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvIndex.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIndex.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColTag, Me.ColType, Me.ColIndicator1, Me.ColIndicator2, Me.ColSubfield, Me.ColEdit, Me.ColDel, Me.ColID})
        resources.ApplyResources(Me.dgvIndex, "dgvIndex")
        Me.dgvIndex.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvIndex.MultiSelect = False
        Me.dgvIndex.Name = "dgvIndex"
        Me.dgvIndex.RowHeadersVisible = False
        Me.dgvIndex.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColChk
        '
        Me.ColChk.FalseValue = "False"
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        Me.ColChk.TrueValue = "True"
        '
        'ColTag
        '
        resources.ApplyResources(Me.ColTag, "ColTag")
        Me.ColTag.Name = "ColTag"
        Me.ColTag.ReadOnly = True
        '
        'ColType
        '
        resources.ApplyResources(Me.ColType, "ColType")
        Me.ColType.Name = "ColType"
        Me.ColType.ReadOnly = True
        '
        'ColIndicator1
        '
        resources.ApplyResources(Me.ColIndicator1, "ColIndicator1")
        Me.ColIndicator1.Name = "ColIndicator1"
        Me.ColIndicator1.ReadOnly = True
        '
        'ColIndicator2
        '
        resources.ApplyResources(Me.ColIndicator2, "ColIndicator2")
        Me.ColIndicator2.Name = "ColIndicator2"
        Me.ColIndicator2.ReadOnly = True
        '
        'ColSubfield
        '
        Me.ColSubfield.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColSubfield, "ColSubfield")
        Me.ColSubfield.Name = "ColSubfield"
        Me.ColSubfield.ReadOnly = True
        '
        'ColEdit
        '
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColEdit.Name = "ColEdit"
        '
        'ColDel
        '
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Image = My.Resources.Resources.GridDelete16
        Me.ColDel.Name = "ColDel"
        '
        'ColID
        '
        resources.ApplyResources(Me.ColID, "ColID")
        Me.ColID.Name = "ColID"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslAllPage, Me.tstPageNo, Me.tsbPrev, Me.tsbFirst})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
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
        'FrmPOBibIndex
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPOBibIndex"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.dgvIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblIndex As System.Windows.Forms.Label
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvIndex As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIndicator1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIndicator2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFilter As System.Windows.Forms.ToolStripButton
End Class
