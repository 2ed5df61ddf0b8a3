<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPTMember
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
        Me.components = New System.ComponentModel.Container()
        Me.tsMember = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddUser = New System.Windows.Forms.ToolStripButton()
        Me.tsbCard = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteUser = New System.Windows.Forms.ToolStripButton()
        Me.pnlMember = New System.Windows.Forms.Panel()
        Me.tlpMember = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlPhoto = New System.Windows.Forms.Panel()
        Me.picPhoto = New System.Windows.Forms.PictureBox()
        Me.btnPhoto = New System.Windows.Forms.Button()
        Me.lblIdenID = New System.Windows.Forms.Label()
        Me.txtIdenID = New System.Windows.Forms.TextBox()
        Me.lblPrefix = New System.Windows.Forms.Label()
        Me.cboPrefix = New System.Windows.Forms.ComboBox()
        Me.lblFnameThai = New System.Windows.Forms.Label()
        Me.txtFnameThai = New System.Windows.Forms.TextBox()
        Me.lblLnameThai = New System.Windows.Forms.Label()
        Me.txtLnameThai = New System.Windows.Forms.TextBox()
        Me.lblFnameEng = New System.Windows.Forms.Label()
        Me.txtFnameEng = New System.Windows.Forms.TextBox()
        Me.lblLnameEng = New System.Windows.Forms.Label()
        Me.txtLnameEng = New System.Windows.Forms.TextBox()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.cboGender = New System.Windows.Forms.ComboBox()
        Me.lblBirthDate = New System.Windows.Forms.Label()
        Me.dtpBirthDate = New System.Windows.Forms.DateTimePicker()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblMobile = New System.Windows.Forms.Label()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.lblTelOffice = New System.Windows.Forms.Label()
        Me.txtTelOffice = New System.Windows.Forms.TextBox()
        Me.lblTelHome = New System.Windows.Forms.Label()
        Me.txtTelHome = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblProvince = New System.Windows.Forms.Label()
        Me.cboProvince = New System.Windows.Forms.ComboBox()
        Me.lblPostcode = New System.Windows.Forms.Label()
        Me.txtPostcode = New System.Windows.Forms.TextBox()
        Me.lblContactAddress = New System.Windows.Forms.Label()
        Me.txtContactAddress = New System.Windows.Forms.TextBox()
        Me.lblContactProvince = New System.Windows.Forms.Label()
        Me.cboContactProvince = New System.Windows.Forms.ComboBox()
        Me.lblContactPostcode = New System.Windows.Forms.Label()
        Me.txtContactPostcode = New System.Windows.Forms.TextBox()
        Me.tabUsers = New System.Windows.Forms.TabControl()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMember
        '
        Me.tsMember.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbAddUser, Me.tsbCard, Me.tsbDeleteUser})
        Me.tsMember.Name = "tsMember"
        Me.tsMember.Dock = System.Windows.Forms.DockStyle.Top
        Me.tsbSave.Image = My.Resources.Resources.Save24
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Text = "บันทึก"
        Me.tsbAddUser.Image = My.Resources.Resources.AddMember24
        Me.tsbAddUser.Name = "tsbAddUser"
        Me.tsbAddUser.Text = "เพิ่มบัตรสมาชิก"
        Me.tsbCard.Image = My.Resources.Resources.MemberCard16
        Me.tsbCard.Name = "tsbCard"
        Me.tsbCard.Text = "บัตรสมาชิก"
        Me.tsbDeleteUser.Image = My.Resources.Resources.GridDelete16
        Me.tsbDeleteUser.Name = "tsbDeleteUser"
        Me.tsbDeleteUser.Text = "ลบบัตรสมาชิก"
        '
        'pnlMember
        '
        Me.pnlMember.Controls.Add(Me.tlpMember)
        Me.pnlMember.Controls.Add(Me.pnlPhoto)
        Me.pnlMember.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMember.Name = "pnlMember"
        Me.pnlMember.Size = New System.Drawing.Size(900, 240)
        '
        'pnlPhoto
        '
        Me.pnlPhoto.Controls.Add(Me.picPhoto)
        Me.pnlPhoto.Controls.Add(Me.btnPhoto)
        Me.pnlPhoto.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlPhoto.Name = "pnlPhoto"
        Me.pnlPhoto.Width = 140
        Me.picPhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPhoto.Location = New System.Drawing.Point(10, 8)
        Me.picPhoto.Name = "picPhoto"
        Me.picPhoto.Size = New System.Drawing.Size(120, 150)
        Me.picPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnPhoto.Image = My.Resources.Resources.Open24
        Me.btnPhoto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPhoto.Location = New System.Drawing.Point(10, 164)
        Me.btnPhoto.Name = "btnPhoto"
        Me.btnPhoto.Size = New System.Drawing.Size(120, 32)
        Me.btnPhoto.Text = "รูปถ่าย"
        Me.btnPhoto.UseVisualStyleBackColor = True
        '
        'tlpMember
        '
        Me.tlpMember.ColumnCount = 4
        Me.tlpMember.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpMember.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMember.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpMember.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMember.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMember.Name = "tlpMember"
        Me.tlpMember.RowCount = 8
        Dim fields(,) As System.Windows.Forms.Control = {
            {Me.lblIdenID, Me.txtIdenID, Me.lblPrefix, Me.cboPrefix},
            {Me.lblFnameThai, Me.txtFnameThai, Me.lblLnameThai, Me.txtLnameThai},
            {Me.lblFnameEng, Me.txtFnameEng, Me.lblLnameEng, Me.txtLnameEng},
            {Me.lblGender, Me.cboGender, Me.lblBirthDate, Me.dtpBirthDate},
            {Me.lblEmail, Me.txtEmail, Me.lblMobile, Me.txtMobile},
            {Me.lblTelOffice, Me.txtTelOffice, Me.lblTelHome, Me.txtTelHome},
            {Me.lblAddress, Me.txtAddress, Me.lblProvince, Me.cboProvince},
            {Me.lblContactAddress, Me.txtContactAddress, Me.lblContactProvince, Me.cboContactProvince}}
        Dim names(,) As String = {
            {"lblIdenID", "txtIdenID", "lblPrefix", "cboPrefix"},
            {"lblFnameThai", "txtFnameThai", "lblLnameThai", "txtLnameThai"},
            {"lblFnameEng", "txtFnameEng", "lblLnameEng", "txtLnameEng"},
            {"lblGender", "cboGender", "lblBirthDate", "dtpBirthDate"},
            {"lblEmail", "txtEmail", "lblMobile", "txtMobile"},
            {"lblTelOffice", "txtTelOffice", "lblTelHome", "txtTelHome"},
            {"lblAddress", "txtAddress", "lblProvince", "cboProvince"},
            {"lblContactAddress", "txtContactAddress", "lblContactProvince", "cboContactProvince"}}
        Dim texts() As String = {"เลขที่บัตรประชาชน", "คำนำหน้า *", "ชื่อ (ไทย) *", "นามสกุล (ไทย)", "ชื่อ (อังกฤษ)", "นามสกุล (อังกฤษ)",
                                 "เพศ", "วันเกิด", "อีเมล", "โทรศัพท์มือถือ", "โทรศัพท์ที่ทำงาน", "โทรศัพท์บ้าน",
                                 "ที่อยู่", "จังหวัด", "ที่อยู่ติดต่อ", "จังหวัด (ติดต่อ)"}
        For r As Integer = 0 To 7
            Me.tlpMember.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
            For c As Integer = 0 To 3
                Dim ctl As System.Windows.Forms.Control = fields(r, c)
                ctl.Name = names(r, c)
                If c Mod 2 = 0 Then
                    ctl.Text = texts(r * 2 + c \ 2)
                    ctl.Dock = System.Windows.Forms.DockStyle.Fill
                    CType(ctl, System.Windows.Forms.Label).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                Else
                    ctl.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
                End If
                Me.tlpMember.Controls.Add(ctl, c, r)
            Next
        Next
        Me.tlpMember.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.lblPostcode.Name = "lblPostcode"
        Me.lblPostcode.Text = "รหัสไปรษณีย์"
        Me.lblPostcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPostcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.lblContactPostcode.Name = "lblContactPostcode"
        Me.lblContactPostcode.Text = "รหัสไปรษณีย์ (ติดต่อ)"
        Me.lblContactPostcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblContactPostcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtContactPostcode.Name = "txtContactPostcode"
        Me.txtContactPostcode.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.tlpMember.Controls.Add(Me.lblPostcode, 0, 8)
        Me.tlpMember.Controls.Add(Me.txtPostcode, 1, 8)
        Me.tlpMember.Controls.Add(Me.lblContactPostcode, 2, 8)
        Me.tlpMember.Controls.Add(Me.txtContactPostcode, 3, 8)
        Me.tlpMember.RowCount = 9
        Me.txtIdenID.MaxLength = 20
        Me.cboPrefix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProvince.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactProvince.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dtpBirthDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpBirthDate.ShowCheckBox = True
        Me.dtpBirthDate.Checked = False
        '
        'tabUsers
        '
        Me.tabUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabUsers.Name = "tabUsers"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Image files|*.jpg;*.jpeg;*.png;*.gif;*.bmp|All files|*.*"
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.tabUsers)
        Me.pnlBackground.Controls.Add(Me.pnlMember)
        Me.pnlBackground.Controls.Add(Me.tsMember)
        '
        'FrmPTMember
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1270, 700)
        ' Opened as a dialog by other parts (a review file's record), it fits the screen only when centred.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "FrmPTMember"
        Me.Text = "ข้อมูลสมาชิก"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tsMember As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAddUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlMember As System.Windows.Forms.Panel
    Friend WithEvents tlpMember As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlPhoto As System.Windows.Forms.Panel
    Friend WithEvents picPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents btnPhoto As System.Windows.Forms.Button
    Friend WithEvents lblIdenID As System.Windows.Forms.Label
    Friend WithEvents txtIdenID As System.Windows.Forms.TextBox
    Friend WithEvents lblPrefix As System.Windows.Forms.Label
    Friend WithEvents cboPrefix As System.Windows.Forms.ComboBox
    Friend WithEvents lblFnameThai As System.Windows.Forms.Label
    Friend WithEvents txtFnameThai As System.Windows.Forms.TextBox
    Friend WithEvents lblLnameThai As System.Windows.Forms.Label
    Friend WithEvents txtLnameThai As System.Windows.Forms.TextBox
    Friend WithEvents lblFnameEng As System.Windows.Forms.Label
    Friend WithEvents txtFnameEng As System.Windows.Forms.TextBox
    Friend WithEvents lblLnameEng As System.Windows.Forms.Label
    Friend WithEvents txtLnameEng As System.Windows.Forms.TextBox
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents cboGender As System.Windows.Forms.ComboBox
    Friend WithEvents lblBirthDate As System.Windows.Forms.Label
    Friend WithEvents dtpBirthDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblMobile As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents lblTelOffice As System.Windows.Forms.Label
    Friend WithEvents txtTelOffice As System.Windows.Forms.TextBox
    Friend WithEvents lblTelHome As System.Windows.Forms.Label
    Friend WithEvents txtTelHome As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblProvince As System.Windows.Forms.Label
    Friend WithEvents cboProvince As System.Windows.Forms.ComboBox
    Friend WithEvents lblPostcode As System.Windows.Forms.Label
    Friend WithEvents txtPostcode As System.Windows.Forms.TextBox
    Friend WithEvents lblContactAddress As System.Windows.Forms.Label
    Friend WithEvents txtContactAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblContactProvince As System.Windows.Forms.Label
    Friend WithEvents cboContactProvince As System.Windows.Forms.ComboBox
    Friend WithEvents lblContactPostcode As System.Windows.Forms.Label
    Friend WithEvents txtContactPostcode As System.Windows.Forms.TextBox
    Friend WithEvents tabUsers As System.Windows.Forms.TabControl
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
