<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOZ39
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOZ39))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbZAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbZDel = New System.Windows.Forms.ToolStripButton()
        Me.dgvZ39 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grbZ39 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.grbFilter = New System.Windows.Forms.GroupBox()
        Me.dgvFilter = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbTAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbTDel = New System.Windows.Forms.ToolStripButton()
        Me.ColZChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColZName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZDB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColZDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColZID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColTName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColTDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.dgvZ39, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.grbZ39.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.grbFilter.SuspendLayout()
        CType(Me.dgvFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.grbFilter)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbZAdd, Me.tsbZDel})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbZAdd
        '
        resources.ApplyResources(Me.tsbZAdd, "tsbZAdd")
        Me.tsbZAdd.Name = "tsbZAdd"
        '
        'tsbZDel
        '
        resources.ApplyResources(Me.tsbZDel, "tsbZDel")
        Me.tsbZDel.Name = "tsbZDel"
        '
        'dgvZ39
        '
        Me.dgvZ39.AllowUserToAddRows = False
        Me.dgvZ39.AllowUserToDeleteRows = False
        Me.dgvZ39.AllowUserToOrderColumns = True
        Me.dgvZ39.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvZ39.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvZ39.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvZ39.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvZ39.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZ39.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColZChk, Me.ColZName, Me.ColZIP, Me.ColZPort, Me.ColZDB, Me.ColZEdit, Me.ColZDel, Me.ColZID})
        resources.ApplyResources(Me.dgvZ39, "dgvZ39")
        Me.dgvZ39.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvZ39.MultiSelect = False
        Me.dgvZ39.Name = "dgvZ39"
        Me.dgvZ39.RowHeadersVisible = False
        Me.dgvZ39.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grbZ39)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'grbZ39
        '
        Me.grbZ39.Controls.Add(Me.dgvZ39)
        Me.grbZ39.Controls.Add(Me.ToolStrip2)
        Me.grbZ39.Controls.Add(Me.ToolStrip3)
        resources.ApplyResources(Me.grbZ39, "grbZ39")
        Me.grbZ39.Name = "grbZ39"
        Me.grbZ39.TabStop = False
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
        Me.tsbLast.Image = Global.PolicyManagement.My.Resources.Resources.rightarrow2
        Me.tsbLast.Name = "tsbLast"
        '
        'tsbNext
        '
        Me.tsbNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext, "tsbNext")
        Me.tsbNext.Image = Global.PolicyManagement.My.Resources.Resources.rightarrow1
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
        Me.tstPageNo.Control.MinimumSize = New System.Drawing.Size(Me.tstPageNo.Width, 0) 'Mono sizes a tool-strip text box by its text, not by its Size
        '
        'tsbPrev
        '
        Me.tsbPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbPrev, "tsbPrev")
        Me.tsbPrev.Image = Global.PolicyManagement.My.Resources.Resources.leftarrow1
        Me.tsbPrev.Name = "tsbPrev"
        '
        'tsbFirst
        '
        Me.tsbFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst, "tsbFirst")
        Me.tsbFirst.Image = Global.PolicyManagement.My.Resources.Resources.leftarrow2
        Me.tsbFirst.Name = "tsbFirst"
        '
        'grbFilter
        '
        Me.grbFilter.Controls.Add(Me.dgvFilter)
        Me.grbFilter.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.grbFilter, "grbFilter")
        Me.grbFilter.Name = "grbFilter"
        Me.grbFilter.TabStop = False
        '
        'dgvFilter
        '
        Me.dgvFilter.AllowUserToAddRows = False
        Me.dgvFilter.AllowUserToDeleteRows = False
        Me.dgvFilter.AllowUserToOrderColumns = True
        Me.dgvFilter.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFilter.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvFilter.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFilter.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvFilter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFilter.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTChk, Me.ColTName, Me.ColTSubfield, Me.ColTEdit, Me.ColTDel})
        resources.ApplyResources(Me.dgvFilter, "dgvFilter")
        Me.dgvFilter.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvFilter.MultiSelect = False
        Me.dgvFilter.Name = "dgvFilter"
        Me.dgvFilter.RowHeadersVisible = False
        Me.dgvFilter.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbTAdd, Me.tsbTDel})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbTAdd
        '
        resources.ApplyResources(Me.tsbTAdd, "tsbTAdd")
        Me.tsbTAdd.Name = "tsbTAdd"
        '
        'tsbTDel
        '
        resources.ApplyResources(Me.tsbTDel, "tsbTDel")
        Me.tsbTDel.Name = "tsbTDel"
        '
        'ColZChk
        '
        Me.ColZChk.FalseValue = "False"
        resources.ApplyResources(Me.ColZChk, "ColZChk")
        Me.ColZChk.Name = "ColZChk"
        Me.ColZChk.TrueValue = "True"
        '
        'ColZName
        '
        Me.ColZName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColZName, "ColZName")
        Me.ColZName.Name = "ColZName"
        Me.ColZName.ReadOnly = True
        '
        'ColZIP
        '
        resources.ApplyResources(Me.ColZIP, "ColZIP")
        Me.ColZIP.Name = "ColZIP"
        Me.ColZIP.ReadOnly = True
        '
        'ColZPort
        '
        resources.ApplyResources(Me.ColZPort, "ColZPort")
        Me.ColZPort.Name = "ColZPort"
        Me.ColZPort.ReadOnly = True
        '
        'ColZDB
        '
        resources.ApplyResources(Me.ColZDB, "ColZDB")
        Me.ColZDB.Name = "ColZDB"
        Me.ColZDB.ReadOnly = True
        '
        'ColZEdit
        '
        resources.ApplyResources(Me.ColZEdit, "ColZEdit")
        Me.ColZEdit.Image = Global.PolicyManagement.My.Resources.Resources.GridEdit16
        Me.ColZEdit.Name = "ColZEdit"
        '
        'ColZDel
        '
        resources.ApplyResources(Me.ColZDel, "ColZDel")
        Me.ColZDel.Image = Global.PolicyManagement.My.Resources.Resources.GridDelete16
        Me.ColZDel.Name = "ColZDel"
        '
        'ColZID
        '
        resources.ApplyResources(Me.ColZID, "ColZID")
        Me.ColZID.Name = "ColZID"
        '
        'ColTChk
        '
        Me.ColTChk.FalseValue = "False"
        resources.ApplyResources(Me.ColTChk, "ColTChk")
        Me.ColTChk.Name = "ColTChk"
        Me.ColTChk.TrueValue = "True"
        '
        'ColTName
        '
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTName.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.ColTName, "ColTName")
        Me.ColTName.Name = "ColTName"
        Me.ColTName.ReadOnly = True
        '
        'ColTSubfield
        '
        Me.ColTSubfield.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTSubfield.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColTSubfield, "ColTSubfield")
        Me.ColTSubfield.Name = "ColTSubfield"
        Me.ColTSubfield.ReadOnly = True
        '
        'ColTEdit
        '
        resources.ApplyResources(Me.ColTEdit, "ColTEdit")
        Me.ColTEdit.Image = Global.PolicyManagement.My.Resources.Resources.GridEdit16
        Me.ColTEdit.Name = "ColTEdit"
        '
        'ColTDel
        '
        resources.ApplyResources(Me.ColTDel, "ColTDel")
        Me.ColTDel.Image = Global.PolicyManagement.My.Resources.Resources.GridDelete16
        Me.ColTDel.Name = "ColTDel"
        '
        'FrmPOZ39
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPOZ39"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.dgvZ39, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.grbZ39.ResumeLayout(False)
        Me.grbZ39.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.grbFilter.ResumeLayout(False)
        Me.grbFilter.PerformLayout()
        CType(Me.dgvFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbZAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbZDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvZ39 As System.Windows.Forms.DataGridView
    Friend WithEvents grbFilter As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grbZ39 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbTAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvFilter As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColZChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColZName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZPort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZDB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColZDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColZID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColTName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTSubfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColTDel As System.Windows.Forms.DataGridViewImageColumn
End Class
