<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcCirMailList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvEmail = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpmailtemplate = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tpsmtpsetting = New System.Windows.Forms.TabPage()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMAILTYPEID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSUBJECT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMAILID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edititem = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.dgvEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tpmailtemplate.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvEmail
        '
        Me.dgvEmail.AllowUserToAddRows = False
        Me.dgvEmail.AllowUserToDeleteRows = False
        Me.dgvEmail.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvEmail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvEmail.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEmail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvEmail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEmail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.cMAILTYPEID, Me.cSUBJECT, Me.cbody, Me.cSender, Me.cMAILID, Me.edititem})
        Me.dgvEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEmail.Location = New System.Drawing.Point(3, 35)
        Me.dgvEmail.MultiSelect = False
        Me.dgvEmail.Name = "dgvEmail"
        Me.dgvEmail.RowHeadersVisible = False
        Me.dgvEmail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEmail.Size = New System.Drawing.Size(664, 378)
        Me.dgvEmail.TabIndex = 10
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpmailtemplate)
        Me.TabControl1.Controls.Add(Me.tpsmtpsetting)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(678, 445)
        Me.TabControl1.TabIndex = 11
        '
        'tpmailtemplate
        '
        Me.tpmailtemplate.Controls.Add(Me.dgvEmail)
        Me.tpmailtemplate.Controls.Add(Me.Panel1)
        Me.tpmailtemplate.Location = New System.Drawing.Point(4, 25)
        Me.tpmailtemplate.Name = "tpmailtemplate"
        Me.tpmailtemplate.Padding = New System.Windows.Forms.Padding(3)
        Me.tpmailtemplate.Size = New System.Drawing.Size(670, 416)
        Me.tpmailtemplate.TabIndex = 0
        Me.tpmailtemplate.Text = "เทมเพลทอีเมล"
        Me.tpmailtemplate.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(664, 32)
        Me.Panel1.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(17, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ดับเบิ้ลคลิกเพื่อแก้ไข"
        '
        'tpsmtpsetting
        '
        Me.tpsmtpsetting.Location = New System.Drawing.Point(4, 25)
        Me.tpsmtpsetting.Name = "tpsmtpsetting"
        Me.tpsmtpsetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tpsmtpsetting.Size = New System.Drawing.Size(670, 416)
        Me.tpsmtpsetting.TabIndex = 1
        Me.tpsmtpsetting.Text = "ตั้งค่าอีเมล"
        Me.tpsmtpsetting.UseVisualStyleBackColor = True
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        Me.DataGridViewCheckBoxColumn1.HeaderText = ""
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        Me.DataGridViewCheckBoxColumn1.Visible = False
        Me.DataGridViewCheckBoxColumn1.Width = 30
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn1.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'cMAILTYPEID
        '
        Me.cMAILTYPEID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cMAILTYPEID.DataPropertyName = "MAILTYPEID"
        Me.cMAILTYPEID.FillWeight = 20.0!
        Me.cMAILTYPEID.HeaderText = "ประเภทอีเมล"
        Me.cMAILTYPEID.Name = "cMAILTYPEID"
        Me.cMAILTYPEID.ReadOnly = True
        '
        'cSUBJECT
        '
        Me.cSUBJECT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cSUBJECT.FillWeight = 25.0!
        Me.cSUBJECT.HeaderText = "หัวข้อ"
        Me.cSUBJECT.Name = "cSUBJECT"
        Me.cSUBJECT.ReadOnly = True
        '
        'cbody
        '
        Me.cbody.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cbody.FillWeight = 45.0!
        Me.cbody.HeaderText = "ข้อความ"
        Me.cbody.Name = "cbody"
        Me.cbody.ReadOnly = True
        '
        'cSender
        '
        Me.cSender.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cSender.FillWeight = 10.0!
        Me.cSender.HeaderText = "อีเมลผู้ส่ง"
        Me.cSender.Name = "cSender"
        '
        'cMAILID
        '
        Me.cMAILID.HeaderText = "MAILID"
        Me.cMAILID.Name = "cMAILID"
        Me.cMAILID.ReadOnly = True
        Me.cMAILID.Visible = False
        '
        'edititem
        '
        Me.edititem.HeaderText = ""
        Me.edititem.Name = "edititem"
        Me.edititem.Visible = False
        Me.edititem.Width = 20
        '
        'UcCirMailList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "UcCirMailList"
        Me.Size = New System.Drawing.Size(678, 445)
        CType(Me.dgvEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tpmailtemplate.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvEmail As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpmailtemplate As System.Windows.Forms.TabPage
    Friend WithEvents tpsmtpsetting As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMAILTYPEID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSUBJECT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMAILID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents edititem As System.Windows.Forms.DataGridViewImageColumn

End Class
