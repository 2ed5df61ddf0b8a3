<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmSearchSubject
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearchSubject = New System.Windows.Forms.TextBox()
        Me.lblSearchWord = New System.Windows.Forms.Label()
        Me.dgvListSubject = New System.Windows.Forms.DataGridView()
        Me.subject_check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.subject_status_pic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.subject_Tag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject_LCSH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject_MARC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject_INDC1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject_INDC2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AuthLang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbHeadingView = New System.Windows.Forms.CheckBox()
        Me.cbMARCView = New System.Windows.Forms.CheckBox()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbCheckAll = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvListSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(648, 506)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(391, 20)
        Me.lblTitle.Text = "AuthFrmSearchSubject"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.19332!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 89.80668!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearch, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSearchSubject, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSearchWord, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(644, 28)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.FormAdd1
        Me.Button1.Location = New System.Drawing.Point(565, 0)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 28)
        Me.Button1.TabIndex = 36
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.FormSearch2
        Me.btnSearch.Location = New System.Drawing.Point(533, 0)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 28)
        Me.btnSearch.TabIndex = 35
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearchSubject
        '
        Me.txtSearchSubject.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchSubject.Location = New System.Drawing.Point(57, 3)
        Me.txtSearchSubject.Name = "txtSearchSubject"
        Me.txtSearchSubject.Size = New System.Drawing.Size(473, 23)
        Me.txtSearchSubject.TabIndex = 3
        '
        'lblSearchWord
        '
        Me.lblSearchWord.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSearchWord.AutoSize = True
        Me.lblSearchWord.Location = New System.Drawing.Point(3, 6)
        Me.lblSearchWord.Name = "lblSearchWord"
        Me.lblSearchWord.Size = New System.Drawing.Size(48, 16)
        Me.lblSearchWord.TabIndex = 0
        Me.lblSearchWord.Text = "Search"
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
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvListSubject.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvListSubject.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvListSubject.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.subject_check, Me.subject_status_pic, Me.subject_Tag, Me.subject_id, Me.subject_LCSH, Me.subject_MARC, Me.subject_INDC1, Me.subject_INDC2, Me.AuthLang, Me.HSt, Me.colType})
        Me.dgvListSubject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvListSubject.Location = New System.Drawing.Point(0, 0)
        Me.dgvListSubject.Name = "dgvListSubject"
        Me.dgvListSubject.RowHeadersVisible = False
        Me.dgvListSubject.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvListSubject.Size = New System.Drawing.Size(644, 401)
        Me.dgvListSubject.TabIndex = 24
        '
        'subject_check
        '
        Me.subject_check.HeaderText = ""
        Me.subject_check.Name = "subject_check"
        Me.subject_check.Width = 20
        '
        'subject_status_pic
        '
        Me.subject_status_pic.HeaderText = ""
        Me.subject_status_pic.Name = "subject_status_pic"
        Me.subject_status_pic.Width = 30
        '
        'subject_Tag
        '
        Me.subject_Tag.HeaderText = "Tag"
        Me.subject_Tag.Name = "subject_Tag"
        Me.subject_Tag.Width = 40
        '
        'subject_id
        '
        Me.subject_id.HeaderText = "ID"
        Me.subject_id.Name = "subject_id"
        Me.subject_id.Width = 75
        '
        'subject_LCSH
        '
        Me.subject_LCSH.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.subject_LCSH.HeaderText = "Heading"
        Me.subject_LCSH.Name = "subject_LCSH"
        Me.subject_LCSH.ReadOnly = True
        '
        'subject_MARC
        '
        Me.subject_MARC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.subject_MARC.HeaderText = "MARC21"
        Me.subject_MARC.Name = "subject_MARC"
        '
        'subject_INDC1
        '
        Me.subject_INDC1.HeaderText = "Indc1"
        Me.subject_INDC1.Name = "subject_INDC1"
        Me.subject_INDC1.Visible = False
        '
        'subject_INDC2
        '
        Me.subject_INDC2.HeaderText = "Indc2"
        Me.subject_INDC2.Name = "subject_INDC2"
        Me.subject_INDC2.Visible = False
        '
        'AuthLang
        '
        Me.AuthLang.HeaderText = "Lang"
        Me.AuthLang.Name = "AuthLang"
        Me.AuthLang.Width = 50
        '
        'HSt
        '
        Me.HSt.HeaderText = "HSt"
        Me.HSt.Name = "HSt"
        Me.HSt.Visible = False
        Me.HSt.Width = 30
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        Me.colType.Width = 50
        '
        'cbHeadingView
        '
        Me.cbHeadingView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbHeadingView.AutoSize = True
        Me.cbHeadingView.Checked = True
        Me.cbHeadingView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHeadingView.Location = New System.Drawing.Point(380, 5)
        Me.cbHeadingView.Name = "cbHeadingView"
        Me.cbHeadingView.Size = New System.Drawing.Size(150, 20)
        Me.cbHeadingView.TabIndex = 25
        Me.cbHeadingView.Text = "Subject Heading view"
        Me.cbHeadingView.UseVisualStyleBackColor = True
        '
        'cbMARCView
        '
        Me.cbMARCView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbMARCView.AutoSize = True
        Me.cbMARCView.Checked = True
        Me.cbMARCView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbMARCView.Location = New System.Drawing.Point(536, 5)
        Me.cbMARCView.Name = "cbMARCView"
        Me.cbMARCView.Size = New System.Drawing.Size(105, 20)
        Me.cbMARCView.TabIndex = 26
        Me.cbMARCView.Text = "MARC21 view"
        Me.cbMARCView.UseVisualStyleBackColor = True
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(560, 8)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 28)
        Me.btnCancle.TabIndex = 28
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(492, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 28)
        Me.btnOK.TabIndex = 27
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbMARCView)
        Me.Panel1.Controls.Add(Me.cbHeadingView)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(2, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(644, 30)
        Me.Panel1.TabIndex = 29
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbCheckAll)
        Me.Panel2.Controls.Add(Me.dgvListSubject)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(2, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(644, 401)
        Me.Panel2.TabIndex = 30
        '
        'cbCheckAll
        '
        Me.cbCheckAll.AutoSize = True
        Me.cbCheckAll.Location = New System.Drawing.Point(4, 6)
        Me.cbCheckAll.Name = "cbCheckAll"
        Me.cbCheckAll.Size = New System.Drawing.Size(15, 14)
        Me.cbCheckAll.TabIndex = 25
        Me.cbCheckAll.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnCancle)
        Me.Panel3.Controls.Add(Me.btnOK)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(2, 461)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(644, 43)
        Me.Panel3.TabIndex = 31
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Tag"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 75
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.HeaderText = "Heading"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.HeaderText = "MARC21"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Indc1"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Indc2"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Lang"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 50
        '
        'AuthFrmSearchSubject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 530)
        Me.Name = "AuthFrmSearchSubject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmSearchSubject"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvListSubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSearchWord As System.Windows.Forms.Label
    Friend WithEvents txtSearchSubject As System.Windows.Forms.TextBox
    Friend WithEvents dgvListSubject As System.Windows.Forms.DataGridView
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents cbMARCView As System.Windows.Forms.CheckBox
    Friend WithEvents cbHeadingView As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents subject_check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents subject_status_pic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents subject_Tag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_LCSH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_MARC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_INDC1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_INDC2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AuthLang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HSt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
