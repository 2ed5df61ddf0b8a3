<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmMergeRec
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvMainDesc = New System.Windows.Forms.DataGridView()
        Me.GBDHeading = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GBDDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvShowSimilarity = New System.Windows.Forms.DataGridView()
        Me.SimMergeCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SimMergeTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SimMergeAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SimMergeAuthRec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SimMergeCountAuth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SimMergeCountBib = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SimMergeCountArticle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadingSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SimMergeDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDeleteCheck = New System.Windows.Forms.Button()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.btnMergeAuthRec = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSearchRecord = New System.Windows.Forms.Button()
        Me.btnShowSim = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvMainDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvShowSimilarity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(594, 475)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(337, 20)
        Me.lblTitle.Text = "AuthFrmMergeRec"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 144)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Master record"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvMainDesc)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(578, 122)
        Me.Panel1.TabIndex = 0
        '
        'dgvMainDesc
        '
        Me.dgvMainDesc.AllowUserToAddRows = False
        Me.dgvMainDesc.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMainDesc.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvMainDesc.BackgroundColor = System.Drawing.Color.White
        Me.dgvMainDesc.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMainDesc.ColumnHeadersVisible = False
        Me.dgvMainDesc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GBDHeading, Me.GBDDetail})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMainDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMainDesc.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvMainDesc.Location = New System.Drawing.Point(0, 0)
        Me.dgvMainDesc.MultiSelect = False
        Me.dgvMainDesc.Name = "dgvMainDesc"
        Me.dgvMainDesc.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMainDesc.RowHeadersVisible = False
        Me.dgvMainDesc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvMainDesc.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMainDesc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMainDesc.Size = New System.Drawing.Size(578, 122)
        Me.dgvMainDesc.TabIndex = 24
        '
        'GBDHeading
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me.GBDHeading.DefaultCellStyle = DataGridViewCellStyle5
        Me.GBDHeading.HeaderText = "Column1"
        Me.GBDHeading.Name = "GBDHeading"
        Me.GBDHeading.ReadOnly = True
        '
        'GBDDetail
        '
        Me.GBDDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        Me.GBDDetail.DefaultCellStyle = DataGridViewCellStyle6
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
        Me.GroupBox2.Location = New System.Drawing.Point(6, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(582, 318)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Merged record"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(576, 295)
        Me.Panel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dgvShowSimilarity)
        Me.Panel4.Location = New System.Drawing.Point(0, 60)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(576, 235)
        Me.Panel4.TabIndex = 26
        '
        'dgvShowSimilarity
        '
        Me.dgvShowSimilarity.AllowUserToAddRows = False
        Me.dgvShowSimilarity.AllowUserToDeleteRows = False
        Me.dgvShowSimilarity.AllowUserToResizeColumns = False
        Me.dgvShowSimilarity.AllowUserToResizeRows = False
        Me.dgvShowSimilarity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvShowSimilarity.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvShowSimilarity.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvShowSimilarity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvShowSimilarity.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SimMergeCheck, Me.SimMergeTag, Me.SimMergeAuthID, Me.SimMergeAuthRec, Me.SimMergeCountAuth, Me.SimMergeCountBib, Me.SimMergeCountArticle, Me.HeadingSt, Me.SimMergeDelete})
        Me.dgvShowSimilarity.Location = New System.Drawing.Point(0, 0)
        Me.dgvShowSimilarity.Name = "dgvShowSimilarity"
        Me.dgvShowSimilarity.RowHeadersVisible = False
        Me.dgvShowSimilarity.Size = New System.Drawing.Size(576, 235)
        Me.dgvShowSimilarity.TabIndex = 3
        '
        'SimMergeCheck
        '
        Me.SimMergeCheck.HeaderText = ""
        Me.SimMergeCheck.Name = "SimMergeCheck"
        Me.SimMergeCheck.Width = 20
        '
        'SimMergeTag
        '
        Me.SimMergeTag.HeaderText = "Tag"
        Me.SimMergeTag.Name = "SimMergeTag"
        Me.SimMergeTag.Width = 45
        '
        'SimMergeAuthID
        '
        Me.SimMergeAuthID.FillWeight = 118.1102!
        Me.SimMergeAuthID.HeaderText = "AuthID"
        Me.SimMergeAuthID.Name = "SimMergeAuthID"
        Me.SimMergeAuthID.Width = 75
        '
        'SimMergeAuthRec
        '
        Me.SimMergeAuthRec.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SimMergeAuthRec.FillWeight = 81.88976!
        Me.SimMergeAuthRec.HeaderText = "MARC21 view"
        Me.SimMergeAuthRec.Name = "SimMergeAuthRec"
        Me.SimMergeAuthRec.ReadOnly = True
        '
        'SimMergeCountAuth
        '
        Me.SimMergeCountAuth.HeaderText = "Auth link"
        Me.SimMergeCountAuth.Name = "SimMergeCountAuth"
        Me.SimMergeCountAuth.Width = 45
        '
        'SimMergeCountBib
        '
        Me.SimMergeCountBib.HeaderText = "Bib link"
        Me.SimMergeCountBib.Name = "SimMergeCountBib"
        Me.SimMergeCountBib.Width = 45
        '
        'SimMergeCountArticle
        '
        Me.SimMergeCountArticle.HeaderText = "Article link"
        Me.SimMergeCountArticle.Name = "SimMergeCountArticle"
        Me.SimMergeCountArticle.Width = 45
        '
        'HeadingSt
        '
        Me.HeadingSt.HeaderText = "HSt"
        Me.HeadingSt.Name = "HeadingSt"
        Me.HeadingSt.Visible = False
        Me.HeadingSt.Width = 30
        '
        'SimMergeDelete
        '
        Me.SimMergeDelete.HeaderText = ""
        Me.SimMergeDelete.Image = My.Resources.Resources.GridDelete16
        Me.SimMergeDelete.Name = "SimMergeDelete"
        Me.SimMergeDelete.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SimMergeDelete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SimMergeDelete.Width = 25
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.btnDeleteCheck)
        Me.Panel3.Controls.Add(Me.btnDeleteAll)
        Me.Panel3.Controls.Add(Me.btnMergeAuthRec)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.btnSearchRecord)
        Me.Panel3.Controls.Add(Me.btnShowSim)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(576, 295)
        Me.Panel3.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(220, 4)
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
        Me.btnDeleteCheck.Image = My.Resources.Resources.DeleteCheck24
        Me.btnDeleteCheck.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteCheck.Location = New System.Drawing.Point(168, 4)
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
        Me.btnDeleteAll.Image = My.Resources.Resources.DeleteAll24
        Me.btnDeleteAll.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteAll.Location = New System.Drawing.Point(116, 4)
        Me.btnDeleteAll.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(52, 56)
        Me.btnDeleteAll.TabIndex = 48
        Me.btnDeleteAll.Text = "Delete all record"
        Me.btnDeleteAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeleteAll.UseVisualStyleBackColor = False
        '
        'btnMergeAuthRec
        '
        Me.btnMergeAuthRec.BackColor = System.Drawing.Color.Transparent
        Me.btnMergeAuthRec.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnMergeAuthRec.FlatAppearance.BorderSize = 0
        Me.btnMergeAuthRec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMergeAuthRec.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMergeAuthRec.Image = My.Resources.Resources.Merge24
        Me.btnMergeAuthRec.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMergeAuthRec.Location = New System.Drawing.Point(224, 4)
        Me.btnMergeAuthRec.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnMergeAuthRec.Name = "btnMergeAuthRec"
        Me.btnMergeAuthRec.Size = New System.Drawing.Size(52, 56)
        Me.btnMergeAuthRec.TabIndex = 47
        Me.btnMergeAuthRec.Text = "Merge records"
        Me.btnMergeAuthRec.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMergeAuthRec.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Location = New System.Drawing.Point(112, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 50)
        Me.Label4.TabIndex = 46
        '
        'btnSearchRecord
        '
        Me.btnSearchRecord.BackColor = System.Drawing.Color.Transparent
        Me.btnSearchRecord.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSearchRecord.FlatAppearance.BorderSize = 0
        Me.btnSearchRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearchRecord.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearchRecord.Image = My.Resources.Resources.Search24
        Me.btnSearchRecord.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSearchRecord.Location = New System.Drawing.Point(60, 4)
        Me.btnSearchRecord.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnSearchRecord.Name = "btnSearchRecord"
        Me.btnSearchRecord.Size = New System.Drawing.Size(52, 56)
        Me.btnSearchRecord.TabIndex = 45
        Me.btnSearchRecord.Text = "Search records"
        Me.btnSearchRecord.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSearchRecord.UseVisualStyleBackColor = False
        '
        'btnShowSim
        '
        Me.btnShowSim.BackColor = System.Drawing.Color.Transparent
        Me.btnShowSim.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnShowSim.FlatAppearance.BorderSize = 0
        Me.btnShowSim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowSim.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowSim.Image = My.Resources.Resources.Similarity24
        Me.btnShowSim.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnShowSim.Location = New System.Drawing.Point(4, 4)
        Me.btnShowSim.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnShowSim.Name = "btnShowSim"
        Me.btnShowSim.Size = New System.Drawing.Size(52, 56)
        Me.btnShowSim.TabIndex = 44
        Me.btnShowSim.Text = "Similarity records"
        Me.btnShowSim.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnShowSim.UseVisualStyleBackColor = False
        '
        'AuthFrmMergeRec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 499)
        Me.Name = "AuthFrmMergeRec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmMergeRec"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvMainDesc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvShowSimilarity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvMainDesc As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnSearchRecord As System.Windows.Forms.Button
    Friend WithEvents btnShowSim As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnMergeAuthRec As System.Windows.Forms.Button
    Friend WithEvents dgvShowSimilarity As System.Windows.Forms.DataGridView
    Friend WithEvents GBDHeading As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GBDDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteCheck As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SimMergeCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SimMergeTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SimMergeAuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SimMergeAuthRec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SimMergeCountAuth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SimMergeCountBib As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SimMergeCountArticle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeadingSt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SimMergeDelete As System.Windows.Forms.DataGridViewImageColumn
End Class
