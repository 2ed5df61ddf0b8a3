<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgPayBorrowDetail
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgPayBorrowDetail))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbBorrow = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvBorrow = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BGSOURCENAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BGSOURCENAMEENG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpayamount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpayflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.grbBorrow.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbBorrow)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grbBorrow
        '
        Me.grbBorrow.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.grbBorrow, "grbBorrow")
        Me.grbBorrow.Name = "grbBorrow"
        Me.grbBorrow.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvBorrow)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvBorrow
        '
        Me.dgvBorrow.AllowUserToAddRows = False
        Me.dgvBorrow.AllowUserToDeleteRows = False
        Me.dgvBorrow.AllowUserToOrderColumns = True
        Me.dgvBorrow.AllowUserToResizeRows = False
        Me.dgvBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.BGSOURCENAME, Me.Collender, Me.BGSOURCENAMEENG, Me.Colpayamount, Me.Colpayflag})
        resources.ApplyResources(Me.dgvBorrow, "dgvBorrow")
        Me.dgvBorrow.MultiSelect = False
        Me.dgvBorrow.Name = "dgvBorrow"
        Me.dgvBorrow.ReadOnly = True
        Me.dgvBorrow.RowHeadersVisible = False
        Me.dgvBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'BGSOURCENAME
        '
        Me.BGSOURCENAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.BGSOURCENAME.DataPropertyName = "BGSOURCENAME"
        resources.ApplyResources(Me.BGSOURCENAME, "BGSOURCENAME")
        Me.BGSOURCENAME.Name = "BGSOURCENAME"
        Me.BGSOURCENAME.ReadOnly = True
        '
        'Collender
        '
        resources.ApplyResources(Me.Collender, "Collender")
        Me.Collender.Name = "Collender"
        Me.Collender.ReadOnly = True
        '
        'BGSOURCENAMEENG
        '
        Me.BGSOURCENAMEENG.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.BGSOURCENAMEENG.DataPropertyName = "BGSOURCENAMEENG"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.BGSOURCENAMEENG.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.BGSOURCENAMEENG, "BGSOURCENAMEENG")
        Me.BGSOURCENAMEENG.Name = "BGSOURCENAMEENG"
        Me.BGSOURCENAMEENG.ReadOnly = True
        '
        'Colpayamount
        '
        Me.Colpayamount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colpayamount.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Colpayamount, "Colpayamount")
        Me.Colpayamount.Name = "Colpayamount"
        Me.Colpayamount.ReadOnly = True
        '
        'Colpayflag
        '
        Me.Colpayflag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colpayflag, "Colpayflag")
        Me.Colpayflag.Name = "Colpayflag"
        Me.Colpayflag.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DlgPayBorrowDetail
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "DlgPayBorrowDetail"
        Me.pnlBackground.ResumeLayout(False)
        Me.grbBorrow.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbBorrow As System.Windows.Forms.GroupBox
    Friend WithEvents dgvBorrow As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BGSOURCENAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BGSOURCENAMEENG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpayamount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpayflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
