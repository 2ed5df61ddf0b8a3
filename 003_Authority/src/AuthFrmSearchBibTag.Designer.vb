<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmSearchBibTag
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbCategory = New System.Windows.Forms.CheckBox()
        Me.lblSearch1 = New System.Windows.Forms.Label()
        Me.dgvTag = New System.Windows.Forms.DataGridView()
        Me.Tag_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Tag_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tag_Detail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSearchTag = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSearchCate = New System.Windows.Forms.ToolStripButton()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(368, 428)
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.cbCategory)
        Me.Panel1.Controls.Add(Me.lblSearch1)
        Me.Panel1.Controls.Add(Me.dgvTag)
        Me.Panel1.Controls.Add(Me.txtSearchTag)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(3, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(362, 382)
        Me.Panel1.TabIndex = 1
        '
        'cbCategory
        '
        Me.cbCategory.AutoSize = True
        Me.cbCategory.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbCategory.Location = New System.Drawing.Point(8, 54)
        Me.cbCategory.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbCategory.Name = "cbCategory"
        Me.cbCategory.Size = New System.Drawing.Size(15, 14)
        Me.cbCategory.TabIndex = 9
        Me.cbCategory.UseVisualStyleBackColor = False
        '
        'lblSearch1
        '
        Me.lblSearch1.AutoSize = True
        Me.lblSearch1.BackColor = System.Drawing.Color.Transparent
        Me.lblSearch1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSearch1.Location = New System.Drawing.Point(6, 11)
        Me.lblSearch1.Name = "lblSearch1"
        Me.lblSearch1.Size = New System.Drawing.Size(38, 16)
        Me.lblSearch1.TabIndex = 8
        Me.lblSearch1.Text = "ค้นหา"
        '
        'dgvTag
        '
        Me.dgvTag.AllowUserToAddRows = False
        Me.dgvTag.AllowUserToDeleteRows = False
        Me.dgvTag.AllowUserToResizeColumns = False
        Me.dgvTag.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        Me.dgvTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvTag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvTag.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tag_Check, Me.Tag_ID, Me.Tag_Detail})
        Me.dgvTag.Location = New System.Drawing.Point(1, 46)
        Me.dgvTag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvTag.Name = "dgvTag"
        Me.dgvTag.RowHeadersVisible = False
        Me.dgvTag.Size = New System.Drawing.Size(361, 331)
        Me.dgvTag.TabIndex = 4
        '
        'Tag_Check
        '
        Me.Tag_Check.HeaderText = ""
        Me.Tag_Check.Name = "Tag_Check"
        Me.Tag_Check.Width = 25
        '
        'Tag_ID
        '
        Me.Tag_ID.HeaderText = "TagID"
        Me.Tag_ID.Name = "Tag_ID"
        Me.Tag_ID.Width = 50
        '
        'Tag_Detail
        '
        Me.Tag_Detail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tag_Detail.DefaultCellStyle = DataGridViewCellStyle6
        Me.Tag_Detail.HeaderText = "Detail"
        Me.Tag_Detail.Name = "Tag_Detail"
        '
        'txtSearchTag
        '
        Me.txtSearchTag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchTag.Location = New System.Drawing.Point(50, 7)
        Me.txtSearchTag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSearchTag.Name = "txtSearchTag"
        Me.txtSearchTag.Size = New System.Drawing.Size(266, 23)
        Me.txtSearchTag.TabIndex = 7
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearchCate})
        Me.ToolStrip1.Location = New System.Drawing.Point(288, 4)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(71, 31)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSearchCate
        '
        Me.tsbSearchCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchCate.Image = Global.Authority.My.Resources.Resources.Search24x24
        Me.tsbSearchCate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSearchCate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchCate.Name = "tsbSearchCate"
        Me.tsbSearchCate.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearchCate.Text = "ToolStripButton1"
        Me.tsbSearchCate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSearchCate.ToolTipText = "Search"
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.AutoSize = True
        Me.btnCancle.Location = New System.Drawing.Point(284, 393)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(78, 26)
        Me.btnCancle.TabIndex = 28
        Me.btnCancle.Text = "Cancle"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.Location = New System.Drawing.Point(200, 393)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 26)
        Me.btnOK.TabIndex = 27
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'AuthFrmSearchBibTag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "AuthFrmSearchBibTag"
        Me.Text = "เลือกเขตข้อมูล"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbCategory As System.Windows.Forms.CheckBox
    Friend WithEvents lblSearch1 As System.Windows.Forms.Label
    Friend WithEvents dgvTag As System.Windows.Forms.DataGridView
    Friend WithEvents Tag_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tag_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tag_Detail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSearchTag As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearchCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
