<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGBSearchCrl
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscCrlType = New System.Windows.Forms.ToolStripComboBox()
        Me.tstCrlSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbCrlSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewCrl = New System.Windows.Forms.ToolStripButton()
        Me.dgvCrl = New System.Windows.Forms.DataGridView()
        Me.ColCrlNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlOfficer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCrlID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvCrlRecords = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lblCrlTotal = New System.Windows.Forms.ToolStripLabel()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvCrl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvCrlRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.dgvCrl)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 487)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(495, 20)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSend)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 458)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(732, 27)
        Me.Panel1.TabIndex = 17
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Location = New System.Drawing.Point(582, 4)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(148, 24)
        Me.btnSend.TabIndex = 0
        Me.btnSend.Text = "Send records"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscCrlType, Me.tstCrlSearch, Me.tsbCrlSearch, Me.tsbViewCrl})
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(4, 0, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(732, 25)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripLabel1.Text = "Create list :"
        '
        'tscCrlType
        '
        Me.tscCrlType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscCrlType.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscCrlType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscCrlType.Name = "tscCrlType"
        Me.tscCrlType.Size = New System.Drawing.Size(120, 25)
        '
        'tstCrlSearch
        '
        Me.tstCrlSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstCrlSearch.Name = "tstCrlSearch"
        Me.tstCrlSearch.Size = New System.Drawing.Size(180, 25)
        '
        'tsbCrlSearch
        '
        Me.tsbCrlSearch.Image = My.Resources.Resources.Search24
        Me.tsbCrlSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCrlSearch.Name = "tsbCrlSearch"
        Me.tsbCrlSearch.Size = New System.Drawing.Size(58, 22)
        Me.tsbCrlSearch.Text = "ค้นหา"
        '
        'tsbViewCrl
        '
        Me.tsbViewCrl.Image = My.Resources.Resources.View24
        Me.tsbViewCrl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewCrl.Name = "tsbViewCrl"
        Me.tsbViewCrl.Size = New System.Drawing.Size(103, 22)
        Me.tsbViewCrl.Text = "View records"
        '
        'dgvCrl
        '
        Me.dgvCrl.AllowUserToAddRows = False
        Me.dgvCrl.AllowUserToDeleteRows = False
        Me.dgvCrl.AllowUserToResizeColumns = False
        Me.dgvCrl.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCrl.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCrl.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCrl.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCrl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCrl.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCrlNo, Me.ColCrlName, Me.ColCrlTotal, Me.ColCrlDesc, Me.ColCrlOfficer, Me.ColCrlDate, Me.ColCrlID})
        Me.dgvCrl.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvCrl.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCrl.Location = New System.Drawing.Point(2, 27)
        Me.dgvCrl.Name = "dgvCrl"
        Me.dgvCrl.RowHeadersVisible = False
        Me.dgvCrl.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCrl.Size = New System.Drawing.Size(732, 200)
        Me.dgvCrl.TabIndex = 19
        '
        'ColCrlNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCrlNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColCrlNo.HeaderText = "No."
        Me.ColCrlNo.Name = "ColCrlNo"
        Me.ColCrlNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCrlNo.Width = 40
        '
        'ColCrlName
        '
        Me.ColCrlName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCrlName.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColCrlName.FillWeight = 30.0!
        Me.ColCrlName.HeaderText = "ชื่อ"
        Me.ColCrlName.Name = "ColCrlName"
        '
        'ColCrlTotal
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCrlTotal.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColCrlTotal.HeaderText = "จำนวน"
        Me.ColCrlTotal.Name = "ColCrlTotal"
        Me.ColCrlTotal.Visible = False
        Me.ColCrlTotal.Width = 60
        '
        'ColCrlDesc
        '
        Me.ColCrlDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCrlDesc.FillWeight = 30.0!
        Me.ColCrlDesc.HeaderText = "รายละเอียด"
        Me.ColCrlDesc.Name = "ColCrlDesc"
        '
        'ColCrlOfficer
        '
        Me.ColCrlOfficer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCrlOfficer.FillWeight = 30.0!
        Me.ColCrlOfficer.HeaderText = "ผู้สร้าง"
        Me.ColCrlOfficer.Name = "ColCrlOfficer"
        '
        'ColCrlDate
        '
        Me.ColCrlDate.HeaderText = "วันที่สร้าง"
        Me.ColCrlDate.Name = "ColCrlDate"
        '
        'ColCrlID
        '
        Me.ColCrlID.HeaderText = "CrlID"
        Me.ColCrlID.Name = "ColCrlID"
        Me.ColCrlID.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvCrlRecords)
        Me.GroupBox1.Controls.Add(Me.ToolStrip2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(2, 227)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 0, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(732, 231)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Result"
        '
        'dgvCrlRecords
        '
        Me.dgvCrlRecords.AllowUserToAddRows = False
        Me.dgvCrlRecords.AllowUserToDeleteRows = False
        Me.dgvCrlRecords.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCrlRecords.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvCrlRecords.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvCrlRecords.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvCrlRecords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCrlRecords.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo})
        Me.dgvCrlRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCrlRecords.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCrlRecords.Location = New System.Drawing.Point(4, 41)
        Me.dgvCrlRecords.Name = "dgvCrlRecords"
        Me.dgvCrlRecords.RowHeadersVisible = False
        Me.dgvCrlRecords.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCrlRecords.Size = New System.Drawing.Size(724, 186)
        Me.dgvCrlRecords.TabIndex = 3
        '
        'ColNo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColNo.HeaderText = "No."
        Me.ColNo.Name = "ColNo"
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColNo.Width = 40
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCrlTotal})
        Me.ToolStrip2.Location = New System.Drawing.Point(4, 16)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(4, 0, 1, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(724, 25)
        Me.ToolStrip2.TabIndex = 14
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'lblCrlTotal
        '
        Me.lblCrlTotal.Name = "lblCrlTotal"
        Me.lblCrlTotal.Size = New System.Drawing.Size(89, 22)
        Me.lblCrlTotal.Text = "Total 0 record"
        '
        'FrmGBSearchCrl
        '
        Me.ClientSize = New System.Drawing.Size(740, 511)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmGBSearchCrl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvCrl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvCrlRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscCrlType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tstCrlSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbCrlSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbViewCrl As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvCrl As System.Windows.Forms.DataGridView
    Friend WithEvents ColCrlNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlOfficer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCrlID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCrlRecords As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblCrlTotal As System.Windows.Forms.ToolStripLabel
End Class
