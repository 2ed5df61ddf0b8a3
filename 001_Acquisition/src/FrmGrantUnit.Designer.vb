<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGrantUnit
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btOfficers = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbxParthon = New System.Windows.Forms.TextBox()
        Me.btSParthon = New System.Windows.Forms.Button()
        Me.dgvParthon = New System.Windows.Forms.DataGridView()
        Me.ColParID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColParName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ckCurrent = New System.Windows.Forms.CheckBox()
        Me.ckAll = New System.Windows.Forms.CheckBox()
        Me.btSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbAll = New System.Windows.Forms.CheckBox()
        Me.dgvBudgetUnit = New System.Windows.Forms.DataGridView()
        Me.ColUnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColckUnit = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBudget = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbbLock = New System.Windows.Forms.ToolStripComboBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvParthon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvBudgetUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(899, 486)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(642, 20)
        Me.lblTitle.Text = "ตั้งค่าผู้ใช้งบประมาณ"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.03471!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.96529!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(895, 482)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dgvParthon, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 57)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(288, 422)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btOfficers, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btSParthon, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(282, 35)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'btOfficers
        '
        Me.btOfficers.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btOfficers.FlatAppearance.BorderSize = 0
        Me.btOfficers.Image = My.Resources.Resources.FormSearch24
        Me.btOfficers.Location = New System.Drawing.Point(221, 3)
        Me.btOfficers.Name = "btOfficers"
        Me.btOfficers.Size = New System.Drawing.Size(26, 28)
        Me.btOfficers.TabIndex = 6
        Me.btOfficers.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tbxParthon)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(212, 29)
        Me.Panel1.TabIndex = 0
        '
        'tbxParthon
        '
        Me.tbxParthon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxParthon.Location = New System.Drawing.Point(0, 0)
        Me.tbxParthon.Name = "tbxParthon"
        Me.tbxParthon.Size = New System.Drawing.Size(212, 23)
        Me.tbxParthon.TabIndex = 0
        '
        'btSParthon
        '
        Me.btSParthon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btSParthon.FlatAppearance.BorderSize = 0
        Me.btSParthon.Image = My.Resources.Resources.Add24
        Me.btSParthon.Location = New System.Drawing.Point(253, 3)
        Me.btSParthon.Name = "btSParthon"
        Me.btSParthon.Size = New System.Drawing.Size(26, 28)
        Me.btSParthon.TabIndex = 6
        Me.btSParthon.UseVisualStyleBackColor = True
        '
        'dgvParthon
        '
        Me.dgvParthon.AllowUserToAddRows = False
        Me.dgvParthon.AllowUserToDeleteRows = False
        Me.dgvParthon.AllowUserToResizeColumns = False
        Me.dgvParthon.AllowUserToResizeRows = False
        Me.dgvParthon.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvParthon.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvParthon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvParthon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColParID, Me.ColParName})
        Me.dgvParthon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvParthon.Location = New System.Drawing.Point(3, 44)
        Me.dgvParthon.MultiSelect = False
        Me.dgvParthon.Name = "dgvParthon"
        Me.dgvParthon.ReadOnly = True
        Me.dgvParthon.RowHeadersVisible = False
        Me.dgvParthon.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvParthon.Size = New System.Drawing.Size(282, 375)
        Me.dgvParthon.TabIndex = 2
        '
        'ColParID
        '
        Me.ColParID.HeaderText = "ParID"
        Me.ColParID.Name = "ColParID"
        Me.ColParID.ReadOnly = True
        Me.ColParID.Visible = False
        '
        'ColParName
        '
        Me.ColParName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColParName.HeaderText = "Name"
        Me.ColParName.MinimumWidth = 100
        Me.ColParName.Name = "ColParName"
        Me.ColParName.ReadOnly = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.ckCurrent, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ckAll, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btSave, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(299, 13)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(593, 38)
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'ckCurrent
        '
        Me.ckCurrent.AutoSize = True
        Me.ckCurrent.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ckCurrent.Checked = True
        Me.ckCurrent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckCurrent.Dock = System.Windows.Forms.DockStyle.Top
        Me.ckCurrent.Location = New System.Drawing.Point(48, 3)
        Me.ckCurrent.Name = "ckCurrent"
        Me.ckCurrent.Size = New System.Drawing.Size(59, 32)
        Me.ckCurrent.TabIndex = 0
        Me.ckCurrent.Text = "Current"
        Me.ckCurrent.UseVisualStyleBackColor = True
        '
        'ckAll
        '
        Me.ckAll.AutoSize = True
        Me.ckAll.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ckAll.Dock = System.Windows.Forms.DockStyle.Top
        Me.ckAll.Location = New System.Drawing.Point(113, 3)
        Me.ckAll.Name = "ckAll"
        Me.ckAll.Size = New System.Drawing.Size(34, 32)
        Me.ckAll.TabIndex = 0
        Me.ckAll.Text = "All"
        Me.ckAll.UseVisualStyleBackColor = True
        '
        'btSave
        '
        Me.btSave.FlatAppearance.BorderSize = 0
        Me.btSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSave.Image = My.Resources.Resources.Save32
        Me.btSave.Location = New System.Drawing.Point(3, 3)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(39, 32)
        Me.btSave.TabIndex = 1
        Me.btSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(288, 44)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "รายชื่อสมาชิก"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbAll)
        Me.Panel2.Controls.Add(Me.dgvBudgetUnit)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(299, 57)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(593, 422)
        Me.Panel2.TabIndex = 5
        '
        'cbAll
        '
        Me.cbAll.AutoSize = True
        Me.cbAll.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cbAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbAll.Location = New System.Drawing.Point(10, 6)
        Me.cbAll.Name = "cbAll"
        Me.cbAll.Size = New System.Drawing.Size(15, 14)
        Me.cbAll.TabIndex = 60
        Me.cbAll.UseVisualStyleBackColor = False
        '
        'dgvBudgetUnit
        '
        Me.dgvBudgetUnit.AllowUserToAddRows = False
        Me.dgvBudgetUnit.AllowUserToDeleteRows = False
        Me.dgvBudgetUnit.AllowUserToResizeRows = False
        Me.dgvBudgetUnit.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBudgetUnit.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvBudgetUnit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBudgetUnit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColUnitID, Me.ColckUnit, Me.ColBudget, Me.ColUnit})
        Me.dgvBudgetUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBudgetUnit.Location = New System.Drawing.Point(0, 0)
        Me.dgvBudgetUnit.MultiSelect = False
        Me.dgvBudgetUnit.Name = "dgvBudgetUnit"
        Me.dgvBudgetUnit.ReadOnly = True
        Me.dgvBudgetUnit.RowHeadersVisible = False
        Me.dgvBudgetUnit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBudgetUnit.Size = New System.Drawing.Size(593, 422)
        Me.dgvBudgetUnit.TabIndex = 2
        '
        'ColUnitID
        '
        Me.ColUnitID.HeaderText = "ColID"
        Me.ColUnitID.Name = "ColUnitID"
        Me.ColUnitID.ReadOnly = True
        Me.ColUnitID.Visible = False
        '
        'ColckUnit
        '
        Me.ColckUnit.HeaderText = ""
        Me.ColckUnit.MinimumWidth = 35
        Me.ColckUnit.Name = "ColckUnit"
        Me.ColckUnit.ReadOnly = True
        Me.ColckUnit.Width = 35
        '
        'ColBudget
        '
        Me.ColBudget.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColBudget.HeaderText = "Budget"
        Me.ColBudget.Name = "ColBudget"
        Me.ColBudget.ReadOnly = True
        '
        'ColUnit
        '
        Me.ColUnit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColUnit.HeaderText = "Unit"
        Me.ColUnit.Name = "ColUnit"
        Me.ColUnit.ReadOnly = True
        '
        'cbbLock
        '
        Me.cbbLock.AutoCompleteCustomSource.AddRange(New String() {"Unlock", "Lock"})
        Me.cbbLock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLock.Name = "cbbLock"
        Me.cbbLock.Size = New System.Drawing.Size(121, 23)
        '
        'FrmGrantUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 510)
        Me.Name = "FrmGrantUnit"
        Me.Text = "ตั้งค่าผู้ใช้งบประมาณ"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvParthon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvBudgetUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btOfficers As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbxParthon As System.Windows.Forms.TextBox
    Friend WithEvents dgvParthon As System.Windows.Forms.DataGridView
    Friend WithEvents ColParID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColParName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBudgetUnit As System.Windows.Forms.DataGridView
    Friend WithEvents ColUnitID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColckUnit As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColBudget As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ckCurrent As System.Windows.Forms.CheckBox
    Friend WithEvents ckAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btSParthon As System.Windows.Forms.Button
    Friend WithEvents cbbLock As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btSave As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cbAll As System.Windows.Forms.CheckBox
End Class
