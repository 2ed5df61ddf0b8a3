<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHelp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHelp))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvSymbol = New System.Windows.Forms.DataGridView()
        Me.ColImg = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvSymbol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.dgvSymbol)
        Me.pnlBackground.Controls.Add(Me.Label1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'dgvSymbol
        '
        resources.ApplyResources(Me.dgvSymbol, "dgvSymbol")
        Me.dgvSymbol.AllowUserToAddRows = False
        Me.dgvSymbol.AllowUserToDeleteRows = False
        Me.dgvSymbol.AllowUserToOrderColumns = True
        Me.dgvSymbol.AllowUserToResizeColumns = False
        Me.dgvSymbol.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSymbol.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSymbol.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvSymbol.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSymbol.ColumnHeadersVisible = False
        Me.dgvSymbol.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColImg, Me.colDesc})
        Me.dgvSymbol.Name = "dgvSymbol"
        Me.dgvSymbol.RowHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(3)
        Me.dgvSymbol.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSymbol.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvSymbol.RowTemplate.DefaultCellStyle.Padding = New System.Windows.Forms.Padding(3)
        Me.dgvSymbol.RowTemplate.Height = 26
        '
        'ColImg
        '
        resources.ApplyResources(Me.ColImg, "ColImg")
        Me.ColImg.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColImg.Name = "ColImg"
        Me.ColImg.ReadOnly = True
        '
        'colDesc
        '
        Me.colDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colDesc, "colDesc")
        Me.colDesc.Name = "colDesc"
        Me.colDesc.ReadOnly = True
        Me.colDesc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FrmHelp
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Name = "FrmHelp"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvSymbol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvSymbol As System.Windows.Forms.DataGridView
    Friend WithEvents ColImg As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
