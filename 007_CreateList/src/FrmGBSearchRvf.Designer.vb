<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGBSearchRvf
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tscRvf = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tscRvfType = New System.Windows.Forms.ToolStripComboBox()
        Me.tstRvfSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbRvfSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbViewRvf = New System.Windows.Forms.ToolStripButton()
        Me.dgvRvf = New System.Windows.Forms.DataGridView()
        Me.ColRvfNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRvfName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRvftypename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRvfCreator = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRvfDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRvfTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRvfID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRvftypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvRvfRecords = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.lblRvfTotal = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.tscRvf.SuspendLayout()
        CType(Me.dgvRvf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvRvfRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.dgvRvf)
        Me.pnlBackground.Controls.Add(Me.tscRvf)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 487)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(495, 20)
        '
        'tscRvf
        '
        Me.tscRvf.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscRvf.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tscRvf.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tscRvfType, Me.tstRvfSearch, Me.tsbRvfSearch, Me.ToolStripSeparator1, Me.tsbViewRvf})
        Me.tscRvf.Location = New System.Drawing.Point(2, 2)
        Me.tscRvf.Name = "tscRvf"
        Me.tscRvf.Padding = New System.Windows.Forms.Padding(4, 0, 1, 0)
        Me.tscRvf.Size = New System.Drawing.Size(732, 25)
        Me.tscRvf.TabIndex = 1
        Me.tscRvf.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripLabel2.Text = "Review file :"
        '
        'tscRvfType
        '
        Me.tscRvfType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscRvfType.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscRvfType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscRvfType.Name = "tscRvfType"
        Me.tscRvfType.Size = New System.Drawing.Size(120, 25)
        '
        'tstRvfSearch
        '
        Me.tstRvfSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstRvfSearch.Name = "tstRvfSearch"
        Me.tstRvfSearch.Size = New System.Drawing.Size(180, 25)
        '
        'tsbRvfSearch
        '
        Me.tsbRvfSearch.Image = My.Resources.Resources.Search24
        Me.tsbRvfSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRvfSearch.Name = "tsbRvfSearch"
        Me.tsbRvfSearch.Size = New System.Drawing.Size(58, 22)
        Me.tsbRvfSearch.Text = "ค้นหา"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbViewRvf
        '
        Me.tsbViewRvf.Image = My.Resources.Resources.View24
        Me.tsbViewRvf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewRvf.Name = "tsbViewRvf"
        Me.tsbViewRvf.Size = New System.Drawing.Size(103, 22)
        Me.tsbViewRvf.Text = "View records"
        '
        'dgvRvf
        '
        Me.dgvRvf.AllowUserToAddRows = False
        Me.dgvRvf.AllowUserToDeleteRows = False
        Me.dgvRvf.AllowUserToResizeColumns = False
        Me.dgvRvf.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRvf.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvRvf.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRvf.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvRvf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRvf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRvfNo, Me.ColRvfName, Me.colRvftypename, Me.colRvfCreator, Me.ColRvfDate, Me.ColRvfTotal, Me.ColRvfID, Me.colRvftypeID})
        Me.dgvRvf.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvRvf.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRvf.Location = New System.Drawing.Point(2, 27)
        Me.dgvRvf.MultiSelect = False
        Me.dgvRvf.Name = "dgvRvf"
        Me.dgvRvf.RowHeadersVisible = False
        Me.dgvRvf.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRvf.Size = New System.Drawing.Size(732, 200)
        Me.dgvRvf.TabIndex = 3
        '
        'ColRvfNo
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColRvfNo.DefaultCellStyle = DataGridViewCellStyle21
        Me.ColRvfNo.HeaderText = "No."
        Me.ColRvfNo.Name = "ColRvfNo"
        Me.ColRvfNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColRvfNo.Width = 40
        '
        'ColRvfName
        '
        Me.ColRvfName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColRvfName.DefaultCellStyle = DataGridViewCellStyle22
        Me.ColRvfName.HeaderText = "ชื่อ"
        Me.ColRvfName.Name = "ColRvfName"
        '
        'colRvftypename
        '
        Me.colRvftypename.HeaderText = "ประเภท"
        Me.colRvftypename.Name = "colRvftypename"
        Me.colRvftypename.Visible = False
        '
        'colRvfCreator
        '
        Me.colRvfCreator.HeaderText = "ผู้สร้าง"
        Me.colRvfCreator.Name = "colRvfCreator"
        Me.colRvfCreator.Width = 150
        '
        'ColRvfDate
        '
        Me.ColRvfDate.HeaderText = "วันที่"
        Me.ColRvfDate.Name = "ColRvfDate"
        Me.ColRvfDate.Width = 90
        '
        'ColRvfTotal
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColRvfTotal.DefaultCellStyle = DataGridViewCellStyle23
        Me.ColRvfTotal.HeaderText = "จำนวน"
        Me.ColRvfTotal.Name = "ColRvfTotal"
        Me.ColRvfTotal.Width = 60
        '
        'ColRvfID
        '
        Me.ColRvfID.HeaderText = "RvfID"
        Me.ColRvfID.Name = "ColRvfID"
        Me.ColRvfID.Visible = False
        '
        'colRvftypeID
        '
        Me.colRvftypeID.HeaderText = "type"
        Me.colRvftypeID.Name = "colRvftypeID"
        Me.colRvftypeID.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvRvfRecords)
        Me.GroupBox2.Controls.Add(Me.ToolStrip4)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(2, 227)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 0, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(732, 231)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Result"
        '
        'dgvRvfRecords
        '
        Me.dgvRvfRecords.AllowUserToAddRows = False
        Me.dgvRvfRecords.AllowUserToDeleteRows = False
        Me.dgvRvfRecords.AllowUserToResizeRows = False
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRvfRecords.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.dgvRvfRecords.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvRvfRecords.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvRvfRecords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRvfRecords.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dgvRvfRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRvfRecords.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRvfRecords.Location = New System.Drawing.Point(4, 41)
        Me.dgvRvfRecords.Name = "dgvRvfRecords"
        Me.dgvRvfRecords.RowHeadersVisible = False
        Me.dgvRvfRecords.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRvfRecords.Size = New System.Drawing.Size(724, 186)
        Me.dgvRvfRecords.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn1.HeaderText = "No."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblRvfTotal})
        Me.ToolStrip4.Location = New System.Drawing.Point(4, 16)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Padding = New System.Windows.Forms.Padding(4, 0, 1, 0)
        Me.ToolStrip4.Size = New System.Drawing.Size(724, 25)
        Me.ToolStrip4.TabIndex = 15
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'lblRvfTotal
        '
        Me.lblRvfTotal.Name = "lblRvfTotal"
        Me.lblRvfTotal.Size = New System.Drawing.Size(89, 22)
        Me.lblRvfTotal.Text = "Total 0 record"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSend)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 458)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(732, 27)
        Me.Panel1.TabIndex = 16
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
        'FrmGBSearchRvf
        '
        Me.ClientSize = New System.Drawing.Size(740, 511)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmGBSearchRvf"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.tscRvf.ResumeLayout(False)
        Me.tscRvf.PerformLayout()
        CType(Me.dgvRvf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvRvfRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tscRvf As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscRvfType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tstRvfSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbRvfSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbViewRvf As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvRvf As System.Windows.Forms.DataGridView
    Friend WithEvents ColRvfNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRvftypename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRvfCreator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRvftypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvRvfRecords As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblRvfTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSend As System.Windows.Forms.Button

End Class
