<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmLanguageLink
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthFrmLanguageLink))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpAllLang = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvAllLanguage = New System.Windows.Forms.DataGridView()
        Me.grpSelectedLanguage = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvSelectedLanguage = New System.Windows.Forms.DataGridView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnUnSelectLang = New System.Windows.Forms.Button()
        Me.btnSelectLang = New System.Windows.Forms.Button()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAllLang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LANGCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSelectLang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SELECTEDLANGCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.grpAllLang.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvAllLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSelectedLanguage.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvSelectedLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Size = New System.Drawing.Size(852, 408)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(611, 20)
        Me.lblTitle.Text = "AuthFrmLanguageLink"
        '
        'grpAllLang
        '
        Me.grpAllLang.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAllLang.Controls.Add(Me.Panel1)
        Me.grpAllLang.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.grpAllLang.Location = New System.Drawing.Point(4, 4)
        Me.grpAllLang.Name = "grpAllLang"
        Me.grpAllLang.Size = New System.Drawing.Size(400, 392)
        Me.grpAllLang.TabIndex = 0
        Me.grpAllLang.TabStop = False
        Me.grpAllLang.Text = "grpAllLagn"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvAllLanguage)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 370)
        Me.Panel1.TabIndex = 0
        '
        'dgvAllLanguage
        '
        Me.dgvAllLanguage.AllowDrop = True
        Me.dgvAllLanguage.AllowUserToAddRows = False
        Me.dgvAllLanguage.AllowUserToDeleteRows = False
        Me.dgvAllLanguage.AllowUserToOrderColumns = True
        Me.dgvAllLanguage.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvAllLanguage.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvAllLanguage.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAllLanguage.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAllLanguage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAllLanguage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.ColAllLang, Me.LANGCODE})
        Me.dgvAllLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAllLanguage.Location = New System.Drawing.Point(0, 0)
        Me.dgvAllLanguage.Name = "dgvAllLanguage"
        Me.dgvAllLanguage.RowHeadersVisible = False
        Me.dgvAllLanguage.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAllLanguage.Size = New System.Drawing.Size(394, 370)
        Me.dgvAllLanguage.TabIndex = 2
        '
        'grpSelectedLanguage
        '
        Me.grpSelectedLanguage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSelectedLanguage.Controls.Add(Me.Panel2)
        Me.grpSelectedLanguage.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.grpSelectedLanguage.Location = New System.Drawing.Point(6, 4)
        Me.grpSelectedLanguage.Name = "grpSelectedLanguage"
        Me.grpSelectedLanguage.Size = New System.Drawing.Size(385, 384)
        Me.grpSelectedLanguage.TabIndex = 1
        Me.grpSelectedLanguage.TabStop = False
        Me.grpSelectedLanguage.Text = "GroupBox2"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvSelectedLanguage)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(379, 362)
        Me.Panel2.TabIndex = 1
        '
        'dgvSelectedLanguage
        '
        Me.dgvSelectedLanguage.AllowDrop = True
        Me.dgvSelectedLanguage.AllowUserToAddRows = False
        Me.dgvSelectedLanguage.AllowUserToDeleteRows = False
        Me.dgvSelectedLanguage.AllowUserToOrderColumns = True
        Me.dgvSelectedLanguage.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSelectedLanguage.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSelectedLanguage.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelectedLanguage.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSelectedLanguage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelectedLanguage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.ColSelectLang, Me.SELECTEDLANGCODE})
        Me.dgvSelectedLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSelectedLanguage.Location = New System.Drawing.Point(0, 0)
        Me.dgvSelectedLanguage.Name = "dgvSelectedLanguage"
        Me.dgvSelectedLanguage.RowHeadersVisible = False
        Me.dgvSelectedLanguage.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSelectedLanguage.Size = New System.Drawing.Size(379, 362)
        Me.dgvSelectedLanguage.TabIndex = 2
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 8)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpAllLang)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpSelectedLanguage)
        Me.SplitContainer1.Size = New System.Drawing.Size(844, 396)
        Me.SplitContainer1.SplitterDistance = 447
        Me.SplitContainer1.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.btnUnSelectLang)
        Me.Panel3.Controls.Add(Me.btnSelectLang)
        Me.Panel3.Location = New System.Drawing.Point(408, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(36, 392)
        Me.Panel3.TabIndex = 1
        '
        'btnUnSelectLang
        '
        Me.btnUnSelectLang.FlatAppearance.BorderSize = 0
        Me.btnUnSelectLang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnSelectLang.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnSelectLang.Image = CType(resources.GetObject("btnUnSelectLang.Image"), System.Drawing.Image)
        Me.btnUnSelectLang.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnUnSelectLang.Location = New System.Drawing.Point(0, 208)
        Me.btnUnSelectLang.Name = "btnUnSelectLang"
        Me.btnUnSelectLang.Size = New System.Drawing.Size(40, 40)
        Me.btnUnSelectLang.TabIndex = 34
        Me.btnUnSelectLang.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnUnSelectLang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnUnSelectLang.UseVisualStyleBackColor = True
        '
        'btnSelectLang
        '
        Me.btnSelectLang.FlatAppearance.BorderSize = 0
        Me.btnSelectLang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectLang.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectLang.Image = CType(resources.GetObject("btnSelectLang.Image"), System.Drawing.Image)
        Me.btnSelectLang.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnSelectLang.Location = New System.Drawing.Point(0, 152)
        Me.btnSelectLang.Name = "btnSelectLang"
        Me.btnSelectLang.Size = New System.Drawing.Size(40, 40)
        Me.btnSelectLang.TabIndex = 33
        Me.btnSelectLang.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnSelectLang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelectLang.UseVisualStyleBackColor = True
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        Me.DataGridViewCheckBoxColumn1.HeaderText = ""
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 30
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'ColAllLang
        '
        Me.ColAllLang.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAllLang.DataPropertyName = "LANGNAMEENG"
        Me.ColAllLang.HeaderText = "ภาษา"
        Me.ColAllLang.Name = "ColAllLang"
        Me.ColAllLang.ReadOnly = True
        '
        'LANGCODE
        '
        Me.LANGCODE.DataPropertyName = "LANGCODE"
        Me.LANGCODE.HeaderText = "LANGCODE"
        Me.LANGCODE.Name = "LANGCODE"
        Me.LANGCODE.ReadOnly = True
        Me.LANGCODE.Visible = False
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.Frozen = True
        Me.DataGridViewCheckBoxColumn2.HeaderText = ""
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Width = 30
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'ColSelectLang
        '
        Me.ColSelectLang.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSelectLang.DataPropertyName = "LANGNAMEENG"
        Me.ColSelectLang.HeaderText = "ภาษา"
        Me.ColSelectLang.Name = "ColSelectLang"
        Me.ColSelectLang.ReadOnly = True
        '
        'SELECTEDLANGCODE
        '
        Me.SELECTEDLANGCODE.DataPropertyName = "LANGCODE"
        Me.SELECTEDLANGCODE.HeaderText = "LANGCODE"
        Me.SELECTEDLANGCODE.Name = "SELECTEDLANGCODE"
        Me.SELECTEDLANGCODE.ReadOnly = True
        Me.SELECTEDLANGCODE.Visible = False
        '
        'AuthFrmLanguageLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 432)
        Me.Name = "AuthFrmLanguageLink"
        Me.Text = "AuthFrmLanguageLink"
        Me.pnlBackground.ResumeLayout(False)
        Me.grpAllLang.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvAllLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSelectedLanguage.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvSelectedLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSelectedLanguage As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents grpAllLang As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvSelectedLanguage As System.Windows.Forms.DataGridView
    Friend WithEvents dgvAllLanguage As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnSelectLang As System.Windows.Forms.Button
    Friend WithEvents btnUnSelectLang As System.Windows.Forms.Button
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAllLang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LANGCODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSelectLang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SELECTEDLANGCODE As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
