<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDDSelectTimesSendRound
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDDSelectTimesSendRound))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvSenddate = New System.Windows.Forms.DataGridView()
        Me.collocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsenddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldateval = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coledit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSenddate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.dgvSenddate)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'dgvSenddate
        '
        resources.ApplyResources(Me.dgvSenddate, "dgvSenddate")
        Me.dgvSenddate.AllowUserToAddRows = False
        Me.dgvSenddate.AllowUserToDeleteRows = False
        Me.dgvSenddate.AllowUserToResizeRows = False
        Me.dgvSenddate.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSenddate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvSenddate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSenddate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.collocationname, Me.colsenddate, Me.colddlocationid, Me.coldateval, Me.coledit, Me.Column1})
        Me.dgvSenddate.Name = "dgvSenddate"
        Me.dgvSenddate.RowHeadersVisible = False
        '
        'collocationname
        '
        resources.ApplyResources(Me.collocationname, "collocationname")
        Me.collocationname.Name = "collocationname"
        '
        'colsenddate
        '
        resources.ApplyResources(Me.colsenddate, "colsenddate")
        Me.colsenddate.Name = "colsenddate"
        Me.colsenddate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colsenddate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colddlocationid
        '
        resources.ApplyResources(Me.colddlocationid, "colddlocationid")
        Me.colddlocationid.Name = "colddlocationid"
        Me.colddlocationid.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colddlocationid.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'coldateval
        '
        resources.ApplyResources(Me.coldateval, "coldateval")
        Me.coldateval.Name = "coldateval"
        '
        'coledit
        '
        resources.ApplyResources(Me.coledit, "coledit")
        Me.coledit.Image = My.Resources.Resources.GridEdit16
        Me.coledit.Name = "coledit"
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.btnCancel)
        Me.Panel3.Controls.Add(Me.btnSave)
        Me.Panel3.Name = "Panel3"
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.GridEdit16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'FrmDDSelectTimesSendRound
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmDDSelectTimesSendRound"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvSenddate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvSenddate As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents collocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldateval As DataGridViewTextBoxColumn
    Friend WithEvents coledit As DataGridViewImageColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
End Class
