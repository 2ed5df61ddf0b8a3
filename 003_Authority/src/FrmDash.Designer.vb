<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDash
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDash))
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpResult = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvSearchAuth = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tslKeyword = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslResult = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.grpIncompleteType = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dbvIncompleteType = New System.Windows.Forms.DataGridView()
        Me.incompRec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incompNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incompTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthHeading = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.grpResult.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.grpIncompleteType.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dbvIncompleteType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grpResult)
        Me.pnlBackground.Controls.Add(Me.grpIncompleteType)
        Me.pnlBackground.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlBackground.Size = New System.Drawing.Size(887, 463)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(646, 20)
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(887, 463)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Auth dashboard"
        '
        'grpResult
        '
        Me.grpResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpResult.Controls.Add(Me.Panel1)
        Me.grpResult.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpResult.ForeColor = System.Drawing.Color.Black
        Me.grpResult.Location = New System.Drawing.Point(7, 144)
        Me.grpResult.Name = "grpResult"
        Me.grpResult.Size = New System.Drawing.Size(875, 318)
        Me.grpResult.TabIndex = 16
        Me.grpResult.TabStop = False
        Me.grpResult.Text = "Record"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.dgvSearchAuth)
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(2, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(869, 298)
        Me.Panel1.TabIndex = 0
        '
        'dgvSearchAuth
        '
        Me.dgvSearchAuth.AllowUserToAddRows = False
        Me.dgvSearchAuth.AllowUserToDeleteRows = False
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSearchAuth.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvSearchAuth.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchAuth.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvSearchAuth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchAuth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAuthNum, Me.ColAuthTag, Me.ColAuthID, Me.ColAuthHeading, Me.ColAuthEdit})
        Me.dgvSearchAuth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSearchAuth.Location = New System.Drawing.Point(0, 0)
        Me.dgvSearchAuth.Name = "dgvSearchAuth"
        Me.dgvSearchAuth.ReadOnly = True
        Me.dgvSearchAuth.RowHeadersVisible = False
        Me.dgvSearchAuth.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchAuth.Size = New System.Drawing.Size(869, 271)
        Me.dgvSearchAuth.TabIndex = 14
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslAllPage, Me.tstPageNo, Me.tsbPrev, Me.tsbFirst, Me.tslKeyword, Me.ToolStripSeparator2, Me.tslResult, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tscPage, Me.ToolStripLabel2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 271)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(869, 27)
        Me.ToolStrip2.TabIndex = 19
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbLast
        '
        Me.tsbLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLast.Enabled = False
        Me.tsbLast.Image = CType(resources.GetObject("tsbLast.Image"), System.Drawing.Image)
        Me.tsbLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.Size = New System.Drawing.Size(24, 24)
        Me.tsbLast.Text = "หน้าสุดท้าย"
        '
        'tsbNext
        '
        Me.tsbNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNext.Enabled = False
        Me.tsbNext.Image = CType(resources.GetObject("tsbNext.Image"), System.Drawing.Image)
        Me.tsbNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(24, 24)
        Me.tsbNext.Text = "หน้าถัดไป"
        '
        'tslAllPage
        '
        Me.tslAllPage.AccessibleName = "0"
        Me.tslAllPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslAllPage.Name = "tslAllPage"
        Me.tslAllPage.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.tslAllPage.Size = New System.Drawing.Size(31, 24)
        Me.tslAllPage.Text = "/ 1"
        '
        'tstPageNo
        '
        Me.tstPageNo.AccessibleName = "0"
        Me.tstPageNo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstPageNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstPageNo.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.tstPageNo.Name = "tstPageNo"
        Me.tstPageNo.ReadOnly = True
        Me.tstPageNo.Size = New System.Drawing.Size(40, 27)
        Me.tstPageNo.Text = "1"
        Me.tstPageNo.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tsbPrev
        '
        Me.tsbPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrev.Enabled = False
        Me.tsbPrev.Image = CType(resources.GetObject("tsbPrev.Image"), System.Drawing.Image)
        Me.tsbPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrev.Name = "tsbPrev"
        Me.tsbPrev.Size = New System.Drawing.Size(24, 24)
        Me.tsbPrev.Text = "หน้าก่อนหน้า"
        '
        'tsbFirst
        '
        Me.tsbFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFirst.Enabled = False
        Me.tsbFirst.Image = CType(resources.GetObject("tsbFirst.Image"), System.Drawing.Image)
        Me.tsbFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFirst.Name = "tsbFirst"
        Me.tsbFirst.Size = New System.Drawing.Size(24, 24)
        Me.tsbFirst.Text = "หน้าแรก"
        '
        'tslKeyword
        '
        Me.tslKeyword.AccessibleName = ""
        Me.tslKeyword.Name = "tslKeyword"
        Me.tslKeyword.Size = New System.Drawing.Size(48, 24)
        Me.tslKeyword.Text = "สืบค้น : "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'tslResult
        '
        Me.tslResult.Name = "tslResult"
        Me.tslResult.Size = New System.Drawing.Size(119, 24)
        Me.tslResult.Text = "ผลการสืบค้น 0 รายการ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(34, 24)
        Me.ToolStripLabel1.Text = "แสดง"
        '
        'tscPage
        '
        Me.tscPage.AutoSize = False
        Me.tscPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscPage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.tscPage.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.tscPage.Items.AddRange(New Object() {"20", "30", "50", "100"})
        Me.tscPage.Name = "tscPage"
        Me.tscPage.Size = New System.Drawing.Size(50, 24)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(43, 24)
        Me.ToolStripLabel2.Text = "รายการ"
        '
        'grpIncompleteType
        '
        Me.grpIncompleteType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpIncompleteType.Controls.Add(Me.Panel4)
        Me.grpIncompleteType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIncompleteType.ForeColor = System.Drawing.Color.Black
        Me.grpIncompleteType.Location = New System.Drawing.Point(5, 3)
        Me.grpIncompleteType.Name = "grpIncompleteType"
        Me.grpIncompleteType.Size = New System.Drawing.Size(496, 137)
        Me.grpIncompleteType.TabIndex = 15
        Me.grpIncompleteType.TabStop = False
        Me.grpIncompleteType.Text = "รายการที่รอตรวจสอบ"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dbvIncompleteType)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.ForeColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(3, 19)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(490, 115)
        Me.Panel4.TabIndex = 0
        '
        'dbvIncompleteType
        '
        Me.dbvIncompleteType.AllowUserToAddRows = False
        Me.dbvIncompleteType.AllowUserToDeleteRows = False
        Me.dbvIncompleteType.AllowUserToResizeColumns = False
        Me.dbvIncompleteType.AllowUserToResizeRows = False
        Me.dbvIncompleteType.ReadOnly = True
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.White
        Me.dbvIncompleteType.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.dbvIncompleteType.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbvIncompleteType.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dbvIncompleteType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbvIncompleteType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.incompRec, Me.incompNumber, Me.incompTypeID})
        Me.dbvIncompleteType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbvIncompleteType.Location = New System.Drawing.Point(0, 0)
        Me.dbvIncompleteType.Name = "dbvIncompleteType"
        Me.dbvIncompleteType.RowHeadersVisible = False
        Me.dbvIncompleteType.Size = New System.Drawing.Size(490, 115)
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
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.incompNumber.DefaultCellStyle = DataGridViewCellStyle26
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
        'ColAuthNum
        '
        Me.ColAuthNum.HeaderText = ""
        Me.ColAuthNum.Name = "ColAuthNum"
        Me.ColAuthNum.ReadOnly = True
        Me.ColAuthNum.Width = 50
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
        'ColAuthHeading
        '
        Me.ColAuthHeading.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAuthHeading.HeaderText = "Heading"
        Me.ColAuthHeading.Name = "ColAuthHeading"
        Me.ColAuthHeading.ReadOnly = True
        '
        'ColAuthEdit
        '
        Me.ColAuthEdit.HeaderText = ""
        Me.ColAuthEdit.Image = Global.Authority.My.Resources.Resources.GridEdit16
        Me.ColAuthEdit.Name = "ColAuthEdit"
        Me.ColAuthEdit.ReadOnly = True
        Me.ColAuthEdit.Width = 30
        '
        'FrmDash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(891, 487)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MinimumSize = New System.Drawing.Size(175, 123)
        Me.Name = "FrmDash"
        Me.ShowIcon = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.grpResult.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.grpIncompleteType.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dbvIncompleteType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpResult As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvSearchAuth As System.Windows.Forms.DataGridView
    Friend WithEvents grpIncompleteType As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents dbvIncompleteType As System.Windows.Forms.DataGridView
    Friend WithEvents incompRec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents incompNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents incompTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslKeyword As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslResult As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ColAuthNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthHeading As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthEdit As System.Windows.Forms.DataGridViewImageColumn
End Class
