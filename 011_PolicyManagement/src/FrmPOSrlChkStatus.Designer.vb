<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOSrlChkStatus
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOSrlChkStatus))
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.TsStsAdd = New System.Windows.Forms.ToolStripButton
        Me.TsStsDel = New System.Windows.Forms.ToolStripButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblPt = New System.Windows.Forms.Label
        Me.dgvStatus = New System.Windows.Forms.DataGridView
        Me.ColStsChk = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ColStsName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColStsDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColStsEdit = New System.Windows.Forms.DataGridViewImageColumn
        Me.ColStsDel = New System.Windows.Forms.DataGridViewImageColumn
        Me.ColStsId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ChkStAll = New System.Windows.Forms.CheckBox
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.ChkStAll)
        Me.pnlBackground.Controls.Add(Me.dgvStatus)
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
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsStsAdd, Me.TsStsDel})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'TsStsAdd
        '
        resources.ApplyResources(Me.TsStsAdd, "TsStsAdd")
        Me.TsStsAdd.Image = Global.PolicyManagement.My.Resources.Resources.Add24
        Me.TsStsAdd.Name = "TsStsAdd"
        '
        'TsStsDel
        '
        resources.ApplyResources(Me.TsStsDel, "TsStsDel")
        Me.TsStsDel.Image = Global.PolicyManagement.My.Resources.Resources.Delete24
        Me.TsStsDel.Name = "TsStsDel"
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
        'dgvStatus
        '
        Me.dgvStatus.AllowUserToAddRows = False
        Me.dgvStatus.AllowUserToDeleteRows = False
        Me.dgvStatus.AllowUserToOrderColumns = True
        Me.dgvStatus.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStatus.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvStatus.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStatus.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColStsChk, Me.ColStsName, Me.ColStsDesc, Me.ColStsEdit, Me.ColStsDel, Me.ColStsId})
        resources.ApplyResources(Me.dgvStatus, "dgvStatus")
        Me.dgvStatus.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvStatus.MultiSelect = False
        Me.dgvStatus.Name = "dgvStatus"
        Me.dgvStatus.RowHeadersVisible = False
        Me.dgvStatus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColStsChk
        '
        Me.ColStsChk.FalseValue = "False"
        resources.ApplyResources(Me.ColStsChk, "ColStsChk")
        Me.ColStsChk.Name = "ColStsChk"
        Me.ColStsChk.TrueValue = "True"
        '
        'ColStsName
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColStsName.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColStsName, "ColStsName")
        Me.ColStsName.Name = "ColStsName"
        Me.ColStsName.ReadOnly = True
        '
        'ColStsDesc
        '
        Me.ColStsDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColStsDesc.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColStsDesc, "ColStsDesc")
        Me.ColStsDesc.Name = "ColStsDesc"
        Me.ColStsDesc.ReadOnly = True
        '
        'ColStsEdit
        '
        resources.ApplyResources(Me.ColStsEdit, "ColStsEdit")
        Me.ColStsEdit.Image = Global.PolicyManagement.My.Resources.Resources.GridEdit16
        Me.ColStsEdit.Name = "ColStsEdit"
        '
        'ColStsDel
        '
        resources.ApplyResources(Me.ColStsDel, "ColStsDel")
        Me.ColStsDel.Image = Global.PolicyManagement.My.Resources.Resources.GridDelete16
        Me.ColStsDel.Name = "ColStsDel"
        '
        'ColStsId
        '
        resources.ApplyResources(Me.ColStsId, "ColStsId")
        Me.ColStsId.Name = "ColStsId"
        '
        'ChkStAll
        '
        resources.ApplyResources(Me.ChkStAll, "ChkStAll")
        Me.ChkStAll.Name = "ChkStAll"
        Me.ChkStAll.UseVisualStyleBackColor = True
        '
        'FrmPOSrlChkStatus
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPOSrlChkStatus"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgvStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsStsAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsStsDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblPt As System.Windows.Forms.Label
    Friend WithEvents dgvStatus As System.Windows.Forms.DataGridView
    Friend WithEvents ChkStAll As System.Windows.Forms.CheckBox
    Friend WithEvents ColStsChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColStsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStsDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStsEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColStsDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColStsId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
