<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddVendor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddVendor))
        Me.grbDetail = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblWebsite = New System.Windows.Forms.Label()
        Me.txtWebsite = New System.Windows.Forms.RichTextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.rdbInAddr = New System.Windows.Forms.RadioButton()
        Me.lblProvince = New System.Windows.Forms.Label()
        Me.rdbExAddr = New System.Windows.Forms.RadioButton()
        Me.lblPostcode = New System.Windows.Forms.Label()
        Me.cmbProvince = New System.Windows.Forms.ComboBox()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.txtAddExt = New System.Windows.Forms.TextBox()
        Me.txtAddrTH = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblNameEng = New System.Windows.Forms.Label()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.lblVendorCode = New System.Windows.Forms.Label()
        Me.cmbCurrency = New System.Windows.Forms.ComboBox()
        Me.lblLicense = New System.Windows.Forms.Label()
        Me.lblNameTh = New System.Windows.Forms.Label()
        Me.txtNameThai = New System.Windows.Forms.TextBox()
        Me.txtContectName = New System.Windows.Forms.TextBox()
        Me.txtVdcode = New System.Windows.Forms.TextBox()
        Me.txtLicense = New System.Windows.Forms.TextBox()
        Me.txtNameEng = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblWarnContact = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdbTH = New System.Windows.Forms.RadioButton()
        Me.rdbEN = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ckbAutoVC = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ckbVendor = New System.Windows.Forms.CheckBox()
        Me.ckbBookShop = New System.Windows.Forms.CheckBox()
        Me.ckbPublisher = New System.Windows.Forms.CheckBox()
        Me.ckbDoner = New System.Windows.Forms.CheckBox()
        Me.ckbEDB = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.grbDetail.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbDetail)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grbDetail
        '
        Me.grbDetail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grbDetail.Controls.Add(Me.Panel7)
        resources.ApplyResources(Me.grbDetail, "grbDetail")
        Me.grbDetail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grbDetail.ForeColor = System.Drawing.Color.Black
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.TabStop = False
        '
        'Panel7
        '
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Controls.Add(Me.TableLayoutPanel6)
        Me.Panel7.Controls.Add(Me.TableLayoutPanel5)
        Me.Panel7.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel7.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel7.Name = "Panel7"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.lblTel, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblEmail, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtTel, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEmail, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblWebsite, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.txtWebsite, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.txtFax, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblFax, 3, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'lblTel
        '
        resources.ApplyResources(Me.lblTel, "lblTel")
        Me.lblTel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTel.Name = "lblTel"
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEmail.Name = "lblEmail"
        '
        'txtTel
        '
        Me.txtTel.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTel, "txtTel")
        Me.txtTel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTel.Name = "txtTel"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtEmail, 4)
        Me.txtEmail.Name = "txtEmail"
        '
        'lblWebsite
        '
        resources.ApplyResources(Me.lblWebsite, "lblWebsite")
        Me.lblWebsite.Name = "lblWebsite"
        '
        'txtWebsite
        '
        resources.ApplyResources(Me.txtWebsite, "txtWebsite")
        Me.txtWebsite.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtWebsite, 4)
        Me.txtWebsite.Name = "txtWebsite"
        '
        'txtFax
        '
        resources.ApplyResources(Me.txtFax, "txtFax")
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Name = "txtFax"
        '
        'lblFax
        '
        resources.ApplyResources(Me.lblFax, "lblFax")
        Me.lblFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFax.Name = "lblFax"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.rdbInAddr, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblProvince, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.rdbExAddr, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.lblPostcode, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbProvince, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPostCode, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.txtAddExt, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.txtAddrTH, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'rdbInAddr
        '
        resources.ApplyResources(Me.rdbInAddr, "rdbInAddr")
        Me.rdbInAddr.Checked = True
        Me.rdbInAddr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rdbInAddr.Name = "rdbInAddr"
        Me.rdbInAddr.TabStop = True
        Me.rdbInAddr.UseVisualStyleBackColor = True
        '
        'lblProvince
        '
        resources.ApplyResources(Me.lblProvince, "lblProvince")
        Me.lblProvince.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProvince.Name = "lblProvince"
        '
        'rdbExAddr
        '
        resources.ApplyResources(Me.rdbExAddr, "rdbExAddr")
        Me.rdbExAddr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rdbExAddr.Name = "rdbExAddr"
        Me.rdbExAddr.UseVisualStyleBackColor = True
        '
        'lblPostcode
        '
        resources.ApplyResources(Me.lblPostcode, "lblPostcode")
        Me.lblPostcode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPostcode.Name = "lblPostcode"
        '
        'cmbProvince
        '
        Me.cmbProvince.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbProvince, "cmbProvince")
        Me.cmbProvince.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbProvince.FormattingEnabled = True
        Me.cmbProvince.Name = "cmbProvince"
        '
        'txtPostCode
        '
        Me.txtPostCode.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtPostCode, "txtPostCode")
        Me.txtPostCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPostCode.Name = "txtPostCode"
        '
        'txtAddExt
        '
        resources.ApplyResources(Me.txtAddExt, "txtAddExt")
        Me.txtAddExt.BackColor = System.Drawing.SystemColors.Control
        Me.txtAddExt.Name = "txtAddExt"
        '
        'txtAddrTH
        '
        resources.ApplyResources(Me.txtAddrTH, "txtAddrTH")
        Me.txtAddrTH.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddrTH.Name = "txtAddrTH"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label18, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblNameEng, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblContact, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblVendorCode, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbCurrency, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.lblLicense, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lblNameTh, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtNameThai, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtContectName, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtVdcode, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtLicense, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.txtNameEng, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblWarnContact, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel1, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.ckbAutoVC, 1, 4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Name = "Label18"
        '
        'lblNameEng
        '
        resources.ApplyResources(Me.lblNameEng, "lblNameEng")
        Me.lblNameEng.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNameEng.Name = "lblNameEng"
        '
        'lblContact
        '
        resources.ApplyResources(Me.lblContact, "lblContact")
        Me.lblContact.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblContact.Name = "lblContact"
        '
        'lblVendorCode
        '
        resources.ApplyResources(Me.lblVendorCode, "lblVendorCode")
        Me.lblVendorCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblVendorCode.Name = "lblVendorCode"
        '
        'cmbCurrency
        '
        Me.cmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbCurrency, "cmbCurrency")
        Me.cmbCurrency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCurrency.FormattingEnabled = True
        Me.cmbCurrency.Items.AddRange(New Object() {resources.GetString("cmbCurrency.Items"), resources.GetString("cmbCurrency.Items1")})
        Me.cmbCurrency.Name = "cmbCurrency"
        '
        'lblLicense
        '
        resources.ApplyResources(Me.lblLicense, "lblLicense")
        Me.lblLicense.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLicense.Name = "lblLicense"
        '
        'lblNameTh
        '
        resources.ApplyResources(Me.lblNameTh, "lblNameTh")
        Me.lblNameTh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNameTh.Name = "lblNameTh"
        '
        'txtNameThai
        '
        resources.ApplyResources(Me.txtNameThai, "txtNameThai")
        Me.txtNameThai.BackColor = System.Drawing.SystemColors.Window
        Me.txtNameThai.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNameThai.Name = "txtNameThai"
        '
        'txtContectName
        '
        resources.ApplyResources(Me.txtContectName, "txtContectName")
        Me.txtContectName.BackColor = System.Drawing.SystemColors.Window
        Me.txtContectName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContectName.Name = "txtContectName"
        '
        'txtVdcode
        '
        resources.ApplyResources(Me.txtVdcode, "txtVdcode")
        Me.txtVdcode.BackColor = System.Drawing.SystemColors.Window
        Me.txtVdcode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVdcode.Name = "txtVdcode"
        '
        'txtLicense
        '
        resources.ApplyResources(Me.txtLicense, "txtLicense")
        Me.txtLicense.BackColor = System.Drawing.SystemColors.Window
        Me.txtLicense.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLicense.Name = "txtLicense"
        '
        'txtNameEng
        '
        resources.ApplyResources(Me.txtNameEng, "txtNameEng")
        Me.txtNameEng.BackColor = System.Drawing.SystemColors.Window
        Me.txtNameEng.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNameEng.Name = "txtNameEng"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Name = "Label17"
        '
        'lblWarnContact
        '
        resources.ApplyResources(Me.lblWarnContact, "lblWarnContact")
        Me.lblWarnContact.ForeColor = System.Drawing.Color.Red
        Me.lblWarnContact.Name = "lblWarnContact"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.rdbTH)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdbEN)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'rdbTH
        '
        resources.ApplyResources(Me.rdbTH, "rdbTH")
        Me.rdbTH.Checked = True
        Me.rdbTH.Name = "rdbTH"
        Me.rdbTH.TabStop = True
        Me.rdbTH.UseVisualStyleBackColor = True
        '
        'rdbEN
        '
        resources.ApplyResources(Me.rdbEN, "rdbEN")
        Me.rdbEN.Name = "rdbEN"
        Me.rdbEN.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'ckbAutoVC
        '
        resources.ApplyResources(Me.ckbAutoVC, "ckbAutoVC")
        Me.ckbAutoVC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ckbAutoVC.Name = "ckbAutoVC"
        Me.ckbAutoVC.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ckbVendor, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ckbDoner, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ckbEDB, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ckbPublisher, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ckbBookShop, 3, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ckbVendor
        '
        resources.ApplyResources(Me.ckbVendor, "ckbVendor")
        Me.ckbVendor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ckbVendor.Name = "ckbVendor"
        Me.ckbVendor.UseVisualStyleBackColor = True
        '
        'ckbBookShop
        '
        resources.ApplyResources(Me.ckbBookShop, "ckbBookShop")
        Me.ckbBookShop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ckbBookShop.Name = "ckbBookShop"
        Me.ckbBookShop.UseVisualStyleBackColor = True
        '
        'ckbPublisher
        '
        resources.ApplyResources(Me.ckbPublisher, "ckbPublisher")
        Me.ckbPublisher.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ckbPublisher.Name = "ckbPublisher"
        Me.ckbPublisher.UseVisualStyleBackColor = True
        '
        'ckbDoner
        '
        resources.ApplyResources(Me.ckbDoner, "ckbDoner")
        Me.ckbDoner.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ckbDoner.Name = "ckbDoner"
        Me.ckbDoner.UseVisualStyleBackColor = True
        '
        'ckbEDB
        '
        resources.ApplyResources(Me.ckbEDB, "ckbEDB")
        Me.TableLayoutPanel3.SetColumnSpan(Me.ckbEDB, 2)
        Me.ckbEDB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ckbEDB.Name = "ckbEDB"
        Me.ckbEDB.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'FrmAddVendor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmAddVendor"
        Me.pnlBackground.ResumeLayout(False)
        Me.grbDetail.ResumeLayout(False)
        Me.grbDetail.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTel As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rdbInAddr As System.Windows.Forms.RadioButton
    Friend WithEvents lblProvince As System.Windows.Forms.Label
    Friend WithEvents rdbExAddr As System.Windows.Forms.RadioButton
    Friend WithEvents lblPostcode As System.Windows.Forms.Label
    Friend WithEvents cmbProvince As System.Windows.Forms.ComboBox
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents txtAddExt As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblNameEng As System.Windows.Forms.Label
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents lblVendorCode As System.Windows.Forms.Label
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents lblNameTh As System.Windows.Forms.Label
    Friend WithEvents txtNameThai As System.Windows.Forms.TextBox
    Friend WithEvents txtContectName As System.Windows.Forms.TextBox
    Friend WithEvents txtVdcode As System.Windows.Forms.TextBox
    Friend WithEvents ckbAutoVC As System.Windows.Forms.CheckBox
    Friend WithEvents txtLicense As System.Windows.Forms.TextBox
    Friend WithEvents txtNameEng As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ckbVendor As System.Windows.Forms.CheckBox
    Friend WithEvents ckbBookShop As System.Windows.Forms.CheckBox
    Friend WithEvents ckbPublisher As System.Windows.Forms.CheckBox
    Friend WithEvents ckbDoner As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAddrTH As System.Windows.Forms.TextBox
    Friend WithEvents txtWebsite As System.Windows.Forms.RichTextBox
    Friend WithEvents lblWebsite As System.Windows.Forms.Label
    Friend WithEvents lblWarnContact As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdbTH As System.Windows.Forms.RadioButton
    Friend WithEvents rdbEN As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ckbEDB As CheckBox
End Class
