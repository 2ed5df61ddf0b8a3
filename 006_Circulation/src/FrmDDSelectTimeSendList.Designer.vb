<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDDSelectTimeSendList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDDSelectTimeSendList))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvsvtime = New System.Windows.Forms.DataGridView()
        Me.coldisplay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colvalue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvsvtime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.dgvsvtime)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dgvsvtime
        '
        resources.ApplyResources(Me.dgvsvtime, "dgvsvtime")
        Me.dgvsvtime.AllowUserToAddRows = False
        Me.dgvsvtime.AllowUserToDeleteRows = False
        Me.dgvsvtime.AllowUserToResizeRows = False
        Me.dgvsvtime.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvsvtime.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvsvtime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvsvtime.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coldisplay, Me.colvalue})
        Me.dgvsvtime.Name = "dgvsvtime"
        Me.dgvsvtime.RowHeadersVisible = False
        '
        'coldisplay
        '
        Me.coldisplay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.coldisplay, "coldisplay")
        Me.coldisplay.Name = "coldisplay"
        Me.coldisplay.ReadOnly = True
        '
        'colvalue
        '
        resources.ApplyResources(Me.colvalue, "colvalue")
        Me.colvalue.Name = "colvalue"
        '
        'FrmDDSelectTimeSendList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmDDSelectTimeSendList"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvsvtime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvsvtime As System.Windows.Forms.DataGridView
    Friend WithEvents coldisplay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colvalue As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
