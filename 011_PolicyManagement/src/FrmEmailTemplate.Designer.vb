<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEmailTemplate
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvEmail = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btncreate = New System.Windows.Forms.Button()
        Me.cbolocation = New System.Windows.Forms.ComboBox()
        Me.ckbAllLocation = New System.Windows.Forms.CheckBox()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMAILTYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMAILID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.ckbAllLocation)
        Me.pnlBackground.Controls.Add(Me.dgvEmail)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(710, 285)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(469, 20)
        Me.lblTitle.Text = "สร้างเทมเพลทอีเมล"
        '
        'dgvEmail
        '
        Me.dgvEmail.AllowUserToAddRows = False
        Me.dgvEmail.AllowUserToDeleteRows = False
        Me.dgvEmail.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvEmail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEmail.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEmail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEmail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEmail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.cLocation, Me.cMAILTYPE, Me.cMAILID, Me.clocationid})
        Me.dgvEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEmail.Location = New System.Drawing.Point(2, 2)
        Me.dgvEmail.MultiSelect = False
        Me.dgvEmail.Name = "dgvEmail"
        Me.dgvEmail.RowHeadersVisible = False
        Me.dgvEmail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEmail.Size = New System.Drawing.Size(706, 244)
        Me.dgvEmail.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btncreate)
        Me.Panel1.Controls.Add(Me.cbolocation)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 246)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(706, 37)
        Me.Panel1.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(203, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "คัดลอกเทมเพลทอีเมลจากสาขา"
        '
        'btncreate
        '
        Me.btncreate.Location = New System.Drawing.Point(628, 4)
        Me.btncreate.Name = "btncreate"
        Me.btncreate.Size = New System.Drawing.Size(75, 28)
        Me.btncreate.TabIndex = 1
        Me.btncreate.Text = "สร้าง"
        Me.btncreate.UseVisualStyleBackColor = True
        '
        'cbolocation
        '
        Me.cbolocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbolocation.FormattingEnabled = True
        Me.cbolocation.Location = New System.Drawing.Point(395, 6)
        Me.cbolocation.Name = "cbolocation"
        Me.cbolocation.Size = New System.Drawing.Size(228, 24)
        Me.cbolocation.TabIndex = 0
        '
        'ckbAllLocation
        '
        Me.ckbAllLocation.AutoSize = True
        Me.ckbAllLocation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckbAllLocation.Location = New System.Drawing.Point(10, 6)
        Me.ckbAllLocation.Name = "ckbAllLocation"
        Me.ckbAllLocation.Size = New System.Drawing.Size(15, 14)
        Me.ckbAllLocation.TabIndex = 3
        Me.ckbAllLocation.UseVisualStyleBackColor = True
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        Me.DataGridViewCheckBoxColumn1.HeaderText = ""
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        Me.DataGridViewCheckBoxColumn1.Width = 30
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn1.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'cLocation
        '
        Me.cLocation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cLocation.FillWeight = 20.0!
        Me.cLocation.HeaderText = "สาขา"
        Me.cLocation.Name = "cLocation"
        Me.cLocation.ReadOnly = True
        '
        'cMAILTYPE
        '
        Me.cMAILTYPE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cMAILTYPE.FillWeight = 20.0!
        Me.cMAILTYPE.HeaderText = "ประเภทอีเมล"
        Me.cMAILTYPE.Name = "cMAILTYPE"
        Me.cMAILTYPE.ReadOnly = True
        '
        'cMAILID
        '
        Me.cMAILID.HeaderText = "MAILID"
        Me.cMAILID.Name = "cMAILID"
        Me.cMAILID.ReadOnly = True
        Me.cMAILID.Visible = False
        '
        'clocationid
        '
        Me.clocationid.HeaderText = "locationid"
        Me.clocationid.Name = "clocationid"
        Me.clocationid.Visible = False
        '
        'FrmEmailTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 309)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmEmailTemplate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "สร้างเทมเพลทอีเมล"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvEmail As System.Windows.Forms.DataGridView
    Friend WithEvents btncreate As System.Windows.Forms.Button
    Friend WithEvents cbolocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ckbAllLocation As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMAILTYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMAILID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clocationid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
