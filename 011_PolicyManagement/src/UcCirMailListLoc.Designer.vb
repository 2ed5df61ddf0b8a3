<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcCirMailListLoc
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvEmail = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpmailtemplate = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlcreatemail = New System.Windows.Forms.Panel()
        Me.lblCreateTemplate = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboemailtype = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tpsmtpsetting = New System.Windows.Forms.TabPage()
        Me.dgvsmtp = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.csmtplocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSMTP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSSL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAuthen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUsername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSmtpLocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMAILTYPEID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSUBJECT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMAILID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edititem = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.dgvEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tpmailtemplate.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlcreatemail.SuspendLayout()
        Me.tpsmtpsetting.SuspendLayout()
        CType(Me.dgvsmtp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvEmail
        '
        Me.dgvEmail.AllowUserToAddRows = False
        Me.dgvEmail.AllowUserToDeleteRows = False
        Me.dgvEmail.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvEmail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvEmail.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEmail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvEmail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEmail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.cLocation, Me.cMAILTYPEID, Me.cSUBJECT, Me.cbody, Me.cSender, Me.cMAILID, Me.clocationid, Me.edititem})
        Me.dgvEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEmail.Location = New System.Drawing.Point(3, 98)
        Me.dgvEmail.MultiSelect = False
        Me.dgvEmail.Name = "dgvEmail"
        Me.dgvEmail.RowHeadersVisible = False
        Me.dgvEmail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEmail.Size = New System.Drawing.Size(664, 315)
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
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(664, 95)
        Me.Panel1.TabIndex = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnlcreatemail)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboemailtype)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboLocation)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(664, 76)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "เงื่อนไขการสืบค้น"
        '
        'pnlcreatemail
        '
        Me.pnlcreatemail.Controls.Add(Me.lblCreateTemplate)
        Me.pnlcreatemail.Controls.Add(Me.Label5)
        Me.pnlcreatemail.Location = New System.Drawing.Point(347, 13)
        Me.pnlcreatemail.Name = "pnlcreatemail"
        Me.pnlcreatemail.Size = New System.Drawing.Size(256, 63)
        Me.pnlcreatemail.TabIndex = 8
        '
        'lblCreateTemplate
        '
        Me.lblCreateTemplate.AutoSize = True
        Me.lblCreateTemplate.Location = New System.Drawing.Point(180, 3)
        Me.lblCreateTemplate.Name = "lblCreateTemplate"
        Me.lblCreateTemplate.Size = New System.Drawing.Size(49, 16)
        Me.lblCreateTemplate.TabIndex = 7
        Me.lblCreateTemplate.TabStop = True
        Me.lblCreateTemplate.Text = "คลิกที่นี่"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250, 53)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "สร้างเทมเพลทอีเมลสำหรับสาขา"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "ประเภทอีเมล"
        '
        'cboemailtype
        '
        Me.cboemailtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboemailtype.FormattingEnabled = True
        Me.cboemailtype.Location = New System.Drawing.Point(113, 45)
        Me.cboemailtype.Name = "cboemailtype"
        Me.cboemailtype.Size = New System.Drawing.Size(224, 24)
        Me.cboemailtype.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "สาขา"
        '
        'cboLocation
        '
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Location = New System.Drawing.Point(113, 16)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(224, 24)
        Me.cboLocation.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(15, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ดับเบิ้ลคลิกเพื่อแก้ไข"
        '
        'tpsmtpsetting
        '
        Me.tpsmtpsetting.Controls.Add(Me.dgvsmtp)
        Me.tpsmtpsetting.Controls.Add(Me.Panel2)
        Me.tpsmtpsetting.Location = New System.Drawing.Point(4, 25)
        Me.tpsmtpsetting.Name = "tpsmtpsetting"
        Me.tpsmtpsetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tpsmtpsetting.Size = New System.Drawing.Size(670, 416)
        Me.tpsmtpsetting.TabIndex = 1
        Me.tpsmtpsetting.Text = "ตั้งค่าอีเมล"
        Me.tpsmtpsetting.UseVisualStyleBackColor = True
        '
        'dgvsmtp
        '
        Me.dgvsmtp.AllowUserToAddRows = False
        Me.dgvsmtp.AllowUserToDeleteRows = False
        Me.dgvsmtp.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvsmtp.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvsmtp.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvsmtp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvsmtp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvsmtp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn2, Me.csmtplocationname, Me.cSMTP, Me.cPort, Me.cSSL, Me.cAuthen, Me.cUsername, Me.cSmtpLocationid, Me.DataGridViewImageColumn1})
        Me.dgvsmtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvsmtp.Location = New System.Drawing.Point(3, 35)
        Me.dgvsmtp.MultiSelect = False
        Me.dgvsmtp.Name = "dgvsmtp"
        Me.dgvsmtp.RowHeadersVisible = False
        Me.dgvsmtp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvsmtp.Size = New System.Drawing.Size(664, 378)
        Me.dgvsmtp.TabIndex = 13
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.FalseValue = "False"
        Me.DataGridViewCheckBoxColumn2.HeaderText = ""
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.TrueValue = "True"
        Me.DataGridViewCheckBoxColumn2.Visible = False
        Me.DataGridViewCheckBoxColumn2.Width = 30
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn2.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'csmtplocationname
        '
        Me.csmtplocationname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.csmtplocationname.FillWeight = 20.0!
        Me.csmtplocationname.HeaderText = "สาขา"
        Me.csmtplocationname.Name = "csmtplocationname"
        Me.csmtplocationname.ReadOnly = True
        '
        'cSMTP
        '
        Me.cSMTP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cSMTP.FillWeight = 20.0!
        Me.cSMTP.HeaderText = "SMTP"
        Me.cSMTP.Name = "cSMTP"
        Me.cSMTP.ReadOnly = True
        '
        'cPort
        '
        Me.cPort.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cPort.FillWeight = 10.0!
        Me.cPort.HeaderText = "Port"
        Me.cPort.Name = "cPort"
        Me.cPort.ReadOnly = True
        '
        'cSSL
        '
        Me.cSSL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cSSL.FillWeight = 10.0!
        Me.cSSL.HeaderText = "SSL/TLS"
        Me.cSSL.Name = "cSSL"
        Me.cSSL.ReadOnly = True
        '
        'cAuthen
        '
        Me.cAuthen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cAuthen.FillWeight = 10.0!
        Me.cAuthen.HeaderText = "Authentication"
        Me.cAuthen.Name = "cAuthen"
        '
        'cUsername
        '
        Me.cUsername.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cUsername.FillWeight = 20.0!
        Me.cUsername.HeaderText = "Username"
        Me.cUsername.Name = "cUsername"
        Me.cUsername.ReadOnly = True
        '
        'cSmtpLocationid
        '
        Me.cSmtpLocationid.HeaderText = "locationid"
        Me.cSmtpLocationid.Name = "cSmtpLocationid"
        Me.cSmtpLocationid.ReadOnly = True
        Me.cSmtpLocationid.Visible = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Visible = False
        Me.DataGridViewImageColumn1.Width = 20
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(664, 32)
        Me.Panel2.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(17, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "ดับเบิ้ลคลิกเพื่อแก้ไข"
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
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle10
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
        'cMAILTYPEID
        '
        Me.cMAILTYPEID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cMAILTYPEID.FillWeight = 20.0!
        Me.cMAILTYPEID.HeaderText = "ประเภทอีเมล"
        Me.cMAILTYPEID.Name = "cMAILTYPEID"
        Me.cMAILTYPEID.ReadOnly = True
        '
        'cSUBJECT
        '
        Me.cSUBJECT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cSUBJECT.FillWeight = 20.0!
        Me.cSUBJECT.HeaderText = "หัวข้อ"
        Me.cSUBJECT.Name = "cSUBJECT"
        Me.cSUBJECT.ReadOnly = True
        '
        'cbody
        '
        Me.cbody.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cbody.FillWeight = 30.0!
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
        Me.cSender.ReadOnly = True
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
        'edititem
        '
        Me.edititem.HeaderText = ""
        Me.edititem.Name = "edititem"
        Me.edititem.Visible = False
        Me.edititem.Width = 20
        '
        'UcCirMailListLoc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "UcCirMailListLoc"
        Me.Size = New System.Drawing.Size(678, 445)
        CType(Me.dgvEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tpmailtemplate.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlcreatemail.ResumeLayout(False)
        Me.pnlcreatemail.PerformLayout()
        Me.tpsmtpsetting.ResumeLayout(False)
        CType(Me.dgvsmtp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvEmail As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpmailtemplate As System.Windows.Forms.TabPage
    Friend WithEvents tpsmtpsetting As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents dgvsmtp As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents csmtplocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSMTP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSSL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAuthen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUsername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSmtpLocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboemailtype As System.Windows.Forms.ComboBox
    Friend WithEvents pnlcreatemail As System.Windows.Forms.Panel
    Friend WithEvents lblCreateTemplate As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMAILTYPEID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSUBJECT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMAILID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents edititem As System.Windows.Forms.DataGridViewImageColumn

End Class
