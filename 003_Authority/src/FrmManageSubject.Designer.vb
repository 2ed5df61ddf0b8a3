<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmManageSubject
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpCateName = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblSubCateName = New System.Windows.Forms.Label()
        Me.lblCateName = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblCategoryName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSubCategoryName = New System.Windows.Forms.Label()
        Me.btnHistory = New System.Windows.Forms.Button()
        Me.lblSearchSubject = New System.Windows.Forms.Label()
        Me.txtSearchSubject = New System.Windows.Forms.TextBox()
        Me.grpSubject = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvListSubject = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.subject_check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.St_Pic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.subject_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject_detail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.grpCateName.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.grpSubject.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvListSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.grpSubject)
        Me.pnlBackground.Controls.Add(Me.grpCateName)
        Me.pnlBackground.Size = New System.Drawing.Size(552, 563)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(311, 20)
        Me.lblTitle.Text = "จัดการหัวเรื่อง"
        '
        'grpCateName
        '
        Me.grpCateName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCateName.Controls.Add(Me.Panel4)
        Me.grpCateName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grpCateName.ForeColor = System.Drawing.Color.Black
        Me.grpCateName.Location = New System.Drawing.Point(5, 3)
        Me.grpCateName.Name = "grpCateName"
        Me.grpCateName.Size = New System.Drawing.Size(543, 87)
        Me.grpCateName.TabIndex = 15
        Me.grpCateName.TabStop = False
        Me.grpCateName.Text = "ชื่อหมวดหมู่ย่อย"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.lblSubCateName)
        Me.Panel4.Controls.Add(Me.lblCateName)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.lblCategoryName)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.lblSubCategoryName)
        Me.Panel4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel4.ForeColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(2, 17)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(537, 64)
        Me.Panel4.TabIndex = 0
        '
        'lblSubCateName
        '
        Me.lblSubCateName.AutoSize = True
        Me.lblSubCateName.Location = New System.Drawing.Point(121, 40)
        Me.lblSubCateName.Name = "lblSubCateName"
        Me.lblSubCateName.Size = New System.Drawing.Size(16, 16)
        Me.lblSubCateName.TabIndex = 13
        Me.lblSubCateName.Text = ".."
        '
        'lblCateName
        '
        Me.lblCateName.AutoSize = True
        Me.lblCateName.Location = New System.Drawing.Point(121, 11)
        Me.lblCateName.Name = "lblCateName"
        Me.lblCateName.Size = New System.Drawing.Size(16, 16)
        Me.lblCateName.TabIndex = 12
        Me.lblCateName.Text = ".."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(106, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = ":"
        '
        'lblCategoryName
        '
        Me.lblCategoryName.AutoSize = True
        Me.lblCategoryName.Location = New System.Drawing.Point(5, 11)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(54, 16)
        Me.lblCategoryName.TabIndex = 10
        Me.lblCategoryName.Text = "หมวดหมู่"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(106, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = ":"
        '
        'lblSubCategoryName
        '
        Me.lblSubCategoryName.AutoSize = True
        Me.lblSubCategoryName.Location = New System.Drawing.Point(5, 40)
        Me.lblSubCategoryName.Name = "lblSubCategoryName"
        Me.lblSubCategoryName.Size = New System.Drawing.Size(78, 16)
        Me.lblSubCategoryName.TabIndex = 7
        Me.lblSubCategoryName.Text = "หมวดหมู่ย่อย"
        '
        'btnHistory
        '
        Me.btnHistory.FlatAppearance.BorderSize = 0
        Me.btnHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHistory.Image = Global.Authority.My.Resources.Resources.FormSearch
        Me.btnHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHistory.Location = New System.Drawing.Point(492, 4)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(41, 34)
        Me.btnHistory.TabIndex = 34
        Me.btnHistory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHistory.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHistory.UseVisualStyleBackColor = True
        '
        'lblSearchSubject
        '
        Me.lblSearchSubject.AutoSize = True
        Me.lblSearchSubject.Location = New System.Drawing.Point(4, 15)
        Me.lblSearchSubject.Name = "lblSearchSubject"
        Me.lblSearchSubject.Size = New System.Drawing.Size(80, 16)
        Me.lblSearchSubject.TabIndex = 21
        Me.lblSearchSubject.Text = "ค้นหาหัวเรื่อง "
        '
        'txtSearchSubject
        '
        Me.txtSearchSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchSubject.Location = New System.Drawing.Point(108, 12)
        Me.txtSearchSubject.Name = "txtSearchSubject"
        Me.txtSearchSubject.Size = New System.Drawing.Size(380, 23)
        Me.txtSearchSubject.TabIndex = 20
        '
        'grpSubject
        '
        Me.grpSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSubject.Controls.Add(Me.Panel1)
        Me.grpSubject.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grpSubject.ForeColor = System.Drawing.Color.Black
        Me.grpSubject.Location = New System.Drawing.Point(6, 100)
        Me.grpSubject.Name = "grpSubject"
        Me.grpSubject.Size = New System.Drawing.Size(543, 422)
        Me.grpSubject.TabIndex = 23
        Me.grpSubject.TabStop = False
        Me.grpSubject.Text = "ชื่อหมวดหมู่ย่อย"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(2, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(537, 399)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvListSubject)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel3.Location = New System.Drawing.Point(0, 44)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(537, 355)
        Me.Panel3.TabIndex = 25
        '
        'dgvListSubject
        '
        Me.dgvListSubject.AllowUserToAddRows = False
        Me.dgvListSubject.AllowUserToDeleteRows = False
        Me.dgvListSubject.AllowUserToResizeColumns = False
        Me.dgvListSubject.AllowUserToResizeRows = False
        Me.dgvListSubject.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvListSubject.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvListSubject.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvListSubject.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.subject_check, Me.St_Pic, Me.subject_id, Me.subject_detail})
        Me.dgvListSubject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvListSubject.Location = New System.Drawing.Point(0, 0)
        Me.dgvListSubject.Name = "dgvListSubject"
        Me.dgvListSubject.RowHeadersVisible = False
        Me.dgvListSubject.Size = New System.Drawing.Size(537, 355)
        Me.dgvListSubject.TabIndex = 23
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnHistory)
        Me.Panel2.Controls.Add(Me.txtSearchSubject)
        Me.Panel2.Controls.Add(Me.lblSearchSubject)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(537, 44)
        Me.Panel2.TabIndex = 24
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.AutoSize = True
        Me.btnCancle.Location = New System.Drawing.Point(465, 528)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(78, 26)
        Me.btnCancle.TabIndex = 25
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.Location = New System.Drawing.Point(381, 528)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 26)
        Me.btnOK.TabIndex = 24
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'subject_check
        '
        Me.subject_check.HeaderText = ""
        Me.subject_check.Name = "subject_check"
        Me.subject_check.Width = 20
        '
        'St_Pic
        '
        Me.St_Pic.HeaderText = ""
        Me.St_Pic.Name = "St_Pic"
        Me.St_Pic.Width = 30
        '
        'subject_id
        '
        Me.subject_id.HeaderText = "ID"
        Me.subject_id.Name = "subject_id"
        Me.subject_id.Visible = False
        '
        'subject_detail
        '
        Me.subject_detail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.subject_detail.HeaderText = "หัวเรื่อง"
        Me.subject_detail.Name = "subject_detail"
        Me.subject_detail.ReadOnly = True
        '
        'FrmManageSubject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 587)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "FrmManageSubject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "จัดการหัวเรื่อง"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grpCateName.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.grpSubject.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvListSubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSearchSubject As System.Windows.Forms.Label
    Friend WithEvents txtSearchSubject As System.Windows.Forms.TextBox
    Friend WithEvents grpCateName As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblSubCateName As System.Windows.Forms.Label
    Friend WithEvents lblCateName As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSubCategoryName As System.Windows.Forms.Label
    Friend WithEvents grpSubject As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvListSubject As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnHistory As System.Windows.Forms.Button
    Friend WithEvents subject_check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents St_Pic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents subject_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_detail As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
