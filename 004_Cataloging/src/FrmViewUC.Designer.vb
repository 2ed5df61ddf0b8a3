<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmViewUC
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmViewUC))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbMerge = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewRec = New System.Windows.Forms.ToolStripButton()
        Me.dgvUC = New System.Windows.Forms.DataGridView()
        Me.ColTagID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvUC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvUC)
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
        Me.dlgSave.FileName = "uc"
        resources.ApplyResources(Me.dlgSave, "dlgSave")
        Me.dlgSave.RestoreDirectory = True
        Me.dlgSave.SupportMultiDottedExtensions = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExport, Me.tsbMerge, Me.tsbNewRec})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbExport
        '
        Me.tsbExport.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbExport, "tsbExport")
        Me.tsbExport.Name = "tsbExport"
        '
        'tsbMerge
        '
        Me.tsbMerge.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbMerge, "tsbMerge")
        Me.tsbMerge.Name = "tsbMerge"
        '
        'tsbNewRec
        '
        Me.tsbNewRec.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbNewRec, "tsbNewRec")
        Me.tsbNewRec.Name = "tsbNewRec"
        '
        'dgvUC
        '
        Me.dgvUC.AllowUserToAddRows = False
        Me.dgvUC.AllowUserToDeleteRows = False
        Me.dgvUC.AllowUserToResizeColumns = False
        Me.dgvUC.AllowUserToResizeRows = False
        Me.dgvUC.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvUC.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvUC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTagID, Me.ColInd1, Me.ColInd2, Me.ColSubfield, Me.ColAuth})
        resources.ApplyResources(Me.dgvUC, "dgvUC")
        Me.dgvUC.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvUC.Name = "dgvUC"
        Me.dgvUC.RowHeadersVisible = False
        Me.dgvUC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ColTagID
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColTagID.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColTagID, "ColTagID")
        Me.ColTagID.Name = "ColTagID"
        Me.ColTagID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColInd1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColInd1.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColInd1, "ColInd1")
        Me.ColInd1.Name = "ColInd1"
        Me.ColInd1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColInd2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColInd2.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColInd2, "ColInd2")
        Me.ColInd2.Name = "ColInd2"
        Me.ColInd2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSubfield
        '
        Me.ColSubfield.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSubfield.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColSubfield, "ColSubfield")
        Me.ColSubfield.Name = "ColSubfield"
        Me.ColSubfield.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColAuth
        '
        resources.ApplyResources(Me.ColAuth, "ColAuth")
        Me.ColAuth.Name = "ColAuth"
        '
        'FrmViewUC
        '
        resources.ApplyResources(Me, "$this")
        Me.MinimizeBox = False
        Me.Name = "FrmViewUC"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvUC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMerge As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNewRec As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dgvUC As System.Windows.Forms.DataGridView
    Friend WithEvents ColTagID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuth As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
