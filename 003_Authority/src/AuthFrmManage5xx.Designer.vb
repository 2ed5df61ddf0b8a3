<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManage5xx
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grpSearch5xx = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnMoveAlso = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSearchCate = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddSeeAlso = New System.Windows.Forms.ToolStripButton()
        Me.grdSearchAlso = New System.Windows.Forms.DataGridView()
        Me.Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.AuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Content = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSearchAuth = New System.Windows.Forms.TextBox()
        Me.grpManage5xx = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grdSeeAlso = New System.Windows.Forms.DataGridView()
        Me.AlsoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Relation = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.AlsoContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DelAlso = New System.Windows.Forms.DataGridViewImageColumn()
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpSearch5xx.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdSearchAlso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpManage5xx.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grdSeeAlso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Size = New System.Drawing.Size(971, 512)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(730, 20)
        Me.lblTitle.Text = "AuthFrmManage5xx"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpSearch5xx)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpManage5xx)
        Me.SplitContainer1.Size = New System.Drawing.Size(971, 456)
        Me.SplitContainer1.SplitterDistance = 317
        Me.SplitContainer1.TabIndex = 0
        '
        'grpSearch5xx
        '
        Me.grpSearch5xx.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSearch5xx.Controls.Add(Me.Panel1)
        Me.grpSearch5xx.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpSearch5xx.Location = New System.Drawing.Point(6, 3)
        Me.grpSearch5xx.Name = "grpSearch5xx"
        Me.grpSearch5xx.Size = New System.Drawing.Size(305, 440)
        Me.grpSearch5xx.TabIndex = 0
        Me.grpSearch5xx.TabStop = False
        Me.grpSearch5xx.Text = "Search records"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnMoveAlso)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.grdSearchAlso)
        Me.Panel1.Controls.Add(Me.txtSearchAuth)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(299, 418)
        Me.Panel1.TabIndex = 10
        '
        'btnMoveAlso
        '
        Me.btnMoveAlso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveAlso.Location = New System.Drawing.Point(253, 386)
        Me.btnMoveAlso.Name = "btnMoveAlso"
        Me.btnMoveAlso.Size = New System.Drawing.Size(41, 28)
        Me.btnMoveAlso.TabIndex = 9
        Me.btnMoveAlso.Text = ">>"
        Me.btnMoveAlso.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearchCate, Me.tsbAddSeeAlso})
        Me.ToolStrip1.Location = New System.Drawing.Point(227, 1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(68, 31)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'tsbAddSeeAlso
        '
        Me.tsbAddSeeAlso.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddSeeAlso.Image = My.Resources.Resources.Add24x24
        Me.tsbAddSeeAlso.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAddSeeAlso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddSeeAlso.Name = "tsbAddSeeAlso"
        Me.tsbAddSeeAlso.Size = New System.Drawing.Size(28, 28)
        Me.tsbAddSeeAlso.Text = "ToolStripButton1"
        Me.tsbAddSeeAlso.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'grdSearchAlso
        '
        Me.grdSearchAlso.AllowUserToAddRows = False
        Me.grdSearchAlso.AllowUserToDeleteRows = False
        Me.grdSearchAlso.AllowUserToResizeColumns = False
        Me.grdSearchAlso.AllowUserToResizeRows = False
        Me.grdSearchAlso.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdSearchAlso.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle59.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle59.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle59.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchAlso.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle59
        Me.grdSearchAlso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchAlso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Check, Me.AuthID, Me.Content})
        Me.grdSearchAlso.Location = New System.Drawing.Point(3, 35)
        Me.grdSearchAlso.Name = "grdSearchAlso"
        Me.grdSearchAlso.RowHeadersVisible = False
        Me.grdSearchAlso.Size = New System.Drawing.Size(292, 362)
        Me.grdSearchAlso.TabIndex = 8
        '
        'Check
        '
        Me.Check.HeaderText = ""
        Me.Check.Name = "Check"
        Me.Check.Width = 20
        '
        'AuthID
        '
        Me.AuthID.HeaderText = "AuthID"
        Me.AuthID.Name = "AuthID"
        Me.AuthID.Visible = False
        '
        'Content
        '
        Me.Content.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Content.HeaderText = "Authority record"
        Me.Content.Name = "Content"
        '
        'txtSearchAuth
        '
        Me.txtSearchAuth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchAuth.BackColor = System.Drawing.SystemColors.Info
        Me.txtSearchAuth.Location = New System.Drawing.Point(3, 3)
        Me.txtSearchAuth.Name = "txtSearchAuth"
        Me.txtSearchAuth.Size = New System.Drawing.Size(248, 23)
        Me.txtSearchAuth.TabIndex = 1
        '
        'grpManage5xx
        '
        Me.grpManage5xx.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpManage5xx.Controls.Add(Me.Panel2)
        Me.grpManage5xx.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpManage5xx.Location = New System.Drawing.Point(3, 3)
        Me.grpManage5xx.Name = "grpManage5xx"
        Me.grpManage5xx.Size = New System.Drawing.Size(644, 450)
        Me.grpManage5xx.TabIndex = 0
        Me.grpManage5xx.TabStop = False
        Me.grpManage5xx.Text = "Manage 5xx"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.grdSeeAlso)
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(638, 428)
        Me.Panel2.TabIndex = 2
        '
        'grdSeeAlso
        '
        Me.grdSeeAlso.AllowUserToAddRows = False
        Me.grdSeeAlso.AllowUserToDeleteRows = False
        Me.grdSeeAlso.AllowUserToResizeColumns = False
        Me.grdSeeAlso.AllowUserToResizeRows = False
        Me.grdSeeAlso.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle60.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle60.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle60.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSeeAlso.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle60
        Me.grdSeeAlso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSeeAlso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AlsoID, Me.Indc1, Me.Indc2, Me.Relation, Me.AlsoContent, Me.DelAlso})
        Me.grdSeeAlso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSeeAlso.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdSeeAlso.Location = New System.Drawing.Point(0, 0)
        Me.grdSeeAlso.Name = "grdSeeAlso"
        Me.grdSeeAlso.RowHeadersVisible = False
        Me.grdSeeAlso.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSeeAlso.Size = New System.Drawing.Size(638, 428)
        Me.grdSeeAlso.TabIndex = 1
        '
        'AlsoID
        '
        Me.AlsoID.HeaderText = "AlsoID"
        Me.AlsoID.Name = "AlsoID"
        '
        'Indc1
        '
        DataGridViewCellStyle61.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Indc1.DefaultCellStyle = DataGridViewCellStyle61
        Me.Indc1.HeaderText = "I1"
        Me.Indc1.Name = "Indc1"
        Me.Indc1.Width = 20
        '
        'Indc2
        '
        DataGridViewCellStyle62.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Indc2.DefaultCellStyle = DataGridViewCellStyle62
        Me.Indc2.HeaderText = "I2"
        Me.Indc2.Name = "Indc2"
        Me.Indc2.Width = 20
        '
        'Relation
        '
        DataGridViewCellStyle63.BackColor = System.Drawing.Color.SkyBlue
        Me.Relation.DefaultCellStyle = DataGridViewCellStyle63
        Me.Relation.HeaderText = "ความสัมพันธ์"
        Me.Relation.Name = "Relation"
        Me.Relation.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Relation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Relation.Width = 133
        '
        'AlsoContent
        '
        Me.AlsoContent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.AlsoContent.HeaderText = "ระเบียนเชื่อมโยง"
        Me.AlsoContent.Name = "AlsoContent"
        Me.AlsoContent.ReadOnly = True
        '
        'DelAlso
        '
        Me.DelAlso.HeaderText = ""
        Me.DelAlso.Image = My.Resources.Resources.Delete16x16
        Me.DelAlso.Name = "DelAlso"
        Me.DelAlso.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DelAlso.Width = 30
        '
        'mnuInd
        '
        Me.mnuInd.Name = "mnuInd"
        Me.mnuInd.Size = New System.Drawing.Size(153, 26)
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(887, 472)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 28)
        Me.btnCancle.TabIndex = 8
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(816, 472)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 28)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.Width = 30
        '
        'AuthFrmManage5xx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(975, 536)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "AuthFrmManage5xx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmManage5xx"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpSearch5xx.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdSearchAlso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpManage5xx.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.grdSeeAlso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grpSearch5xx As System.Windows.Forms.GroupBox
    Friend WithEvents txtSearchAuth As System.Windows.Forms.TextBox
    Friend WithEvents grdSearchAlso As System.Windows.Forms.DataGridView
    Friend WithEvents Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Content As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearchCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpManage5xx As System.Windows.Forms.GroupBox
    Friend WithEvents grdSeeAlso As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnMoveAlso As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents mnuInd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsbAddSeeAlso As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents AlsoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Relation As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents AlsoContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DelAlso As System.Windows.Forms.DataGridViewImageColumn

End Class
