<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgWebSuggestionManage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgWebSuggestionManage))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.plbt = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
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
        Me.tbxnetprice = New System.Windows.Forms.TextBox()
        Me.tbxprice = New System.Windows.Forms.TextBox()
        Me.tbxquantity = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbxRecord = New System.Windows.Forms.GroupBox()
        Me.tbxedition = New System.Windows.Forms.TextBox()
        Me.tbxyear = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tbxnote = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btPublisher = New System.Windows.Forms.Button()
        Me.tbxpublisher = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbbLanguage = New System.Windows.Forms.ComboBox()
        Me.tbxunit = New System.Windows.Forms.TextBox()
        Me.tbxisn = New System.Windows.Forms.TextBox()
        Me.tbxauthor = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Mname = New System.Windows.Forms.Label()
        Me.tbxname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.plbt.SuspendLayout()
        Me.gbxSuggetPerson.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbxRecord.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(518, 620)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(254, 20)
        Me.lblTitle.Text = "แสดงรายการทรัพยากรผ่านเว็บไซต์"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.plbt, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxSuggetPerson, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxRecord, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 243.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 205.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(514, 616)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'plbt
        '
        Me.plbt.Controls.Add(Me.btnCancel)
        Me.plbt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plbt.Location = New System.Drawing.Point(3, 574)
        Me.plbt.Name = "plbt"
        Me.plbt.Size = New System.Drawing.Size(508, 100)
        Me.plbt.TabIndex = 8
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
        Me.btSuggest.Image = Global.Acquisition.My.Resources.Resources.FormSearch24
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
        Me.Panel2.Controls.Add(Me.tbxnetprice)
        Me.Panel2.Controls.Add(Me.tbxprice)
        Me.Panel2.Controls.Add(Me.tbxquantity)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 369)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(508, 199)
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
        Me.tbxreason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxreason.Size = New System.Drawing.Size(397, 43)
        Me.tbxreason.TabIndex = 2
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
        Me.gbxRecord.Controls.Add(Me.tbxedition)
        Me.gbxRecord.Controls.Add(Me.tbxyear)
        Me.gbxRecord.Controls.Add(Me.Label27)
        Me.gbxRecord.Controls.Add(Me.tbxnote)
        Me.gbxRecord.Controls.Add(Me.Label26)
        Me.gbxRecord.Controls.Add(Me.Label11)
        Me.gbxRecord.Controls.Add(Me.btPublisher)
        Me.gbxRecord.Controls.Add(Me.tbxpublisher)
        Me.gbxRecord.Controls.Add(Me.Label25)
        Me.gbxRecord.Controls.Add(Me.cbbLanguage)
        Me.gbxRecord.Controls.Add(Me.tbxunit)
        Me.gbxRecord.Controls.Add(Me.tbxisn)
        Me.gbxRecord.Controls.Add(Me.tbxauthor)
        Me.gbxRecord.Controls.Add(Me.Label13)
        Me.gbxRecord.Controls.Add(Me.Label9)
        Me.gbxRecord.Controls.Add(Me.Label4)
        Me.gbxRecord.Controls.Add(Me.Label3)
        Me.gbxRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxRecord.Location = New System.Drawing.Point(3, 126)
        Me.gbxRecord.Name = "gbxRecord"
        Me.gbxRecord.Size = New System.Drawing.Size(508, 237)
        Me.gbxRecord.TabIndex = 4
        Me.gbxRecord.TabStop = False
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
        Me.tbxnote.Location = New System.Drawing.Point(81, 135)
        Me.tbxnote.Multiline = True
        Me.tbxnote.Name = "tbxnote"
        Me.tbxnote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxnote.Size = New System.Drawing.Size(397, 96)
        Me.tbxnote.TabIndex = 9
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
        Me.Label11.Location = New System.Drawing.Point(41, 135)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 16)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Note"
        '
        'btPublisher
        '
        Me.btPublisher.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btPublisher.Image = Global.Acquisition.My.Resources.Resources.FormSearch24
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
        Me.Panel1.Controls.Add(Me.tbxname)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(508, 29)
        Me.Panel1.TabIndex = 3
        '
        'Mname
        '
        Me.Mname.AutoSize = True
        Me.Mname.ForeColor = System.Drawing.Color.Red
        Me.Mname.Location = New System.Drawing.Point(484, 7)
        Me.Mname.Name = "Mname"
        Me.Mname.Size = New System.Drawing.Size(0, 16)
        Me.Mname.TabIndex = 3
        Me.Mname.Visible = False
        '
        'tbxname
        '
        Me.tbxname.Location = New System.Drawing.Point(83, 3)
        Me.tbxname.Multiline = True
        Me.tbxname.Name = "tbxname"
        Me.tbxname.Size = New System.Drawing.Size(397, 24)
        Me.tbxname.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(36, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Name"
        '
        'DlgWebSuggestionManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 644)
        Me.Name = "DlgWebSuggestionManage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "แสดงรายการทรัพยากรผ่านเว็บไซต์"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.plbt.ResumeLayout(False)
        Me.gbxSuggetPerson.ResumeLayout(False)
        Me.gbxSuggetPerson.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.gbxRecord.ResumeLayout(False)
        Me.gbxRecord.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gbxSuggetPerson As System.Windows.Forms.GroupBox
    Friend WithEvents btSuggest As System.Windows.Forms.Button
    Friend WithEvents tbxSugPer As System.Windows.Forms.TextBox
    Friend WithEvents tbxtel As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbxemail As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cbbPrio As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tbxvendor As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbTotal As System.Windows.Forms.Label
    Friend WithEvents tbxreason As System.Windows.Forms.TextBox
    Friend WithEvents btVendor As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cbbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents tbxnetprice As System.Windows.Forms.TextBox
    Friend WithEvents tbxprice As System.Windows.Forms.TextBox
    Friend WithEvents tbxquantity As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbxRecord As System.Windows.Forms.GroupBox
    Friend WithEvents tbxedition As System.Windows.Forms.TextBox
    Friend WithEvents tbxyear As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents tbxnote As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btPublisher As System.Windows.Forms.Button
    Friend WithEvents tbxpublisher As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cbbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents tbxunit As System.Windows.Forms.TextBox
    Friend WithEvents tbxisn As System.Windows.Forms.TextBox
    Friend WithEvents tbxauthor As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Mname As System.Windows.Forms.Label
    Friend WithEvents tbxname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents plbt As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
