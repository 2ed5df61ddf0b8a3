<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBibHistory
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
        Me.dgvBibHistory = New System.Windows.Forms.DataGridView()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colaction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colusername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldateact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvBibHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvBibHistory)
        Me.pnlBackground.Size = New System.Drawing.Size(635, 309)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(543, 20)
        Me.lblTitle.Text = "ประวัติระเบียน"
        '
        'dgvBibHistory
        '
        Me.dgvBibHistory.AllowUserToAddRows = False
        Me.dgvBibHistory.AllowUserToDeleteRows = False
        Me.dgvBibHistory.AllowUserToResizeColumns = False
        Me.dgvBibHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.dgvBibHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvBibHistory.BackgroundColor = System.Drawing.Color.White
        Me.dgvBibHistory.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBibHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvBibHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBibHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNo, Me.Colaction, Me.Colusername, Me.Coldateact})
        Me.dgvBibHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBibHistory.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBibHistory.Location = New System.Drawing.Point(2, 2)
        Me.dgvBibHistory.MultiSelect = False
        Me.dgvBibHistory.Name = "dgvBibHistory"
        Me.dgvBibHistory.ReadOnly = True
        Me.dgvBibHistory.RowHeadersVisible = False
        Me.dgvBibHistory.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvBibHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvBibHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBibHistory.ShowCellErrors = False
        Me.dgvBibHistory.ShowEditingIcon = False
        Me.dgvBibHistory.ShowRowErrors = False
        Me.dgvBibHistory.Size = New System.Drawing.Size(631, 305)
        Me.dgvBibHistory.TabIndex = 6
        Me.dgvBibHistory.TabStop = False
        '
        'colNo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNo.DefaultCellStyle = DataGridViewCellStyle6
        Me.colNo.HeaderText = "ลำดับ"
        Me.colNo.Name = "colNo"
        Me.colNo.ReadOnly = True
        Me.colNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNo.Visible = False
        Me.colNo.Width = 40
        '
        'Colaction
        '
        Me.Colaction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Colaction.HeaderText = "การดำเนินการ"
        Me.Colaction.Name = "Colaction"
        Me.Colaction.ReadOnly = True
        Me.Colaction.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colusername
        '
        Me.Colusername.HeaderText = "ผู้ดำเนินการ"
        Me.Colusername.Name = "Colusername"
        Me.Colusername.ReadOnly = True
        Me.Colusername.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colusername.Width = 180
        '
        'Coldateact
        '
        Me.Coldateact.HeaderText = "วันที่"
        Me.Coldateact.Name = "Coldateact"
        Me.Coldateact.ReadOnly = True
        Me.Coldateact.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Coldateact.Width = 140
        '
        'FrmBibHistory
        '
        Me.AllowResize = False
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(639, 333)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBibHistory"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ประวัติระเบียน"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvBibHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvBibHistory As System.Windows.Forms.DataGridView
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colaction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colusername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldateact As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
