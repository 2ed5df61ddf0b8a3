<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOSrlPtTag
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOSrlPtTag))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TsPtAdd = New System.Windows.Forms.ToolStripButton()
        Me.TsPtdel = New System.Windows.Forms.ToolStripButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblPt = New System.Windows.Forms.Label()
        Me.dgvPattern = New System.Windows.Forms.DataGridView()
        Me.ColPtChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColPtName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPtDataTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPtEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPtDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPtTemId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.ToolStrip2)
        Me.pnlBackground.Controls.Add(Me.ToolStrip3)
        Me.pnlBackground.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsPtAdd, Me.TsPtdel})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'TsPtAdd
        '
        resources.ApplyResources(Me.TsPtAdd, "TsPtAdd")
        Me.TsPtAdd.Image = My.Resources.Resources.Add24
        Me.TsPtAdd.Name = "TsPtAdd"
        '
        'TsPtdel
        '
        resources.ApplyResources(Me.TsPtdel, "TsPtdel")
        Me.TsPtdel.Image = My.Resources.Resources.Delete24
        Me.TsPtdel.Name = "TsPtdel"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.lblPt)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'lblPt
        '
        resources.ApplyResources(Me.lblPt, "lblPt")
        Me.lblPt.Name = "lblPt"
        '
        'dgvPattern
        '
        Me.dgvPattern.AllowUserToAddRows = False
        Me.dgvPattern.AllowUserToDeleteRows = False
        Me.dgvPattern.AllowUserToOrderColumns = True
        Me.dgvPattern.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPattern.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPattern.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPattern.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPattern.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPattern.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPtChk, Me.ColPtName, Me.ColPtDataTag, Me.ColPtEdit, Me.ColPtDel, Me.ColPtTemId, Me.ColInd1, Me.ColInd2})
        resources.ApplyResources(Me.dgvPattern, "dgvPattern")
        Me.dgvPattern.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvPattern.MultiSelect = False
        Me.dgvPattern.Name = "dgvPattern"
        Me.dgvPattern.RowHeadersVisible = False
        Me.dgvPattern.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColPtChk
        '
        Me.ColPtChk.FalseValue = "False"
        resources.ApplyResources(Me.ColPtChk, "ColPtChk")
        Me.ColPtChk.Name = "ColPtChk"
        Me.ColPtChk.TrueValue = "True"
        '
        'ColPtName
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColPtName.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColPtName, "ColPtName")
        Me.ColPtName.Name = "ColPtName"
        Me.ColPtName.ReadOnly = True
        '
        'ColPtDataTag
        '
        Me.ColPtDataTag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPtDataTag.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColPtDataTag, "ColPtDataTag")
        Me.ColPtDataTag.Name = "ColPtDataTag"
        Me.ColPtDataTag.ReadOnly = True
        '
        'ColPtEdit
        '
        resources.ApplyResources(Me.ColPtEdit, "ColPtEdit")
        Me.ColPtEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColPtEdit.Name = "ColPtEdit"
        '
        'ColPtDel
        '
        resources.ApplyResources(Me.ColPtDel, "ColPtDel")
        Me.ColPtDel.Image = My.Resources.Resources.GridDelete16
        Me.ColPtDel.Name = "ColPtDel"
        '
        'ColPtTemId
        '
        resources.ApplyResources(Me.ColPtTemId, "ColPtTemId")
        Me.ColPtTemId.Name = "ColPtTemId"
        '
        'ColInd1
        '
        resources.ApplyResources(Me.ColInd1, "ColInd1")
        Me.ColInd1.Name = "ColInd1"
        '
        'ColInd2
        '
        resources.ApplyResources(Me.ColInd2, "ColInd2")
        Me.ColInd2.Name = "ColInd2"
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
        Me.tsbLast.Image = My.Resources.Resources.LastPage2
        Me.tsbLast.Name = "tsbLast"
        '
        'tsbNext
        '
        Me.tsbNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext, "tsbNext")
        Me.tsbNext.Image = My.Resources.Resources.Next2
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
        Me.tsbPrev.Image = My.Resources.Resources.Previous2
        Me.tsbPrev.Name = "tsbPrev"
        '
        'tsbFirst
        '
        Me.tsbFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst, "tsbFirst")
        Me.tsbFirst.Image = My.Resources.Resources.FirstPage4
        Me.tsbFirst.Name = "tsbFirst"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvPattern)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'FrmPOSrlPtTag
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPOSrlPtTag"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgvPattern, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsPtAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsPtdel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblPt As System.Windows.Forms.Label
    Friend WithEvents dgvPattern As System.Windows.Forms.DataGridView
    Friend WithEvents ColPtChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColPtName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPtDataTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPtEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColPtDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColPtTemId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
End Class
