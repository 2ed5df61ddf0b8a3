<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFileUpload
    Inherits BelsaVik._inheritForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTool = New System.Windows.Forms.Panel()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.lblPath = New System.Windows.Forms.Label()
        Me.dgvFile = New System.Windows.Forms.DataGridView()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColKind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDelete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.pnlBackground.SuspendLayout()
        Me.pnlTool.SuspendLayout()
        CType(Me.dgvFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvFile)
        Me.pnlBackground.Controls.Add(Me.pnlTool)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'pnlTool
        '
        Me.pnlTool.Controls.Add(Me.lblPath)
        Me.pnlTool.Controls.Add(Me.btnUp)
        Me.pnlTool.Controls.Add(Me.cmbGroup)
        Me.pnlTool.Controls.Add(Me.lblGroup)
        Me.pnlTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTool.Name = "pnlTool"
        Me.pnlTool.Size = New System.Drawing.Size(736, 34)
        Me.pnlTool.TabIndex = 0
        '
        'lblGroup
        '
        Me.lblGroup.Location = New System.Drawing.Point(4, 8)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(60, 20)
        Me.lblGroup.Text = "Group"
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.Location = New System.Drawing.Point(66, 5)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(180, 24)
        Me.cmbGroup.TabIndex = 0
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(254, 4)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(60, 26)
        Me.btnUp.TabIndex = 1
        Me.btnUp.Text = "Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'lblPath
        '
        Me.lblPath.AutoEllipsis = True
        Me.lblPath.Location = New System.Drawing.Point(322, 8)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(400, 20)
        '
        'dgvFile
        '
        Me.dgvFile.AllowUserToAddRows = False
        Me.dgvFile.AllowUserToDeleteRows = False
        Me.dgvFile.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvFile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColName, Me.ColKind, Me.ColDelete})
        Me.dgvFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFile.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvFile.Name = "dgvFile"
        Me.dgvFile.RowHeadersVisible = False
        Me.dgvFile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFile.TabIndex = 2
        '
        'ColName
        '
        Me.ColName.HeaderText = "File"
        Me.ColName.Name = "ColName"
        Me.ColName.Width = 420
        '
        'ColKind
        '
        Me.ColKind.HeaderText = "Kind"
        Me.ColKind.Name = "ColKind"
        '
        'ColDelete
        '
        Me.ColDelete.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColDelete.HeaderText = " "
        Me.ColDelete.Name = "ColDelete"
        Me.ColDelete.Text = "Delete"
        Me.ColDelete.UseColumnTextForButtonValue = True
        '
        'FrmFileUpload
        '
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Name = "FrmFileUpload"
        Me.Text = "รายการไฟล์อัพโหลด"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlTool.ResumeLayout(False)
        CType(Me.dgvFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTool As System.Windows.Forms.Panel
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents dgvFile As System.Windows.Forms.DataGridView
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDelete As System.Windows.Forms.DataGridViewButtonColumn
End Class
