<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmHistory
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvBibHistory = New System.Windows.Forms.DataGridView()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colaction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colusername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldateact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInfoSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInfoImg = New System.Windows.Forms.DataGridViewImageColumn()
        Me.NoteDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvBibHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvBibHistory)
        Me.pnlBackground.Size = New System.Drawing.Size(602, 294)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(361, 20)
        Me.lblTitle.Text = "ประวัติระเบียน"
        '
        'dgvBibHistory
        '
        Me.dgvBibHistory.AllowUserToAddRows = False
        Me.dgvBibHistory.AllowUserToDeleteRows = False
        Me.dgvBibHistory.AllowUserToResizeColumns = False
        Me.dgvBibHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.dgvBibHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBibHistory.BackgroundColor = System.Drawing.Color.White
        Me.dgvBibHistory.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBibHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBibHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBibHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNo, Me.Colaction, Me.Colusername, Me.Coldateact, Me.ColInfoSt, Me.ColInfoImg, Me.NoteDetail})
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
        Me.dgvBibHistory.Size = New System.Drawing.Size(598, 290)
        Me.dgvBibHistory.TabIndex = 7
        Me.dgvBibHistory.TabStop = False
        '
        'colNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.colNo.HeaderText = "ลำดับ"
        Me.colNo.Name = "colNo"
        Me.colNo.ReadOnly = True
        Me.colNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'ColInfoSt
        '
        Me.ColInfoSt.HeaderText = "Column1"
        Me.ColInfoSt.Name = "ColInfoSt"
        Me.ColInfoSt.ReadOnly = True
        Me.ColInfoSt.Visible = False
        Me.ColInfoSt.Width = 10
        '
        'ColInfoImg
        '
        Me.ColInfoImg.HeaderText = ""
        Me.ColInfoImg.Name = "ColInfoImg"
        Me.ColInfoImg.ReadOnly = True
        Me.ColInfoImg.Width = 20
        '
        'NoteDetail
        '
        Me.NoteDetail.HeaderText = "Note Detail"
        Me.NoteDetail.Name = "NoteDetail"
        Me.NoteDetail.ReadOnly = True
        Me.NoteDetail.Visible = False
        '
        'AuthFrmHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 318)
        Me.Name = "AuthFrmHistory"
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
    Friend WithEvents ColInfoSt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInfoImg As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents NoteDetail As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
