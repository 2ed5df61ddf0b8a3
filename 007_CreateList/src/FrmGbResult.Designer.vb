<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGbResult
    Inherits BelsaVik._inheritForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvSuccess = New System.Windows.Forms.DataGridView()
        Me.ColSNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvFailure = New System.Windows.Forms.DataGridView()
        Me.ColFNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFMsg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvSuccess, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvFailure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Padding = New System.Windows.Forms.Padding(4)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvSuccess)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(212, 418)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Success"
        '
        'dgvSuccess
        '
        Me.dgvSuccess.AllowUserToAddRows = False
        Me.dgvSuccess.AllowUserToDeleteRows = False
        Me.dgvSuccess.AllowUserToResizeColumns = False
        Me.dgvSuccess.AllowUserToResizeRows = False
        Me.dgvSuccess.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuccess.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSuccess.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSNo, Me.ColSID})
        Me.dgvSuccess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSuccess.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSuccess.Location = New System.Drawing.Point(4, 19)
        Me.dgvSuccess.Name = "dgvSuccess"
        Me.dgvSuccess.RowHeadersVisible = False
        Me.dgvSuccess.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSuccess.Size = New System.Drawing.Size(204, 395)
        Me.dgvSuccess.TabIndex = 1
        '
        'ColSNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColSNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColSNo.HeaderText = "No."
        Me.ColSNo.Name = "ColSNo"
        Me.ColSNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColSNo.Width = 50
        '
        'ColSID
        '
        Me.ColSID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColSID.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColSID.HeaderText = "Record ID"
        Me.ColSID.Name = "ColSID"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvFailure)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(216, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 3, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(506, 418)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Failure"
        '
        'dgvFailure
        '
        Me.dgvFailure.AllowUserToAddRows = False
        Me.dgvFailure.AllowUserToDeleteRows = False
        Me.dgvFailure.AllowUserToResizeColumns = False
        Me.dgvFailure.AllowUserToResizeRows = False
        Me.dgvFailure.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFailure.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvFailure.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFNo, Me.ColFID, Me.ColFMsg})
        Me.dgvFailure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFailure.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvFailure.Location = New System.Drawing.Point(4, 19)
        Me.dgvFailure.Name = "dgvFailure"
        Me.dgvFailure.RowHeadersVisible = False
        Me.dgvFailure.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFailure.Size = New System.Drawing.Size(498, 395)
        Me.dgvFailure.TabIndex = 1
        '
        'ColFNo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColFNo.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColFNo.HeaderText = "No."
        Me.ColFNo.Name = "ColFNo"
        Me.ColFNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColFNo.Width = 50
        '
        'ColFID
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColFID.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColFID.HeaderText = "Record ID"
        Me.ColFID.Name = "ColFID"
        Me.ColFID.Width = 150
        '
        'ColFMsg
        '
        Me.ColFMsg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColFMsg.HeaderText = "Message"
        Me.ColFMsg.Name = "ColFMsg"
        '
        'FrmGbResult
        '
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmGbResult"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvSuccess, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvFailure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSuccess As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvFailure As System.Windows.Forms.DataGridView
    Friend WithEvents ColSNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFMsg As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
