<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPOCollection
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOCollection))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvCollection = New System.Windows.Forms.DataGridView()
        Me.ColCChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColCInit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCFee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbCAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbCDel = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCollection = New System.Windows.Forms.Label()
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
        CType(Me.dgvCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvCollection)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Controls.Add(Me.ToolStrip2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dgvCollection
        '
        Me.dgvCollection.AllowUserToAddRows = False
        Me.dgvCollection.AllowUserToDeleteRows = False
        Me.dgvCollection.AllowUserToOrderColumns = True
        Me.dgvCollection.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCollection.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCollection.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCollection.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCollection.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCollection.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCChk, Me.ColCInit, Me.ColCode, Me.ColCName, Me.ColCPrice, Me.ColCFee, Me.ColCEdit, Me.ColCDel, Me.ColCID})
        resources.ApplyResources(Me.dgvCollection, "dgvCollection")
        Me.dgvCollection.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvCollection.MultiSelect = False
        Me.dgvCollection.Name = "dgvCollection"
        Me.dgvCollection.RowHeadersVisible = False
        Me.dgvCollection.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCChk
        '
        Me.ColCChk.FalseValue = "False"
        resources.ApplyResources(Me.ColCChk, "ColCChk")
        Me.ColCChk.Name = "ColCChk"
        Me.ColCChk.TrueValue = "True"
        '
        'ColCInit
        '
        resources.ApplyResources(Me.ColCInit, "ColCInit")
        Me.ColCInit.Name = "ColCInit"
        Me.ColCInit.ReadOnly = True
        '
        'ColCode
        '
        resources.ApplyResources(Me.ColCode, "ColCode")
        Me.ColCode.Name = "ColCode"
        Me.ColCode.ReadOnly = True
        '
        'ColCName
        '
        Me.ColCName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColCName, "ColCName")
        Me.ColCName.Name = "ColCName"
        Me.ColCName.ReadOnly = True
        '
        'ColCPrice
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCPrice.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColCPrice, "ColCPrice")
        Me.ColCPrice.Name = "ColCPrice"
        Me.ColCPrice.ReadOnly = True
        '
        'ColCFee
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCFee.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColCFee, "ColCFee")
        Me.ColCFee.Name = "ColCFee"
        Me.ColCFee.ReadOnly = True
        '
        'ColCEdit
        '
        resources.ApplyResources(Me.ColCEdit, "ColCEdit")
        Me.ColCEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColCEdit.Name = "ColCEdit"
        '
        'ColCDel
        '
        resources.ApplyResources(Me.ColCDel, "ColCDel")
        Me.ColCDel.Image = My.Resources.Resources.GridDelete16
        Me.ColCDel.Name = "ColCDel"
        '
        'ColCID
        '
        resources.ApplyResources(Me.ColCID, "ColCID")
        Me.ColCID.Name = "ColCID"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCAdd, Me.tsbCDel, Me.tsbClear, Me.tsbFilter})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbCAdd
        '
        resources.ApplyResources(Me.tsbCAdd, "tsbCAdd")
        Me.tsbCAdd.Image = My.Resources.Resources.Add32
        Me.tsbCAdd.Name = "tsbCAdd"
        '
        'tsbCDel
        '
        resources.ApplyResources(Me.tsbCDel, "tsbCDel")
        Me.tsbCDel.Image = My.Resources.Resources.Delete32
        Me.tsbCDel.Name = "tsbCDel"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblCollection)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblCollection
        '
        resources.ApplyResources(Me.lblCollection, "lblCollection")
        Me.lblCollection.Name = "lblCollection"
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
        'FrmPOCollection
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPOCollection"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvCollection As DataGridView
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents tsbCAdd As ToolStripButton
    Friend WithEvents tsbCDel As ToolStripButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblCollection As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbLast As ToolStripButton
    Friend WithEvents tsbNext As ToolStripButton
    Friend WithEvents tslAllPage As ToolStripLabel
    Friend WithEvents tstPageNo As ToolStripTextBox
    Friend WithEvents tsbPrev As ToolStripButton
    Friend WithEvents tsbFirst As ToolStripButton
    Friend WithEvents ColCChk As DataGridViewCheckBoxColumn
    Friend WithEvents ColCInit As DataGridViewTextBoxColumn
    Friend WithEvents ColCode As DataGridViewTextBoxColumn
    Friend WithEvents ColCName As DataGridViewTextBoxColumn
    Friend WithEvents ColCPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColCFee As DataGridViewTextBoxColumn
    Friend WithEvents ColCEdit As DataGridViewImageColumn
    Friend WithEvents ColCDel As DataGridViewImageColumn
    Friend WithEvents ColCID As DataGridViewTextBoxColumn
    Friend WithEvents tsbClear As ToolStripButton
    Friend WithEvents tsbFilter As ToolStripButton
End Class
