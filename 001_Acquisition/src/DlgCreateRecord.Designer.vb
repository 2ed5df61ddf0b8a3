Partial Class DlgCreateRecord
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgCreateRecord))
        Me.plbgCreateRecord = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbxSuggetPerson = New System.Windows.Forms.GroupBox()
        Me.btSuggest = New System.Windows.Forms.Button()
        Me.tbxSugPer = New System.Windows.Forms.TextBox()
        Me.tbxtel = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbxemail = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbbPrio = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbxvendor = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbTotal = New System.Windows.Forms.Label()
        Me.tbxreason = New System.Windows.Forms.TextBox()
        Me.btVendor = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cbbLocation = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btBudgetunit = New System.Windows.Forms.Button()
        Me.Mnetprice = New System.Windows.Forms.Label()
        Me.Mprice = New System.Windows.Forms.Label()
        Me.Mvendor = New System.Windows.Forms.Label()
        Me.Mreason = New System.Windows.Forms.Label()
        Me.Mpiority = New System.Windows.Forms.Label()
        Me.MLocation = New System.Windows.Forms.Label()
        Me.MBudget = New System.Windows.Forms.Label()
        Me.Mquantity = New System.Windows.Forms.Label()
        Me.tbxbudgetunit = New System.Windows.Forms.TextBox()
        Me.tbxnetprice = New System.Windows.Forms.TextBox()
        Me.tbxprice = New System.Windows.Forms.TextBox()
        Me.tbxquantity = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbxRecord = New System.Windows.Forms.GroupBox()
        Me.cbbExpire = New System.Windows.Forms.DateTimePicker()
        Me.tbxedition = New System.Windows.Forms.TextBox()
        Me.tbxyear = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tbxnote = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btPublisher = New System.Windows.Forms.Button()
        Me.tbxpublisher = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbbLanguage = New System.Windows.Forms.ComboBox()
        Me.Misn = New System.Windows.Forms.Label()
        Me.Myear = New System.Windows.Forms.Label()
        Me.Medition = New System.Windows.Forms.Label()
        Me.MNote = New System.Windows.Forms.Label()
        Me.Mexpire = New System.Windows.Forms.Label()
        Me.Munit = New System.Windows.Forms.Label()
        Me.Mpublisher = New System.Windows.Forms.Label()
        Me.MLanguage = New System.Windows.Forms.Label()
        Me.Mauthor = New System.Windows.Forms.Label()
        Me.tbxunit = New System.Windows.Forms.TextBox()
        Me.tbxisn = New System.Windows.Forms.TextBox()
        Me.tbxauthor = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Mname = New System.Windows.Forms.Label()
        Me.cbbType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbxname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnIEvi = New System.Windows.Forms.Button()
        Me.cbbProcess = New System.Windows.Forms.ComboBox()
        Me.btnOEvi = New System.Windows.Forms.Button()
        Me.Mievi = New System.Windows.Forms.Label()
        Me.Minum = New System.Windows.Forms.Label()
        Me.Moevi = New System.Windows.Forms.Label()
        Me.Monum = New System.Windows.Forms.Label()
        Me.tbxInum = New System.Windows.Forms.TextBox()
        Me.tbxIEvi = New System.Windows.Forms.TextBox()
        Me.tbxOEvi = New System.Windows.Forms.TextBox()
        Me.tbxOnum = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.plbt = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.pnlBackground.SuspendLayout()
        Me.plbgCreateRecord.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbxSuggetPerson.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbxRecord.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.plbt.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.plbgCreateRecord)
        Me.pnlBackground.Size = New System.Drawing.Size(532, 703)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(268, 20)
        Me.lblTitle.Text = " "
        '
        'plbgCreateRecord
        '
        Me.plbgCreateRecord.Controls.Add(Me.TabControl1)
        Me.plbgCreateRecord.Controls.Add(Me.plbt)
        Me.plbgCreateRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plbgCreateRecord.Location = New System.Drawing.Point(2, 2)
        Me.plbgCreateRecord.Name = "plbgCreateRecord"
        Me.plbgCreateRecord.Size = New System.Drawing.Size(528, 699)
        Me.plbgCreateRecord.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(528, 656)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(520, 627)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Page1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gbxSuggetPerson, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxRecord, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 224.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(514, 621)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'gbxSuggetPerson
        '
        Me.gbxSuggetPerson.Controls.Add(Me.btSuggest)
        Me.gbxSuggetPerson.Controls.Add(Me.tbxSugPer)
        Me.gbxSuggetPerson.Controls.Add(Me.tbxtel)
        Me.gbxSuggetPerson.Controls.Add(Me.Label22)
        Me.gbxSuggetPerson.Controls.Add(Me.tbxemail)
        Me.gbxSuggetPerson.Controls.Add(Me.Label23)
        Me.gbxSuggetPerson.Controls.Add(Me.Label24)
        Me.gbxSuggetPerson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSuggetPerson.Location = New System.Drawing.Point(3, 0)
        Me.gbxSuggetPerson.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.gbxSuggetPerson.Name = "gbxSuggetPerson"
        Me.gbxSuggetPerson.Size = New System.Drawing.Size(508, 85)
        Me.gbxSuggetPerson.TabIndex = 1
        Me.gbxSuggetPerson.TabStop = False
        '
        'btSuggest
        '
        Me.btSuggest.Image = My.Resources.Resources.FormSearch24
        Me.btSuggest.Location = New System.Drawing.Point(448, 19)
        Me.btSuggest.Name = "btSuggest"
        Me.btSuggest.Size = New System.Drawing.Size(30, 28)
        Me.btSuggest.TabIndex = 1
        Me.btSuggest.UseVisualStyleBackColor = True
        '
        'tbxSugPer
        '
        Me.tbxSugPer.Location = New System.Drawing.Point(128, 22)
        Me.tbxSugPer.Name = "tbxSugPer"
        Me.tbxSugPer.ReadOnly = True
        Me.tbxSugPer.Size = New System.Drawing.Size(314, 23)
        Me.tbxSugPer.TabIndex = 0
        '
        'tbxtel
        '
        Me.tbxtel.Location = New System.Drawing.Point(365, 51)
        Me.tbxtel.Name = "tbxtel"
        Me.tbxtel.ReadOnly = True
        Me.tbxtel.Size = New System.Drawing.Size(115, 23)
        Me.tbxtel.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(25, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(97, 16)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "Suggest Person"
        '
        'tbxemail
        '
        Me.tbxemail.Location = New System.Drawing.Point(128, 51)
        Me.tbxemail.Name = "tbxemail"
        Me.tbxemail.ReadOnly = True
        Me.tbxemail.Size = New System.Drawing.Size(183, 23)
        Me.tbxemail.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(83, 54)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 16)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Email"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(333, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(26, 16)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Tel"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbbPrio)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.tbxvendor)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.lbTotal)
        Me.Panel2.Controls.Add(Me.tbxreason)
        Me.Panel2.Controls.Add(Me.btVendor)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.cbbLocation)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.btBudgetunit)
        Me.Panel2.Controls.Add(Me.Mnetprice)
        Me.Panel2.Controls.Add(Me.Mprice)
        Me.Panel2.Controls.Add(Me.Mvendor)
        Me.Panel2.Controls.Add(Me.Mreason)
        Me.Panel2.Controls.Add(Me.Mpiority)
        Me.Panel2.Controls.Add(Me.MLocation)
        Me.Panel2.Controls.Add(Me.MBudget)
        Me.Panel2.Controls.Add(Me.Mquantity)
        Me.Panel2.Controls.Add(Me.tbxbudgetunit)
        Me.Panel2.Controls.Add(Me.tbxnetprice)
        Me.Panel2.Controls.Add(Me.tbxprice)
        Me.Panel2.Controls.Add(Me.tbxquantity)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 382)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(508, 236)
        Me.Panel2.TabIndex = 6
        '
        'cbbPrio
        '
        Me.cbbPrio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbPrio.FormattingEnabled = True
        Me.cbbPrio.Location = New System.Drawing.Point(83, 41)
        Me.cbbPrio.Name = "cbbPrio"
        Me.cbbPrio.Size = New System.Drawing.Size(179, 24)
        Me.cbbPrio.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 16)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Priority"
        '
        'tbxvendor
        '
        Me.tbxvendor.Location = New System.Drawing.Point(83, 120)
        Me.tbxvendor.Name = "tbxvendor"
        Me.tbxvendor.ReadOnly = True
        Me.tbxvendor.Size = New System.Drawing.Size(359, 23)
        Me.tbxvendor.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 123)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 16)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Vendor"
        '
        'lbTotal
        '
        Me.lbTotal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lbTotal.Location = New System.Drawing.Point(83, 178)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(397, 16)
        Me.lbTotal.TabIndex = 29
        Me.lbTotal.Text = "Total Price 0 ฿"
        Me.lbTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxreason
        '
        Me.tbxreason.Location = New System.Drawing.Point(83, 71)
        Me.tbxreason.Multiline = True
        Me.tbxreason.Name = "tbxreason"
        Me.tbxreason.Size = New System.Drawing.Size(397, 43)
        Me.tbxreason.TabIndex = 2
        Me.tbxreason.Text = "ใช้เพื่อค้นคว้าเพิ่มเติม"
        '
        'btVendor
        '
        Me.btVendor.Image = CType(resources.GetObject("btVendor.Image"), System.Drawing.Image)
        Me.btVendor.Location = New System.Drawing.Point(448, 117)
        Me.btVendor.Name = "btVendor"
        Me.btVendor.Size = New System.Drawing.Size(30, 28)
        Me.btVendor.TabIndex = 4
        Me.btVendor.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(27, 71)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 16)
        Me.Label29.TabIndex = 27
        Me.Label29.Text = "Reason"
        '
        'cbbLocation
        '
        Me.cbbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLocation.FormattingEnabled = True
        Me.cbbLocation.Location = New System.Drawing.Point(83, 11)
        Me.cbbLocation.Name = "cbbLocation"
        Me.cbbLocation.Size = New System.Drawing.Size(397, 24)
        Me.cbbLocation.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(22, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 16)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "Location"
        '
        'btBudgetunit
        '
        Me.btBudgetunit.Image = CType(resources.GetObject("btBudgetunit.Image"), System.Drawing.Image)
        Me.btBudgetunit.Location = New System.Drawing.Point(448, 207)
        Me.btBudgetunit.Name = "btBudgetunit"
        Me.btBudgetunit.Size = New System.Drawing.Size(30, 28)
        Me.btBudgetunit.TabIndex = 9
        Me.btBudgetunit.UseVisualStyleBackColor = True
        '
        'Mnetprice
        '
        Me.Mnetprice.AutoSize = True
        Me.Mnetprice.ForeColor = System.Drawing.Color.Red
        Me.Mnetprice.Location = New System.Drawing.Point(333, 152)
        Me.Mnetprice.Name = "Mnetprice"
        Me.Mnetprice.Size = New System.Drawing.Size(16, 16)
        Me.Mnetprice.TabIndex = 24
        Me.Mnetprice.Text = "*"
        Me.Mnetprice.Visible = False
        '
        'Mprice
        '
        Me.Mprice.AutoSize = True
        Me.Mprice.ForeColor = System.Drawing.Color.Red
        Me.Mprice.Location = New System.Drawing.Point(169, 152)
        Me.Mprice.Name = "Mprice"
        Me.Mprice.Size = New System.Drawing.Size(16, 16)
        Me.Mprice.TabIndex = 23
        Me.Mprice.Text = "*"
        Me.Mprice.Visible = False
        '
        'Mvendor
        '
        Me.Mvendor.AutoSize = True
        Me.Mvendor.ForeColor = System.Drawing.Color.Red
        Me.Mvendor.Location = New System.Drawing.Point(486, 123)
        Me.Mvendor.Name = "Mvendor"
        Me.Mvendor.Size = New System.Drawing.Size(16, 16)
        Me.Mvendor.TabIndex = 3
        Me.Mvendor.Text = "*"
        Me.Mvendor.Visible = False
        '
        'Mreason
        '
        Me.Mreason.AutoSize = True
        Me.Mreason.ForeColor = System.Drawing.Color.Red
        Me.Mreason.Location = New System.Drawing.Point(486, 74)
        Me.Mreason.Name = "Mreason"
        Me.Mreason.Size = New System.Drawing.Size(16, 16)
        Me.Mreason.TabIndex = 3
        Me.Mreason.Text = "*"
        Me.Mreason.Visible = False
        '
        'Mpiority
        '
        Me.Mpiority.AutoSize = True
        Me.Mpiority.ForeColor = System.Drawing.Color.Red
        Me.Mpiority.Location = New System.Drawing.Point(268, 44)
        Me.Mpiority.Name = "Mpiority"
        Me.Mpiority.Size = New System.Drawing.Size(16, 16)
        Me.Mpiority.TabIndex = 3
        Me.Mpiority.Text = "*"
        Me.Mpiority.Visible = False
        '
        'MLocation
        '
        Me.MLocation.AutoSize = True
        Me.MLocation.ForeColor = System.Drawing.Color.Red
        Me.MLocation.Location = New System.Drawing.Point(486, 14)
        Me.MLocation.Name = "MLocation"
        Me.MLocation.Size = New System.Drawing.Size(16, 16)
        Me.MLocation.TabIndex = 3
        Me.MLocation.Text = "*"
        Me.MLocation.Visible = False
        '
        'MBudget
        '
        Me.MBudget.AutoSize = True
        Me.MBudget.ForeColor = System.Drawing.Color.Red
        Me.MBudget.Location = New System.Drawing.Point(486, 213)
        Me.MBudget.Name = "MBudget"
        Me.MBudget.Size = New System.Drawing.Size(16, 16)
        Me.MBudget.TabIndex = 22
        Me.MBudget.Text = "*"
        Me.MBudget.Visible = False
        '
        'Mquantity
        '
        Me.Mquantity.AutoSize = True
        Me.Mquantity.ForeColor = System.Drawing.Color.Red
        Me.Mquantity.Location = New System.Drawing.Point(486, 152)
        Me.Mquantity.Name = "Mquantity"
        Me.Mquantity.Size = New System.Drawing.Size(16, 16)
        Me.Mquantity.TabIndex = 22
        Me.Mquantity.Text = "*"
        Me.Mquantity.Visible = False
        '
        'tbxbudgetunit
        '
        Me.tbxbudgetunit.Location = New System.Drawing.Point(83, 210)
        Me.tbxbudgetunit.Name = "tbxbudgetunit"
        Me.tbxbudgetunit.ReadOnly = True
        Me.tbxbudgetunit.Size = New System.Drawing.Size(359, 23)
        Me.tbxbudgetunit.TabIndex = 8
        '
        'tbxnetprice
        '
        Me.tbxnetprice.Location = New System.Drawing.Point(247, 149)
        Me.tbxnetprice.Name = "tbxnetprice"
        Me.tbxnetprice.Size = New System.Drawing.Size(85, 23)
        Me.tbxnetprice.TabIndex = 6
        '
        'tbxprice
        '
        Me.tbxprice.Location = New System.Drawing.Point(83, 149)
        Me.tbxprice.Name = "tbxprice"
        Me.tbxprice.Size = New System.Drawing.Size(85, 23)
        Me.tbxprice.TabIndex = 5
        '
        'tbxquantity
        '
        Me.tbxquantity.Location = New System.Drawing.Point(415, 149)
        Me.tbxquantity.Name = "tbxquantity"
        Me.tbxquantity.Size = New System.Drawing.Size(65, 23)
        Me.tbxquantity.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(-3, 213)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Budget Unit"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(189, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Net Price"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(37, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = " Price"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(354, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Quantity"
        '
        'gbxRecord
        '
        Me.gbxRecord.Controls.Add(Me.cbbExpire)
        Me.gbxRecord.Controls.Add(Me.tbxedition)
        Me.gbxRecord.Controls.Add(Me.tbxyear)
        Me.gbxRecord.Controls.Add(Me.Label27)
        Me.gbxRecord.Controls.Add(Me.tbxnote)
        Me.gbxRecord.Controls.Add(Me.Label12)
        Me.gbxRecord.Controls.Add(Me.Label26)
        Me.gbxRecord.Controls.Add(Me.Label11)
        Me.gbxRecord.Controls.Add(Me.btPublisher)
        Me.gbxRecord.Controls.Add(Me.tbxpublisher)
        Me.gbxRecord.Controls.Add(Me.Label25)
        Me.gbxRecord.Controls.Add(Me.cbbLanguage)
        Me.gbxRecord.Controls.Add(Me.Misn)
        Me.gbxRecord.Controls.Add(Me.Myear)
        Me.gbxRecord.Controls.Add(Me.Medition)
        Me.gbxRecord.Controls.Add(Me.MNote)
        Me.gbxRecord.Controls.Add(Me.Mexpire)
        Me.gbxRecord.Controls.Add(Me.Munit)
        Me.gbxRecord.Controls.Add(Me.Mpublisher)
        Me.gbxRecord.Controls.Add(Me.MLanguage)
        Me.gbxRecord.Controls.Add(Me.Mauthor)
        Me.gbxRecord.Controls.Add(Me.tbxunit)
        Me.gbxRecord.Controls.Add(Me.tbxisn)
        Me.gbxRecord.Controls.Add(Me.tbxauthor)
        Me.gbxRecord.Controls.Add(Me.Label13)
        Me.gbxRecord.Controls.Add(Me.Label9)
        Me.gbxRecord.Controls.Add(Me.Label4)
        Me.gbxRecord.Controls.Add(Me.Label3)
        Me.gbxRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxRecord.Location = New System.Drawing.Point(3, 158)
        Me.gbxRecord.Name = "gbxRecord"
        Me.gbxRecord.Size = New System.Drawing.Size(508, 218)
        Me.gbxRecord.TabIndex = 4
        Me.gbxRecord.TabStop = False
        '
        'cbbExpire
        '
        Me.cbbExpire.CustomFormat = "dd MMMyyyy"
        Me.cbbExpire.Enabled = False
        Me.cbbExpire.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cbbExpire.Location = New System.Drawing.Point(83, 135)
        Me.cbbExpire.Name = "cbbExpire"
        Me.cbbExpire.Size = New System.Drawing.Size(124, 23)
        Me.cbbExpire.TabIndex = 8
        Me.cbbExpire.Value = New Date(2020, 8, 7, 0, 0, 0, 0)
        '
        'tbxedition
        '
        Me.tbxedition.Location = New System.Drawing.Point(216, 106)
        Me.tbxedition.Name = "tbxedition"
        Me.tbxedition.Size = New System.Drawing.Size(95, 23)
        Me.tbxedition.TabIndex = 6
        '
        'tbxyear
        '
        Me.tbxyear.Location = New System.Drawing.Point(83, 106)
        Me.tbxyear.MaxLength = 4
        Me.tbxyear.Name = "tbxyear"
        Me.tbxyear.Size = New System.Drawing.Size(55, 23)
        Me.tbxyear.TabIndex = 5
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(164, 109)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 16)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Edition"
        '
        'tbxnote
        '
        Me.tbxnote.Location = New System.Drawing.Point(83, 164)
        Me.tbxnote.Multiline = True
        Me.tbxnote.Name = "tbxnote"
        Me.tbxnote.Size = New System.Drawing.Size(397, 43)
        Me.tbxnote.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(34, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Expire"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(43, 109)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 16)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "Year"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(43, 164)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 16)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Note"
        '
        'btPublisher
        '
        Me.btPublisher.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btPublisher.Image = My.Resources.Resources.FormSearch24
        Me.btPublisher.Location = New System.Drawing.Point(448, 74)
        Me.btPublisher.Name = "btPublisher"
        Me.btPublisher.Size = New System.Drawing.Size(30, 28)
        Me.btPublisher.TabIndex = 4
        Me.btPublisher.UseVisualStyleBackColor = True
        '
        'tbxpublisher
        '
        Me.tbxpublisher.Location = New System.Drawing.Point(83, 77)
        Me.tbxpublisher.Name = "tbxpublisher"
        Me.tbxpublisher.ReadOnly = True
        Me.tbxpublisher.Size = New System.Drawing.Size(359, 23)
        Me.tbxpublisher.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(17, 77)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 16)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Publisher"
        '
        'cbbLanguage
        '
        Me.cbbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLanguage.FormattingEnabled = True
        Me.cbbLanguage.Location = New System.Drawing.Point(282, 47)
        Me.cbbLanguage.Name = "cbbLanguage"
        Me.cbbLanguage.Size = New System.Drawing.Size(198, 24)
        Me.cbbLanguage.TabIndex = 2
        '
        'Misn
        '
        Me.Misn.AutoSize = True
        Me.Misn.ForeColor = System.Drawing.Color.Red
        Me.Misn.Location = New System.Drawing.Point(193, 51)
        Me.Misn.Name = "Misn"
        Me.Misn.Size = New System.Drawing.Size(16, 16)
        Me.Misn.TabIndex = 3
        Me.Misn.Text = "*"
        Me.Misn.Visible = False
        '
        'Myear
        '
        Me.Myear.AutoSize = True
        Me.Myear.ForeColor = System.Drawing.Color.Red
        Me.Myear.Location = New System.Drawing.Point(144, 109)
        Me.Myear.Name = "Myear"
        Me.Myear.Size = New System.Drawing.Size(16, 16)
        Me.Myear.TabIndex = 3
        Me.Myear.Text = "*"
        Me.Myear.Visible = False
        '
        'Medition
        '
        Me.Medition.AutoSize = True
        Me.Medition.ForeColor = System.Drawing.Color.Red
        Me.Medition.Location = New System.Drawing.Point(316, 109)
        Me.Medition.Name = "Medition"
        Me.Medition.Size = New System.Drawing.Size(16, 16)
        Me.Medition.TabIndex = 3
        Me.Medition.Text = "*"
        Me.Medition.Visible = False
        '
        'MNote
        '
        Me.MNote.AutoSize = True
        Me.MNote.ForeColor = System.Drawing.Color.Red
        Me.MNote.Location = New System.Drawing.Point(486, 167)
        Me.MNote.Name = "MNote"
        Me.MNote.Size = New System.Drawing.Size(16, 16)
        Me.MNote.TabIndex = 3
        Me.MNote.Text = "*"
        Me.MNote.Visible = False
        '
        'Mexpire
        '
        Me.Mexpire.AutoSize = True
        Me.Mexpire.ForeColor = System.Drawing.Color.Red
        Me.Mexpire.Location = New System.Drawing.Point(213, 138)
        Me.Mexpire.Name = "Mexpire"
        Me.Mexpire.Size = New System.Drawing.Size(16, 16)
        Me.Mexpire.TabIndex = 3
        Me.Mexpire.Text = "*"
        Me.Mexpire.Visible = False
        '
        'Munit
        '
        Me.Munit.AutoSize = True
        Me.Munit.ForeColor = System.Drawing.Color.Red
        Me.Munit.Location = New System.Drawing.Point(436, 109)
        Me.Munit.Name = "Munit"
        Me.Munit.Size = New System.Drawing.Size(16, 16)
        Me.Munit.TabIndex = 3
        Me.Munit.Text = "*"
        Me.Munit.Visible = False
        '
        'Mpublisher
        '
        Me.Mpublisher.AutoSize = True
        Me.Mpublisher.ForeColor = System.Drawing.Color.Red
        Me.Mpublisher.Location = New System.Drawing.Point(486, 77)
        Me.Mpublisher.Name = "Mpublisher"
        Me.Mpublisher.Size = New System.Drawing.Size(16, 16)
        Me.Mpublisher.TabIndex = 3
        Me.Mpublisher.Text = "*"
        Me.Mpublisher.Visible = False
        '
        'MLanguage
        '
        Me.MLanguage.AutoSize = True
        Me.MLanguage.ForeColor = System.Drawing.Color.Red
        Me.MLanguage.Location = New System.Drawing.Point(486, 50)
        Me.MLanguage.Name = "MLanguage"
        Me.MLanguage.Size = New System.Drawing.Size(16, 16)
        Me.MLanguage.TabIndex = 3
        Me.MLanguage.Text = "*"
        Me.MLanguage.Visible = False
        '
        'Mauthor
        '
        Me.Mauthor.AutoSize = True
        Me.Mauthor.ForeColor = System.Drawing.Color.Red
        Me.Mauthor.Location = New System.Drawing.Point(486, 22)
        Me.Mauthor.Name = "Mauthor"
        Me.Mauthor.Size = New System.Drawing.Size(16, 16)
        Me.Mauthor.TabIndex = 3
        Me.Mauthor.Text = "*"
        Me.Mauthor.Visible = False
        '
        'tbxunit
        '
        Me.tbxunit.Location = New System.Drawing.Point(379, 106)
        Me.tbxunit.Name = "tbxunit"
        Me.tbxunit.Size = New System.Drawing.Size(54, 23)
        Me.tbxunit.TabIndex = 7
        '
        'tbxisn
        '
        Me.tbxisn.Location = New System.Drawing.Point(83, 48)
        Me.tbxisn.MaxLength = 13
        Me.tbxisn.Name = "tbxisn"
        Me.tbxisn.Size = New System.Drawing.Size(109, 23)
        Me.tbxisn.TabIndex = 1
        '
        'tbxauthor
        '
        Me.tbxauthor.Location = New System.Drawing.Point(83, 19)
        Me.tbxauthor.Name = "tbxauthor"
        Me.tbxauthor.Size = New System.Drawing.Size(397, 23)
        Me.tbxauthor.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(213, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Language"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(341, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Unit"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "ISN"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Author"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Mname)
        Me.Panel1.Controls.Add(Me.cbbType)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.tbxname)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(508, 61)
        Me.Panel1.TabIndex = 3
        '
        'Mname
        '
        Me.Mname.AutoSize = True
        Me.Mname.ForeColor = System.Drawing.Color.Red
        Me.Mname.Location = New System.Drawing.Point(484, 37)
        Me.Mname.Name = "Mname"
        Me.Mname.Size = New System.Drawing.Size(16, 16)
        Me.Mname.TabIndex = 3
        Me.Mname.Text = "*"
        Me.Mname.Visible = False
        '
        'cbbType
        '
        Me.cbbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbType.FormattingEnabled = True
        Me.cbbType.Location = New System.Drawing.Point(83, 3)
        Me.cbbType.Name = "cbbType"
        Me.cbbType.Size = New System.Drawing.Size(228, 24)
        Me.cbbType.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(41, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Type"
        '
        'tbxname
        '
        Me.tbxname.Location = New System.Drawing.Point(83, 33)
        Me.tbxname.Multiline = True
        Me.tbxname.Name = "tbxname"
        Me.tbxname.Size = New System.Drawing.Size(397, 24)
        Me.tbxname.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(36, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Name"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(520, 627)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Page2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 181.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(514, 621)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.btnIEvi)
        Me.GroupBox1.Controls.Add(Me.cbbProcess)
        Me.GroupBox1.Controls.Add(Me.btnOEvi)
        Me.GroupBox1.Controls.Add(Me.Mievi)
        Me.GroupBox1.Controls.Add(Me.Minum)
        Me.GroupBox1.Controls.Add(Me.Moevi)
        Me.GroupBox1.Controls.Add(Me.Monum)
        Me.GroupBox1.Controls.Add(Me.tbxInum)
        Me.GroupBox1.Controls.Add(Me.tbxIEvi)
        Me.GroupBox1.Controls.Add(Me.tbxOEvi)
        Me.GroupBox1.Controls.Add(Me.tbxOnum)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(508, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(53, 148)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 16)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "Process"
        '
        'btnIEvi
        '
        Me.btnIEvi.Image = CType(resources.GetObject("btnIEvi.Image"), System.Drawing.Image)
        Me.btnIEvi.Location = New System.Drawing.Point(448, 107)
        Me.btnIEvi.Name = "btnIEvi"
        Me.btnIEvi.Size = New System.Drawing.Size(30, 28)
        Me.btnIEvi.TabIndex = 16
        Me.btnIEvi.UseVisualStyleBackColor = True
        '
        'cbbProcess
        '
        Me.cbbProcess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbProcess.FormattingEnabled = True
        Me.cbbProcess.Location = New System.Drawing.Point(111, 145)
        Me.cbbProcess.Name = "cbbProcess"
        Me.cbbProcess.Size = New System.Drawing.Size(179, 24)
        Me.cbbProcess.TabIndex = 33
        '
        'btnOEvi
        '
        Me.btnOEvi.Image = CType(resources.GetObject("btnOEvi.Image"), System.Drawing.Image)
        Me.btnOEvi.Location = New System.Drawing.Point(448, 46)
        Me.btnOEvi.Name = "btnOEvi"
        Me.btnOEvi.Size = New System.Drawing.Size(30, 28)
        Me.btnOEvi.TabIndex = 16
        Me.btnOEvi.UseVisualStyleBackColor = True
        '
        'Mievi
        '
        Me.Mievi.AutoSize = True
        Me.Mievi.ForeColor = System.Drawing.Color.Red
        Me.Mievi.Location = New System.Drawing.Point(480, 113)
        Me.Mievi.Name = "Mievi"
        Me.Mievi.Size = New System.Drawing.Size(16, 16)
        Me.Mievi.TabIndex = 4
        Me.Mievi.Text = "*"
        Me.Mievi.Visible = False
        '
        'Minum
        '
        Me.Minum.AutoSize = True
        Me.Minum.ForeColor = System.Drawing.Color.Red
        Me.Minum.Location = New System.Drawing.Point(280, 84)
        Me.Minum.Name = "Minum"
        Me.Minum.Size = New System.Drawing.Size(16, 16)
        Me.Minum.TabIndex = 4
        Me.Minum.Text = "*"
        Me.Minum.Visible = False
        '
        'Moevi
        '
        Me.Moevi.AutoSize = True
        Me.Moevi.ForeColor = System.Drawing.Color.Red
        Me.Moevi.Location = New System.Drawing.Point(484, 54)
        Me.Moevi.Name = "Moevi"
        Me.Moevi.Size = New System.Drawing.Size(16, 16)
        Me.Moevi.TabIndex = 4
        Me.Moevi.Text = "*"
        Me.Moevi.Visible = False
        '
        'Monum
        '
        Me.Monum.AutoSize = True
        Me.Monum.ForeColor = System.Drawing.Color.Red
        Me.Monum.Location = New System.Drawing.Point(280, 25)
        Me.Monum.Name = "Monum"
        Me.Monum.Size = New System.Drawing.Size(16, 16)
        Me.Monum.TabIndex = 4
        Me.Monum.Text = "*"
        Me.Monum.Visible = False
        '
        'tbxInum
        '
        Me.tbxInum.Location = New System.Drawing.Point(111, 81)
        Me.tbxInum.Name = "tbxInum"
        Me.tbxInum.Size = New System.Drawing.Size(163, 23)
        Me.tbxInum.TabIndex = 15
        '
        'tbxIEvi
        '
        Me.tbxIEvi.Location = New System.Drawing.Point(111, 110)
        Me.tbxIEvi.Name = "tbxIEvi"
        Me.tbxIEvi.ReadOnly = True
        Me.tbxIEvi.Size = New System.Drawing.Size(331, 23)
        Me.tbxIEvi.TabIndex = 15
        '
        'tbxOEvi
        '
        Me.tbxOEvi.Location = New System.Drawing.Point(111, 51)
        Me.tbxOEvi.Name = "tbxOEvi"
        Me.tbxOEvi.ReadOnly = True
        Me.tbxOEvi.Size = New System.Drawing.Size(331, 23)
        Me.tbxOEvi.TabIndex = 15
        '
        'tbxOnum
        '
        Me.tbxOnum.Location = New System.Drawing.Point(111, 22)
        Me.tbxOnum.Name = "tbxOnum"
        Me.tbxOnum.Size = New System.Drawing.Size(163, 23)
        Me.tbxOnum.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(31, 113)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 16)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "InVoice File"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 16)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "InVoice Number"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(33, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 16)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "ORDER File"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 16)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "ORDER Number"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 606)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(508, 1)
        Me.Panel3.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(53, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 16)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "Process"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 184)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(508, 1)
        Me.Panel4.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(53, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 16)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "Process"
        '
        'plbt
        '
        Me.plbt.Controls.Add(Me.btnCancel)
        Me.plbt.Controls.Add(Me.btnSave)
        Me.plbt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.plbt.Location = New System.Drawing.Point(0, 656)
        Me.plbt.Name = "plbt"
        Me.plbt.Size = New System.Drawing.Size(528, 43)
        Me.plbt.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(415, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(334, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'dlgOpen
        '
        Me.dlgOpen.RestoreDirectory = True
        '
        'DlgCreateRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' Mono measures the default font smaller than the designer's 7x16 and shrank the form, but
        ' not its table's fixed rows: quantity, prices and budget fell below the window.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(536, 727)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgCreateRecord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.pnlBackground.ResumeLayout(False)
        Me.plbgCreateRecord.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbxSuggetPerson.ResumeLayout(False)
        Me.gbxSuggetPerson.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.gbxRecord.ResumeLayout(False)
        Me.gbxRecord.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.plbt.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
