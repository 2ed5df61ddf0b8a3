<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmIncomplete
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthFrmIncomplete))
        Me.grpIncompleteType = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dbvIncompleteType = New System.Windows.Forms.DataGridView()
        Me.incompRec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incompNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incompTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpResult = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvSearchAuth = New System.Windows.Forms.DataGridView()
        Me.ColAuthNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPicSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthDisplay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthRelation = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ColAuthStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeAlsoStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAuthDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.grpIncompleteType.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dbvIncompleteType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpResult.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Button1)
        Me.pnlBackground.Controls.Add(Me.PictureBox1)
        Me.pnlBackground.Controls.Add(Me.grpResult)
        Me.pnlBackground.Controls.Add(Me.grpIncompleteType)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(491, 20)
        Me.lblTitle.Text = "AuthFrmIncomplete"
        '
        'grpIncompleteType
        '
        Me.grpIncompleteType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpIncompleteType.Controls.Add(Me.Panel4)
        Me.grpIncompleteType.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpIncompleteType.Location = New System.Drawing.Point(3, 3)
        Me.grpIncompleteType.Name = "grpIncompleteType"
        Me.grpIncompleteType.Size = New System.Drawing.Size(732, 140)
        Me.grpIncompleteType.TabIndex = 12
        Me.grpIncompleteType.TabStop = False
        Me.grpIncompleteType.Text = "รายการที่รอตรวจสอบ"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dbvIncompleteType)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.ForeColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(3, 19)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(726, 118)
        Me.Panel4.TabIndex = 0
        '
        'dbvIncompleteType
        '
        Me.dbvIncompleteType.AllowUserToAddRows = False
        Me.dbvIncompleteType.AllowUserToDeleteRows = False
        Me.dbvIncompleteType.AllowUserToResizeColumns = False
        Me.dbvIncompleteType.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        Me.dbvIncompleteType.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dbvIncompleteType.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbvIncompleteType.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dbvIncompleteType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbvIncompleteType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.incompRec, Me.incompNumber, Me.incompTypeID})
        Me.dbvIncompleteType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbvIncompleteType.Location = New System.Drawing.Point(0, 0)
        Me.dbvIncompleteType.Name = "dbvIncompleteType"
        Me.dbvIncompleteType.RowHeadersVisible = False
        Me.dbvIncompleteType.Size = New System.Drawing.Size(726, 118)
        Me.dbvIncompleteType.TabIndex = 5
        '
        'incompRec
        '
        Me.incompRec.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.incompRec.HeaderText = "รายการ"
        Me.incompRec.Name = "incompRec"
        '
        'incompNumber
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.incompNumber.DefaultCellStyle = DataGridViewCellStyle9
        Me.incompNumber.HeaderText = "จำนวน"
        Me.incompNumber.Name = "incompNumber"
        '
        'incompTypeID
        '
        Me.incompTypeID.HeaderText = "TypeID"
        Me.incompTypeID.Name = "incompTypeID"
        Me.incompTypeID.Visible = False
        Me.incompTypeID.Width = 50
        '
        'grpResult
        '
        Me.grpResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpResult.Controls.Add(Me.Panel1)
        Me.grpResult.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpResult.Location = New System.Drawing.Point(6, 188)
        Me.grpResult.Name = "grpResult"
        Me.grpResult.Size = New System.Drawing.Size(1064, 523)
        Me.grpResult.TabIndex = 14
        Me.grpResult.TabStop = False
        Me.grpResult.Text = "Record"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.dgvSearchAuth)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(2, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1058, 503)
        Me.Panel1.TabIndex = 0
        '
        'dgvSearchAuth
        '
        Me.dgvSearchAuth.AllowUserToAddRows = False
        Me.dgvSearchAuth.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSearchAuth.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvSearchAuth.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchAuth.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvSearchAuth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchAuth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAuthNum, Me.ColAuthType, Me.ColAuthTag, Me.ColAuthID, Me.ColPicSt, Me.ColAuthDisplay, Me.ColAuthRelation, Me.ColAuthStatus, Me.ColSeeStatus, Me.ColSeeID, Me.ColSeeAlsoStatus, Me.ColAuthEdit, Me.ColAuthDelete})
        Me.dgvSearchAuth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSearchAuth.Location = New System.Drawing.Point(0, 0)
        Me.dgvSearchAuth.Name = "dgvSearchAuth"
        Me.dgvSearchAuth.ReadOnly = True
        Me.dgvSearchAuth.RowHeadersVisible = False
        Me.dgvSearchAuth.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchAuth.Size = New System.Drawing.Size(1058, 503)
        Me.dgvSearchAuth.TabIndex = 14
        '
        'ColAuthNum
        '
        Me.ColAuthNum.HeaderText = ""
        Me.ColAuthNum.Name = "ColAuthNum"
        Me.ColAuthNum.ReadOnly = True
        Me.ColAuthNum.Width = 50
        '
        'ColAuthType
        '
        Me.ColAuthType.HeaderText = "ประเภท"
        Me.ColAuthType.Name = "ColAuthType"
        Me.ColAuthType.ReadOnly = True
        Me.ColAuthType.Visible = False
        Me.ColAuthType.Width = 70
        '
        'ColAuthTag
        '
        Me.ColAuthTag.HeaderText = "เขตข้อมูล"
        Me.ColAuthTag.Name = "ColAuthTag"
        Me.ColAuthTag.ReadOnly = True
        Me.ColAuthTag.Width = 50
        '
        'ColAuthID
        '
        Me.ColAuthID.HeaderText = "หมายเลขระเบียน"
        Me.ColAuthID.Name = "ColAuthID"
        Me.ColAuthID.ReadOnly = True
        Me.ColAuthID.Width = 85
        '
        'ColPicSt
        '
        Me.ColPicSt.HeaderText = ""
        Me.ColPicSt.Name = "ColPicSt"
        Me.ColPicSt.ReadOnly = True
        Me.ColPicSt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPicSt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColPicSt.Visible = False
        Me.ColPicSt.Width = 20
        '
        'ColAuthDisplay
        '
        Me.ColAuthDisplay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAuthDisplay.HeaderText = "รายการ"
        Me.ColAuthDisplay.Name = "ColAuthDisplay"
        Me.ColAuthDisplay.ReadOnly = True
        '
        'ColAuthRelation
        '
        Me.ColAuthRelation.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.ColAuthRelation.HeaderText = ""
        Me.ColAuthRelation.Name = "ColAuthRelation"
        Me.ColAuthRelation.ReadOnly = True
        Me.ColAuthRelation.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAuthRelation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAuthRelation.Visible = False
        Me.ColAuthRelation.Width = 50
        '
        'ColAuthStatus
        '
        Me.ColAuthStatus.HeaderText = "สถานะ"
        Me.ColAuthStatus.Name = "ColAuthStatus"
        Me.ColAuthStatus.ReadOnly = True
        Me.ColAuthStatus.Visible = False
        '
        'ColSeeStatus
        '
        Me.ColSeeStatus.HeaderText = "SeeStatus"
        Me.ColSeeStatus.Name = "ColSeeStatus"
        Me.ColSeeStatus.ReadOnly = True
        Me.ColSeeStatus.Visible = False
        Me.ColSeeStatus.Width = 50
        '
        'ColSeeID
        '
        Me.ColSeeID.HeaderText = "SeeID"
        Me.ColSeeID.Name = "ColSeeID"
        Me.ColSeeID.ReadOnly = True
        Me.ColSeeID.Visible = False
        Me.ColSeeID.Width = 50
        '
        'ColSeeAlsoStatus
        '
        Me.ColSeeAlsoStatus.HeaderText = "SeeAlsoStatus"
        Me.ColSeeAlsoStatus.Name = "ColSeeAlsoStatus"
        Me.ColSeeAlsoStatus.ReadOnly = True
        Me.ColSeeAlsoStatus.Visible = False
        Me.ColSeeAlsoStatus.Width = 50
        '
        'ColAuthEdit
        '
        Me.ColAuthEdit.HeaderText = ""
        Me.ColAuthEdit.Image = CType(resources.GetObject("ColAuthEdit.Image"), System.Drawing.Image)
        Me.ColAuthEdit.Name = "ColAuthEdit"
        Me.ColAuthEdit.ReadOnly = True
        Me.ColAuthEdit.Width = 30
        '
        'ColAuthDelete
        '
        Me.ColAuthDelete.HeaderText = ""
        Me.ColAuthDelete.Name = "ColAuthDelete"
        Me.ColAuthDelete.ReadOnly = True
        Me.ColAuthDelete.Visible = False
        Me.ColAuthDelete.Width = 30
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(290, 163)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 19)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.ForeColor = System.Drawing.SystemColors.Control
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(380, 146)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 53)
        Me.Button1.TabIndex = 16
        Me.Button1.UseVisualStyleBackColor = False
        '
        'AuthFrmIncomplete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "AuthFrmIncomplete"
        Me.Text = "AuthFrmIncomplete"
        Me.pnlBackground.ResumeLayout(False)
        Me.grpIncompleteType.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dbvIncompleteType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpResult.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpIncompleteType As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents dbvIncompleteType As System.Windows.Forms.DataGridView
    Friend WithEvents incompRec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents incompNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents incompTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpResult As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvSearchAuth As System.Windows.Forms.DataGridView
    Friend WithEvents ColAuthNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPicSt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthDisplay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthRelation As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents ColAuthStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeeStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeeAlsoStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAuthDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
