<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmLink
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthFrmLink))
        Me.GrpSearchDetail = New System.Windows.Forms.GroupBox()
        Me.txtSearchAuth = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvSearchAuth = New System.Windows.Forms.DataGridView()
        Me.ColAuthNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPicSt = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAuthDisplay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthRelation = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ColAuthStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeAlsoStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRealContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ColAuthEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tsbSearchCate = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewCate = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        Me.GrpSearchDetail.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GrpSearchDetail)
        Me.pnlBackground.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlBackground.Size = New System.Drawing.Size(597, 509)
        '
        'GrpSearchDetail
        '
        Me.GrpSearchDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpSearchDetail.Controls.Add(Me.txtSearchAuth)
        Me.GrpSearchDetail.Controls.Add(Me.ToolStrip1)
        Me.GrpSearchDetail.Location = New System.Drawing.Point(5, 4)
        Me.GrpSearchDetail.Name = "GrpSearchDetail"
        Me.GrpSearchDetail.Size = New System.Drawing.Size(588, 61)
        Me.GrpSearchDetail.TabIndex = 0
        Me.GrpSearchDetail.TabStop = False
        '
        'txtSearchAuth
        '
        Me.txtSearchAuth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchAuth.Location = New System.Drawing.Point(6, 22)
        Me.txtSearchAuth.Name = "txtSearchAuth"
        Me.txtSearchAuth.Size = New System.Drawing.Size(499, 23)
        Me.txtSearchAuth.TabIndex = 10
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearchCate, Me.tsbNewCate})
        Me.ToolStrip1.Location = New System.Drawing.Point(487, 19)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(99, 31)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 71)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(588, 393)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.dgvSearchAuth)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(582, 371)
        Me.Panel1.TabIndex = 0
        '
        'dgvSearchAuth
        '
        Me.dgvSearchAuth.AllowUserToAddRows = False
        Me.dgvSearchAuth.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSearchAuth.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearchAuth.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchAuth.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSearchAuth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchAuth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAuthNum, Me.ColAuthType, Me.ColAuthTag, Me.ColAuthID, Me.ColPicSt, Me.ColAuthDisplay, Me.ColAuthRelation, Me.ColAuthStatus, Me.ColSeeStatus, Me.ColSeeID, Me.ColSeeAlsoStatus, Me.ColRealContent, Me.ColAuthEdit, Me.ColAuthDelete})
        Me.dgvSearchAuth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSearchAuth.Location = New System.Drawing.Point(0, 0)
        Me.dgvSearchAuth.Name = "dgvSearchAuth"
        Me.dgvSearchAuth.ReadOnly = True
        Me.dgvSearchAuth.RowHeadersVisible = False
        Me.dgvSearchAuth.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchAuth.Size = New System.Drawing.Size(582, 371)
        Me.dgvSearchAuth.TabIndex = 15
        '
        'ColAuthNum
        '
        Me.ColAuthNum.HeaderText = ""
        Me.ColAuthNum.Name = "ColAuthNum"
        Me.ColAuthNum.ReadOnly = True
        Me.ColAuthNum.Visible = False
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
        Me.ColAuthTag.Visible = False
        Me.ColAuthTag.Width = 50
        '
        'ColAuthID
        '
        Me.ColAuthID.HeaderText = "หมายเลขระเบียน"
        Me.ColAuthID.Name = "ColAuthID"
        Me.ColAuthID.ReadOnly = True
        Me.ColAuthID.Visible = False
        Me.ColAuthID.Width = 85
        '
        'ColPicSt
        '
        Me.ColPicSt.HeaderText = ""
        Me.ColPicSt.Name = "ColPicSt"
        Me.ColPicSt.ReadOnly = True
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
        'ColRealContent
        '
        Me.ColRealContent.HeaderText = "RealContent"
        Me.ColRealContent.Name = "ColRealContent"
        Me.ColRealContent.ReadOnly = True
        '
        'ColAuthDelete
        '
        Me.ColAuthDelete.HeaderText = ""
        Me.ColAuthDelete.Name = "ColAuthDelete"
        Me.ColAuthDelete.ReadOnly = True
        Me.ColAuthDelete.Visible = False
        Me.ColAuthDelete.Width = 30
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "ประเภท"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "เขตข้อมูล"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "หมายเลขระเบียน"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 85
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.HeaderText = "รายการ"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "สถานะ"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "SeeStatus"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 50
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "SeeID"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "SeeAlsoStatus"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 50
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(5, 461)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(231, 40)
        Me.Panel2.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(138, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Merged"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(138, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Deleted"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Incomplete"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Complete"
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.AutoSize = True
        Me.btnCancle.Location = New System.Drawing.Point(513, 468)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(78, 26)
        Me.btnCancle.TabIndex = 18
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.Location = New System.Drawing.Point(429, 468)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 26)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Visible = False
        Me.DataGridViewImageColumn1.Width = 30
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.auth_delete16x16
        Me.PictureBox3.Location = New System.Drawing.Point(116, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.TabIndex = 13
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.auth_merged16x16
        Me.PictureBox4.Location = New System.Drawing.Point(116, 22)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.TabIndex = 10
        Me.PictureBox4.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.auth_incomplete16x16
        Me.PictureBox2.Location = New System.Drawing.Point(3, 21)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.auth_complete16x16
        Me.PictureBox1.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'ColAuthEdit
        '
        Me.ColAuthEdit.HeaderText = ""
        Me.ColAuthEdit.Image = CType(resources.GetObject("ColAuthEdit.Image"), System.Drawing.Image)
        Me.ColAuthEdit.Name = "ColAuthEdit"
        Me.ColAuthEdit.ReadOnly = True
        Me.ColAuthEdit.Visible = False
        Me.ColAuthEdit.Width = 30
        '
        'tsbSearchCate
        '
        Me.tsbSearchCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchCate.Image = My.Resources.Resources.Search24x24
        Me.tsbSearchCate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSearchCate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchCate.Name = "tsbSearchCate"
        Me.tsbSearchCate.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearchCate.Text = "ToolStripButton1"
        Me.tsbSearchCate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSearchCate.ToolTipText = "Search"
        '
        'tsbNewCate
        '
        Me.tsbNewCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewCate.Image = My.Resources.Resources.Add24x24
        Me.tsbNewCate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbNewCate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewCate.Name = "tsbNewCate"
        Me.tsbNewCate.Size = New System.Drawing.Size(28, 28)
        Me.tsbNewCate.Text = "ToolStripButton1"
        Me.tsbNewCate.ToolTipText = "Add Category"
        '
        'AuthFrmLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 543)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MinimumSize = New System.Drawing.Size(175, 123)
        Me.Name = "AuthFrmLink"
        Me.Text = "AuthFrmLink"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GrpSearchDetail.ResumeLayout(False)
        Me.GrpSearchDetail.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpSearchDetail As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtSearchAuth As TextBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbSearchCate As ToolStripButton
    Friend WithEvents tsbNewCate As ToolStripButton
    Friend WithEvents dgvSearchAuth As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents btnCancle As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents ColAuthNum As DataGridViewTextBoxColumn
    Friend WithEvents ColAuthType As DataGridViewTextBoxColumn
    Friend WithEvents ColAuthTag As DataGridViewTextBoxColumn
    Friend WithEvents ColAuthID As DataGridViewTextBoxColumn
    Friend WithEvents ColPicSt As DataGridViewImageColumn
    Friend WithEvents ColAuthDisplay As DataGridViewTextBoxColumn
    Friend WithEvents ColAuthRelation As DataGridViewLinkColumn
    Friend WithEvents ColAuthStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColSeeStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColSeeID As DataGridViewTextBoxColumn
    Friend WithEvents ColSeeAlsoStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColRealContent As DataGridViewTextBoxColumn
    Friend WithEvents ColAuthEdit As DataGridViewImageColumn
    Friend WithEvents ColAuthDelete As DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
End Class
