<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmViewDC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmViewDC))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.dgvDC = New System.Windows.Forms.DataGridView()
        Me.ColField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvDC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvDC)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dlgSave
        '
        Me.dlgSave.DefaultExt = "xml"
        Me.dlgSave.FileName = "belsavik_dc"
        resources.ApplyResources(Me.dlgSave, "dlgSave")
        Me.dlgSave.RestoreDirectory = True
        Me.dlgSave.SupportMultiDottedExtensions = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExport})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbExport
        '
        Me.tsbExport.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbExport, "tsbExport")
        Me.tsbExport.Name = "tsbExport"
        '
        'dgvDC
        '
        Me.dgvDC.AllowUserToAddRows = False
        Me.dgvDC.AllowUserToDeleteRows = False
        Me.dgvDC.AllowUserToResizeColumns = False
        Me.dgvDC.AllowUserToResizeRows = False
        Me.dgvDC.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvDC.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDC.ColumnHeadersVisible = False
        Me.dgvDC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColField, Me.ColValue})
        resources.ApplyResources(Me.dgvDC, "dgvDC")
        Me.dgvDC.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvDC.Name = "dgvDC"
        Me.dgvDC.RowHeadersVisible = False
        Me.dgvDC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ColField
        '
        resources.ApplyResources(Me.ColField, "ColField")
        Me.ColField.Name = "ColField"
        '
        'ColValue
        '
        Me.ColValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColValue.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColValue, "ColValue")
        Me.ColValue.Name = "ColValue"
        '
        'FrmViewDC
        '
        resources.ApplyResources(Me, "$this")
        Me.MinimizeBox = False
        Me.Name = "FrmViewDC"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvDC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvDC As System.Windows.Forms.DataGridView
    Friend WithEvents ColField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
