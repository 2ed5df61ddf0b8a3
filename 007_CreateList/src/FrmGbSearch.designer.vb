<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGbSearch
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.tscCrlType = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbViewCrl = New System.Windows.Forms.ToolStripButton()
        Me.tsbStatement = New System.Windows.Forms.ToolStripButton()
        Me.dgvStatement = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvCrlRecords = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lblCrlTotal = New System.Windows.Forms.ToolStripLabel()
        Me.cmsBool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsGroup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsValue = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsCond = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsField = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsType = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ColBoolean = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValue1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValue2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColTagField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        CType(Me.dgvStatement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvCrlRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.cmsBool.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.dgvStatement)
        Me.pnlBackground.Controls.Add(Me.ToolStrip5)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 487)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(495, 20)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSend)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 458)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(732, 27)
        Me.Panel1.TabIndex = 18
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Location = New System.Drawing.Point(582, 4)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(148, 24)
        Me.btnSend.TabIndex = 0
        Me.btnSend.Text = "Send records"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.tscCrlType, Me.tsbViewCrl, Me.tsbStatement})
        Me.ToolStrip5.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Padding = New System.Windows.Forms.Padding(4, 0, 1, 0)
        Me.ToolStrip5.Size = New System.Drawing.Size(732, 25)
        Me.ToolStrip5.TabIndex = 19
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(73, 22)
        Me.ToolStripLabel4.Text = "Statements"
        '
        'tscCrlType
        '
        Me.tscCrlType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscCrlType.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscCrlType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscCrlType.Name = "tscCrlType"
        Me.tscCrlType.Size = New System.Drawing.Size(120, 25)
        '
        'tsbViewCrl
        '
        Me.tsbViewCrl.Image = My.Resources.Resources.View24
        Me.tsbViewCrl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewCrl.Name = "tsbViewCrl"
        Me.tsbViewCrl.Size = New System.Drawing.Size(103, 22)
        Me.tsbViewCrl.Text = "View records"
        '
        'tsbStatement
        '
        Me.tsbStatement.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbStatement.Image = My.Resources.Resources.FormAdd
        Me.tsbStatement.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStatement.Name = "tsbStatement"
        Me.tsbStatement.Size = New System.Drawing.Size(111, 22)
        Me.tsbStatement.Text = "Add statement"
        '
        'dgvStatement
        '
        Me.dgvStatement.AllowUserToAddRows = False
        Me.dgvStatement.AllowUserToDeleteRows = False
        Me.dgvStatement.AllowUserToResizeColumns = False
        Me.dgvStatement.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvStatement.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvStatement.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStatement.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvStatement.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvStatement.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBoolean, Me.ColType, Me.ColField, Me.ColCond, Me.ColValue1, Me.ColValue2, Me.ColGroup, Me.ColDel, Me.ColTagField})
        Me.dgvStatement.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvStatement.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvStatement.Location = New System.Drawing.Point(2, 27)
        Me.dgvStatement.Name = "dgvStatement"
        Me.dgvStatement.RowHeadersVisible = False
        Me.dgvStatement.Size = New System.Drawing.Size(732, 200)
        Me.dgvStatement.TabIndex = 20
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvCrlRecords)
        Me.GroupBox1.Controls.Add(Me.ToolStrip2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(2, 227)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 0, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(732, 231)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Result"
        '
        'dgvCrlRecords
        '
        Me.dgvCrlRecords.AllowUserToAddRows = False
        Me.dgvCrlRecords.AllowUserToDeleteRows = False
        Me.dgvCrlRecords.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCrlRecords.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCrlRecords.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvCrlRecords.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCrlRecords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCrlRecords.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo})
        Me.dgvCrlRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCrlRecords.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCrlRecords.Location = New System.Drawing.Point(4, 41)
        Me.dgvCrlRecords.Name = "dgvCrlRecords"
        Me.dgvCrlRecords.RowHeadersVisible = False
        Me.dgvCrlRecords.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCrlRecords.Size = New System.Drawing.Size(724, 186)
        Me.dgvCrlRecords.TabIndex = 3
        '
        'ColNo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColNo.HeaderText = "No."
        Me.ColNo.Name = "ColNo"
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColNo.Width = 40
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCrlTotal})
        Me.ToolStrip2.Location = New System.Drawing.Point(4, 16)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(4, 0, 1, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(724, 25)
        Me.ToolStrip2.TabIndex = 14
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'lblCrlTotal
        '
        Me.lblCrlTotal.Name = "lblCrlTotal"
        Me.lblCrlTotal.Size = New System.Drawing.Size(89, 22)
        Me.lblCrlTotal.Text = "Total 0 record"
        '
        'cmsBool
        '
        Me.cmsBool.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsBool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.cmsBool.Name = "cmsField"
        Me.cmsBool.ShowImageMargin = False
        Me.cmsBool.Size = New System.Drawing.Size(74, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(73, 22)
        Me.ToolStripMenuItem1.Text = "And"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(73, 22)
        Me.ToolStripMenuItem2.Text = "Or"
        '
        'cmsGroup
        '
        Me.cmsGroup.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsGroup.Name = "cmsField"
        Me.cmsGroup.ShowImageMargin = False
        Me.cmsGroup.Size = New System.Drawing.Size(36, 4)
        '
        'cmsValue
        '
        Me.cmsValue.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsValue.Name = "cmsField"
        Me.cmsValue.ShowImageMargin = False
        Me.cmsValue.Size = New System.Drawing.Size(36, 4)
        '
        'cmsCond
        '
        Me.cmsCond.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsCond.Name = "cmsField"
        Me.cmsCond.ShowImageMargin = False
        Me.cmsCond.Size = New System.Drawing.Size(36, 4)
        '
        'cmsField
        '
        Me.cmsField.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsField.Name = "cmsField"
        Me.cmsField.ShowImageMargin = False
        Me.cmsField.Size = New System.Drawing.Size(36, 4)
        '
        'cmsType
        '
        Me.cmsType.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsType.Name = "cmsField"
        Me.cmsType.ShowImageMargin = False
        Me.cmsType.Size = New System.Drawing.Size(36, 4)
        '
        'ColBoolean
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColBoolean.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColBoolean.HeaderText = ""
        Me.ColBoolean.Name = "ColBoolean"
        Me.ColBoolean.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColBoolean.Width = 35
        '
        'ColType
        '
        Me.ColType.HeaderText = "Type"
        Me.ColType.Name = "ColType"
        Me.ColType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColType.Width = 90
        '
        'ColField
        '
        Me.ColField.HeaderText = "Field"
        Me.ColField.Name = "ColField"
        Me.ColField.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColField.Width = 130
        '
        'ColCond
        '
        Me.ColCond.HeaderText = "Condition"
        Me.ColCond.Name = "ColCond"
        Me.ColCond.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCond.Width = 85
        '
        'ColValue1
        '
        Me.ColValue1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColValue1.HeaderText = "Value 1"
        Me.ColValue1.Name = "ColValue1"
        Me.ColValue1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColValue2
        '
        Me.ColValue2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColValue2.HeaderText = "Value 2"
        Me.ColValue2.Name = "ColValue2"
        Me.ColValue2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColGroup
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColGroup.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColGroup.HeaderText = "Grp"
        Me.ColGroup.Name = "ColGroup"
        Me.ColGroup.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColGroup.Width = 30
        '
        'ColDel
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.NullValue = Nothing
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(2)
        Me.ColDel.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColDel.HeaderText = ""
        Me.ColDel.Image = My.Resources.Resources.GridDelete16
        Me.ColDel.Name = "ColDel"
        Me.ColDel.Width = 30
        '
        'ColTagField
        '
        Me.ColTagField.HeaderText = "TagField"
        Me.ColTagField.Name = "ColTagField"
        Me.ColTagField.Visible = False
        '
        'FrmGbSearch
        '
        Me.ClientSize = New System.Drawing.Size(740, 511)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmGbSearch"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        CType(Me.dgvStatement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvCrlRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.cmsBool.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbViewCrl As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStatement As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvStatement As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCrlRecords As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblCrlTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmsBool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsGroup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsValue As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsCond As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsField As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsType As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tscCrlType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ColBoolean As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCond As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColTagField As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
