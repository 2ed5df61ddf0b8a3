<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOSrlBinding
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOSrlBinding))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvSetBindPara = New System.Windows.Forms.DataGridView()
        Me.ColBindChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBindLocName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBindPre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBindEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBindDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBindLocID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TsBindParaAdd = New System.Windows.Forms.ToolStripButton()
        Me.TsBindParaDel = New System.Windows.Forms.ToolStripButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.lblFilLoc = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvSetBindPara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvSetBindPara)
        Me.pnlBackground.Controls.Add(Me.ToolStrip3)
        Me.pnlBackground.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dgvSetBindPara
        '
        Me.dgvSetBindPara.AllowUserToAddRows = False
        Me.dgvSetBindPara.AllowUserToDeleteRows = False
        Me.dgvSetBindPara.AllowUserToOrderColumns = True
        Me.dgvSetBindPara.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSetBindPara.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSetBindPara.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSetBindPara.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSetBindPara.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSetBindPara.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBindChk, Me.ColBindLocName, Me.ColBindPre, Me.ColBindEdit, Me.ColBindDel, Me.ColBindLocID})
        resources.ApplyResources(Me.dgvSetBindPara, "dgvSetBindPara")
        Me.dgvSetBindPara.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSetBindPara.MultiSelect = False
        Me.dgvSetBindPara.Name = "dgvSetBindPara"
        Me.dgvSetBindPara.RowHeadersVisible = False
        Me.dgvSetBindPara.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColBindChk
        '
        Me.ColBindChk.FalseValue = "False"
        resources.ApplyResources(Me.ColBindChk, "ColBindChk")
        Me.ColBindChk.Name = "ColBindChk"
        Me.ColBindChk.TrueValue = "True"
        '
        'ColBindLocName
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColBindLocName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColBindLocName, "ColBindLocName")
        Me.ColBindLocName.Name = "ColBindLocName"
        Me.ColBindLocName.ReadOnly = True
        '
        'ColBindPre
        '
        Me.ColBindPre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColBindPre.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColBindPre, "ColBindPre")
        Me.ColBindPre.Name = "ColBindPre"
        Me.ColBindPre.ReadOnly = True
        '
        'ColBindEdit
        '
        resources.ApplyResources(Me.ColBindEdit, "ColBindEdit")
        Me.ColBindEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColBindEdit.Name = "ColBindEdit"
        '
        'ColBindDel
        '
        resources.ApplyResources(Me.ColBindDel, "ColBindDel")
        Me.ColBindDel.Name = "ColBindDel"
        '
        'ColBindLocID
        '
        resources.ApplyResources(Me.ColBindLocID, "ColBindLocID")
        Me.ColBindLocID.Name = "ColBindLocID"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsBindParaAdd, Me.TsBindParaDel})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'TsBindParaAdd
        '
        resources.ApplyResources(Me.TsBindParaAdd, "TsBindParaAdd")
        Me.TsBindParaAdd.Image = My.Resources.Resources.Add24
        Me.TsBindParaAdd.Name = "TsBindParaAdd"
        '
        'TsBindParaDel
        '
        Me.TsBindParaDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TsBindParaDel, "TsBindParaDel")
        Me.TsBindParaDel.Image = My.Resources.Resources.Delete24x24
        Me.TsBindParaDel.Name = "TsBindParaDel"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.cmbLocation)
        Me.Panel5.Controls.Add(Me.lblFilLoc)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'cmbLocation
        '
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.FormattingEnabled = True
        Me.cmbLocation.Name = "cmbLocation"
        '
        'lblFilLoc
        '
        resources.ApplyResources(Me.lblFilLoc, "lblFilLoc")
        Me.lblFilLoc.Name = "lblFilLoc"
        '
        'FrmPOSrlBinding
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPOSrlBinding"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvSetBindPara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvSetBindPara As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsBindParaAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBindParaDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilLoc As System.Windows.Forms.Label
    Friend WithEvents ColBindChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColBindLocName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBindPre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBindEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBindDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBindLocID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
