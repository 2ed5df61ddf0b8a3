<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmMangeLinkLang
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvMainDesc = New System.Windows.Forms.DataGridView()
        Me.GBDHeading = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GBDDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.grdLinkLang = New System.Windows.Forms.DataGridView()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AlsoContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDeleteCheck = New System.Windows.Forms.Button()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAddSubject = New System.Windows.Forms.Button()
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvMainDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.grdLinkLang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(619, 457)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(299, 20)
        Me.lblTitle.Text = "AuthFrmMangeLinkLang"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 168)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Authority record"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvMainDesc)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(602, 138)
        Me.Panel1.TabIndex = 0
        '
        'dgvMainDesc
        '
        Me.dgvMainDesc.AllowUserToAddRows = False
        Me.dgvMainDesc.AllowUserToDeleteRows = False
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvMainDesc.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvMainDesc.BackgroundColor = System.Drawing.Color.White
        Me.dgvMainDesc.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvMainDesc.ColumnHeadersVisible = False
        Me.dgvMainDesc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GBDHeading, Me.GBDDetail})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvMainDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMainDesc.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvMainDesc.Location = New System.Drawing.Point(0, 0)
        Me.dgvMainDesc.MultiSelect = False
        Me.dgvMainDesc.Name = "dgvMainDesc"
        Me.dgvMainDesc.ReadOnly = True
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvMainDesc.RowHeadersVisible = False
        Me.dgvMainDesc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvMainDesc.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMainDesc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMainDesc.Size = New System.Drawing.Size(602, 138)
        Me.dgvMainDesc.TabIndex = 24
        '
        'GBDHeading
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        Me.GBDHeading.DefaultCellStyle = DataGridViewCellStyle17
        Me.GBDHeading.HeaderText = "Column1"
        Me.GBDHeading.Name = "GBDHeading"
        Me.GBDHeading.ReadOnly = True
        '
        'GBDDetail
        '
        Me.GBDDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        Me.GBDDetail.DefaultCellStyle = DataGridViewCellStyle18
        Me.GBDDetail.HeaderText = "Column1"
        Me.GBDDetail.Name = "GBDDetail"
        Me.GBDDetail.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 178)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 239)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Language link"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel2.Location = New System.Drawing.Point(3, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(602, 209)
        Me.Panel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.grdLinkLang)
        Me.Panel4.Location = New System.Drawing.Point(0, 60)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(602, 154)
        Me.Panel4.TabIndex = 26
        '
        'grdLinkLang
        '
        Me.grdLinkLang.AllowUserToAddRows = False
        Me.grdLinkLang.AllowUserToDeleteRows = False
        Me.grdLinkLang.AllowUserToResizeColumns = False
        Me.grdLinkLang.AllowUserToResizeRows = False
        Me.grdLinkLang.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdLinkLang.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.grdLinkLang.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLinkLang.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6, Me.AlsoContent, Me.Column1, Me.Column4, Me.Column2, Me.Column3})
        Me.grdLinkLang.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdLinkLang.Location = New System.Drawing.Point(0, 4)
        Me.grdLinkLang.Name = "grdLinkLang"
        Me.grdLinkLang.RowHeadersVisible = False
        Me.grdLinkLang.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdLinkLang.Size = New System.Drawing.Size(602, 142)
        Me.grdLinkLang.TabIndex = 2
        '
        'Column5
        '
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 20
        '
        'Column6
        '
        Me.Column6.HeaderText = "Language"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 120
        '
        'AlsoContent
        '
        Me.AlsoContent.HeaderText = "Code"
        Me.AlsoContent.Name = "AlsoContent"
        Me.AlsoContent.ReadOnly = True
        Me.AlsoContent.Width = 50
        '
        'Column1
        '
        Me.Column1.HeaderText = "AuthID"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 80
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = "Heading"
        Me.Column4.Name = "Column4"
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "MARC21"
        Me.Column2.Name = "Column2"
        Me.Column2.Visible = False
        '
        'Column3
        '
        Me.Column3.HeaderText = ""
        Me.Column3.Image = My.Resources.GridDelete16
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 20
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.btnDeleteCheck)
        Me.Panel3.Controls.Add(Me.btnDeleteAll)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.btnAddSubject)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(602, 60)
        Me.Panel3.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(164, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1, 50)
        Me.Label1.TabIndex = 50
        '
        'btnDeleteCheck
        '
        Me.btnDeleteCheck.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteCheck.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDeleteCheck.FlatAppearance.BorderSize = 0
        Me.btnDeleteCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteCheck.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteCheck.Image = My.Resources.DeleteCheck24
        Me.btnDeleteCheck.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteCheck.Location = New System.Drawing.Point(112, 4)
        Me.btnDeleteCheck.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDeleteCheck.Name = "btnDeleteCheck"
        Me.btnDeleteCheck.Size = New System.Drawing.Size(52, 56)
        Me.btnDeleteCheck.TabIndex = 49
        Me.btnDeleteCheck.Text = "Delete checked"
        Me.btnDeleteCheck.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeleteCheck.UseVisualStyleBackColor = False
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteAll.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDeleteAll.FlatAppearance.BorderSize = 0
        Me.btnDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteAll.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteAll.Image = My.Resources.DeleteAll24
        Me.btnDeleteAll.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteAll.Location = New System.Drawing.Point(60, 4)
        Me.btnDeleteAll.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(52, 56)
        Me.btnDeleteAll.TabIndex = 48
        Me.btnDeleteAll.Text = "Delete all record"
        Me.btnDeleteAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeleteAll.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Location = New System.Drawing.Point(56, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 50)
        Me.Label4.TabIndex = 46
        '
        'btnAddSubject
        '
        Me.btnAddSubject.BackColor = System.Drawing.Color.Transparent
        Me.btnAddSubject.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddSubject.FlatAppearance.BorderSize = 0
        Me.btnAddSubject.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddSubject.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSubject.Image = My.Resources.AddLangLink1_24
        Me.btnAddSubject.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddSubject.Location = New System.Drawing.Point(4, 4)
        Me.btnAddSubject.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnAddSubject.Name = "btnAddSubject"
        Me.btnAddSubject.Size = New System.Drawing.Size(52, 56)
        Me.btnAddSubject.TabIndex = 44
        Me.btnAddSubject.Text = "Add subject"
        Me.btnAddSubject.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddSubject.UseVisualStyleBackColor = False
        '
        'mnuInd
        '
        Me.mnuInd.BackColor = System.Drawing.SystemColors.Info
        Me.mnuInd.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mnuInd.Name = "mnuInd"
        Me.mnuInd.Size = New System.Drawing.Size(61, 4)
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(539, 423)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 28)
        Me.btnCancle.TabIndex = 32
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(471, 423)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 28)
        Me.btnOK.TabIndex = 31
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'AuthFrmMangeLinkLang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 481)
        Me.Name = "AuthFrmMangeLinkLang"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmMangeLinkLang"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvMainDesc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.grdLinkLang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvMainDesc As System.Windows.Forms.DataGridView
    Friend WithEvents GBDHeading As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GBDDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteCheck As System.Windows.Forms.Button
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAddSubject As System.Windows.Forms.Button
    Friend WithEvents grdLinkLang As System.Windows.Forms.DataGridView
    Friend WithEvents mnuInd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AlsoContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewImageColumn
End Class
