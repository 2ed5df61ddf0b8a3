<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetAcqTypePolicy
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvTypePolicy = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTypeThai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTypeEng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDecription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPreFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColContinue = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPrecat = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSlashbudget = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPreLeader = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPreset008 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNeccessary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDuplicate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ckAll = New System.Windows.Forms.CheckBox()
        Me.tspControl = New System.Windows.Forms.ToolStrip()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsDelete = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvTypePolicy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.ckAll)
        Me.pnlBackground.Controls.Add(Me.dgvTypePolicy)
        Me.pnlBackground.Controls.Add(Me.tspControl)
        Me.pnlBackground.Size = New System.Drawing.Size(920, 455)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(663, 20)
        Me.lblTitle.Text = "ตั้งค่าประเภทการจัดซื้อจัดหา"
        '
        'dgvTypePolicy
        '
        Me.dgvTypePolicy.AllowUserToAddRows = False
        Me.dgvTypePolicy.AllowUserToDeleteRows = False
        Me.dgvTypePolicy.AllowUserToResizeRows = False
        Me.dgvTypePolicy.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTypePolicy.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTypePolicy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTypePolicy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColID, Me.ColTypeThai, Me.ColTypeEng, Me.ColDecription, Me.ColConFlag, Me.ColPreFlag, Me.ColBudFlag, Me.ColContinue, Me.ColPrecat, Me.ColSlashbudget, Me.ColPreLeader, Me.ColPreset008, Me.ColNeccessary, Me.ColDuplicate, Me.ColEdit, Me.ColDelete})
        Me.dgvTypePolicy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTypePolicy.Location = New System.Drawing.Point(2, 48)
        Me.dgvTypePolicy.MultiSelect = False
        Me.dgvTypePolicy.Name = "dgvTypePolicy"
        Me.dgvTypePolicy.ReadOnly = True
        Me.dgvTypePolicy.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvTypePolicy.RowHeadersVisible = False
        Me.dgvTypePolicy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTypePolicy.Size = New System.Drawing.Size(916, 405)
        Me.dgvTypePolicy.TabIndex = 1
        '
        'ColCheck
        '
        Me.ColCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.MinimumWidth = 30
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        Me.ColCheck.Width = 30
        '
        'ColID
        '
        Me.ColID.HeaderText = "ID"
        Me.ColID.Name = "ColID"
        Me.ColID.ReadOnly = True
        Me.ColID.Visible = False
        '
        'ColTypeThai
        '
        Me.ColTypeThai.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColTypeThai.HeaderText = "Type name (Thai)"
        Me.ColTypeThai.Name = "ColTypeThai"
        Me.ColTypeThai.ReadOnly = True
        '
        'ColTypeEng
        '
        Me.ColTypeEng.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColTypeEng.HeaderText = "Type name (Eng)"
        Me.ColTypeEng.Name = "ColTypeEng"
        Me.ColTypeEng.ReadOnly = True
        '
        'ColDecription
        '
        Me.ColDecription.HeaderText = "Decription"
        Me.ColDecription.Name = "ColDecription"
        Me.ColDecription.ReadOnly = True
        '
        'ColConFlag
        '
        Me.ColConFlag.HeaderText = "ColConFlag"
        Me.ColConFlag.Name = "ColConFlag"
        Me.ColConFlag.ReadOnly = True
        Me.ColConFlag.Visible = False
        '
        'ColPreFlag
        '
        Me.ColPreFlag.HeaderText = "ColPreFlag"
        Me.ColPreFlag.Name = "ColPreFlag"
        Me.ColPreFlag.ReadOnly = True
        Me.ColPreFlag.Visible = False
        '
        'ColBudFlag
        '
        Me.ColBudFlag.HeaderText = "ColBudget"
        Me.ColBudFlag.Name = "ColBudFlag"
        Me.ColBudFlag.ReadOnly = True
        Me.ColBudFlag.Visible = False
        '
        'ColContinue
        '
        Me.ColContinue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColContinue.HeaderText = "Continue"
        Me.ColContinue.Name = "ColContinue"
        Me.ColContinue.ReadOnly = True
        Me.ColContinue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColContinue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColContinue.Width = 70
        '
        'ColPrecat
        '
        Me.ColPrecat.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColPrecat.HeaderText = "Precat"
        Me.ColPrecat.Name = "ColPrecat"
        Me.ColPrecat.ReadOnly = True
        Me.ColPrecat.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPrecat.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPrecat.Width = 70
        '
        'ColSlashbudget
        '
        Me.ColSlashbudget.HeaderText = "Slash budget"
        Me.ColSlashbudget.Name = "ColSlashbudget"
        Me.ColSlashbudget.ReadOnly = True
        '
        'ColPreLeader
        '
        Me.ColPreLeader.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPreLeader.HeaderText = "set Leader"
        Me.ColPreLeader.Name = "ColPreLeader"
        Me.ColPreLeader.ReadOnly = True
        '
        'ColPreset008
        '
        Me.ColPreset008.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPreset008.HeaderText = "set 008"
        Me.ColPreset008.Name = "ColPreset008"
        Me.ColPreset008.ReadOnly = True
        '
        'ColNeccessary
        '
        Me.ColNeccessary.HeaderText = "Neccesary"
        Me.ColNeccessary.Name = "ColNeccessary"
        Me.ColNeccessary.ReadOnly = True
        Me.ColNeccessary.Visible = False
        '
        'ColDuplicate
        '
        Me.ColDuplicate.HeaderText = "Duplicate"
        Me.ColDuplicate.Name = "ColDuplicate"
        Me.ColDuplicate.ReadOnly = True
        Me.ColDuplicate.Visible = False
        '
        'ColEdit
        '
        Me.ColEdit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColEdit.HeaderText = ""
        Me.ColEdit.MinimumWidth = 30
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.ReadOnly = True
        Me.ColEdit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColEdit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColEdit.Width = 30
        '
        'ColDelete
        '
        Me.ColDelete.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColDelete.HeaderText = ""
        Me.ColDelete.MinimumWidth = 30
        Me.ColDelete.Name = "ColDelete"
        Me.ColDelete.ReadOnly = True
        Me.ColDelete.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDelete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColDelete.Width = 30
        '
        'ckAll
        '
        Me.ckAll.AutoSize = True
        Me.ckAll.Location = New System.Drawing.Point(12, 54)
        Me.ckAll.Name = "ckAll"
        Me.ckAll.Size = New System.Drawing.Size(15, 14)
        Me.ckAll.TabIndex = 2
        Me.ckAll.UseVisualStyleBackColor = True
        '
        'tspControl
        '
        Me.tspControl.AutoSize = False
        Me.tspControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsDelete})
        Me.tspControl.Location = New System.Drawing.Point(2, 2)
        Me.tspControl.Name = "tspControl"
        Me.tspControl.Padding = New System.Windows.Forms.Padding(10, 0, 1, 0)
        Me.tspControl.Size = New System.Drawing.Size(916, 46)
        Me.tspControl.TabIndex = 13
        '
        'tsbNew
        '
        Me.tsbNew.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbNew.ForeColor = System.Drawing.Color.DimGray
        Me.tsbNew.Image = My.Resources.Resources.Add32
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(29, 43)
        Me.tsbNew.Text = "เพิ่ม"
        Me.tsbNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsDelete
        '
        Me.tsDelete.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsDelete.ForeColor = System.Drawing.Color.DimGray
        Me.tsDelete.Image = My.Resources.Resources.Delete32
        Me.tsDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDelete.Name = "tsDelete"
        Me.tsDelete.Size = New System.Drawing.Size(28, 43)
        Me.tsDelete.Text = "ลบ"
        Me.tsDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsDelete.Visible = False
        '
        'frmSetAcqTypePolicy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 479)
        Me.Name = "frmSetAcqTypePolicy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าประเภทการจัดซื้อจัดหา"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvTypePolicy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspControl.ResumeLayout(False)
        Me.tspControl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvTypePolicy As System.Windows.Forms.DataGridView
    Friend WithEvents ckAll As System.Windows.Forms.CheckBox
    Friend WithEvents tspControl As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTypeThai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTypeEng As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDecription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPreFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBudFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColContinue As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColPrecat As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSlashbudget As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColPreLeader As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPreset008 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNeccessary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDuplicate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDelete As System.Windows.Forms.DataGridViewImageColumn
End Class
