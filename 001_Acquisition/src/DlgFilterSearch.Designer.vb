<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgFilterSearch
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
        Me.BoxFilSearch = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbTitle = New System.Windows.Forms.TextBox()
        Me.cbbComplete = New System.Windows.Forms.ComboBox()
        Me.tbAuthor = New System.Windows.Forms.TextBox()
        Me.cbbSetType = New System.Windows.Forms.ComboBox()
        Me.cbbLangcode = New System.Windows.Forms.ComboBox()
        Me.cbbLocation = New System.Windows.Forms.ComboBox()
        Me.tbISN = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btClear = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btFilterSearch = New System.Windows.Forms.Button()
        Me.cbbProcess = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbbCreateDate = New System.Windows.Forms.DateTimePicker()
        Me.cbbToCreateDate = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbCreateDate = New System.Windows.Forms.CheckBox()
        Me.cbbCreateOfficer = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btsearchbudgetunit = New System.Windows.Forms.Button()
        Me.tbxBudgetUnit = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btVendor = New System.Windows.Forms.Button()
        Me.tbxvendor = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btPublisher = New System.Windows.Forms.Button()
        Me.tbxpublisher = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btSuggestionPerson = New System.Windows.Forms.Button()
        Me.tbxSuggestionPerson = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.tbINUM = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ckAuto = New System.Windows.Forms.CheckBox()
        Me.tbONUM = New System.Windows.Forms.TextBox()
        Me.pnlBackground.SuspendLayout()
        Me.BoxFilSearch.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.BoxFilSearch)
        Me.pnlBackground.Size = New System.Drawing.Size(475, 602)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(367, 20)
        Me.lblTitle.Text = "สืบค้นรายการทรัพยากร"
        '
        'BoxFilSearch
        '
        Me.BoxFilSearch.Controls.Add(Me.TableLayoutPanel1)
        Me.BoxFilSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxFilSearch.Location = New System.Drawing.Point(2, 2)
        Me.BoxFilSearch.Name = "BoxFilSearch"
        Me.BoxFilSearch.Size = New System.Drawing.Size(471, 598)
        Me.BoxFilSearch.TabIndex = 1
        Me.BoxFilSearch.TabStop = False
        Me.BoxFilSearch.Text = "Filter and Search"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.tbTitle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbComplete, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAuthor, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbSetType, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbLangcode, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbLocation, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.tbISN, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 18)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbProcess, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbCreateOfficer, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 0, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 1, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 1, 15)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.TableLayoutPanel1.RowCount = 20
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(465, 576)
        Me.TableLayoutPanel1.TabIndex = 47
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 30)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Title"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 30)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Author"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 30)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "ISN"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(3, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 30)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = " Type"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 30)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Status"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(3, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 30)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Language"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(3, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 30)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Location"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 220)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 35)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Budget Unit"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbTitle
        '
        Me.tbTitle.Location = New System.Drawing.Point(130, 13)
        Me.tbTitle.Name = "tbTitle"
        Me.tbTitle.Size = New System.Drawing.Size(322, 23)
        Me.tbTitle.TabIndex = 0
        '
        'cbbComplete
        '
        Me.cbbComplete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbbComplete.BackColor = System.Drawing.SystemColors.Window
        Me.cbbComplete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbComplete.FormattingEnabled = True
        Me.cbbComplete.Items.AddRange(New Object() {"InComplete", "Complete"})
        Me.cbbComplete.Location = New System.Drawing.Point(130, 133)
        Me.cbbComplete.Name = "cbbComplete"
        Me.cbbComplete.Size = New System.Drawing.Size(322, 24)
        Me.cbbComplete.TabIndex = 4
        '
        'tbAuthor
        '
        Me.tbAuthor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAuthor.Location = New System.Drawing.Point(130, 43)
        Me.tbAuthor.Name = "tbAuthor"
        Me.tbAuthor.Size = New System.Drawing.Size(322, 23)
        Me.tbAuthor.TabIndex = 1
        '
        'cbbSetType
        '
        Me.cbbSetType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbbSetType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbSetType.FormattingEnabled = True
        Me.cbbSetType.Location = New System.Drawing.Point(130, 103)
        Me.cbbSetType.Name = "cbbSetType"
        Me.cbbSetType.Size = New System.Drawing.Size(322, 24)
        Me.cbbSetType.TabIndex = 3
        '
        'cbbLangcode
        '
        Me.cbbLangcode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbbLangcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLangcode.FormattingEnabled = True
        Me.cbbLangcode.Location = New System.Drawing.Point(130, 163)
        Me.cbbLangcode.Name = "cbbLangcode"
        Me.cbbLangcode.Size = New System.Drawing.Size(322, 24)
        Me.cbbLangcode.TabIndex = 5
        '
        'cbbLocation
        '
        Me.cbbLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLocation.FormattingEnabled = True
        Me.cbbLocation.Location = New System.Drawing.Point(130, 193)
        Me.cbbLocation.Name = "cbbLocation"
        Me.cbbLocation.Size = New System.Drawing.Size(322, 24)
        Me.cbbLocation.TabIndex = 6
        '
        'tbISN
        '
        Me.tbISN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbISN.Location = New System.Drawing.Point(130, 73)
        Me.tbISN.Name = "tbISN"
        Me.tbISN.Size = New System.Drawing.Size(322, 23)
        Me.tbISN.TabIndex = 2
        '
        'Panel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.btClear)
        Me.Panel2.Controls.Add(Me.btCancel)
        Me.Panel2.Controls.Add(Me.btFilterSearch)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 538)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(449, 29)
        Me.Panel2.TabIndex = 40
        '
        'btClear
        '
        Me.btClear.Location = New System.Drawing.Point(14, 3)
        Me.btClear.Name = "btClear"
        Me.btClear.Size = New System.Drawing.Size(75, 23)
        Me.btClear.TabIndex = 15
        Me.btClear.Text = "Clear"
        Me.btClear.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(280, 3)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 14
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btFilterSearch
        '
        Me.btFilterSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btFilterSearch.Location = New System.Drawing.Point(371, 3)
        Me.btFilterSearch.Name = "btFilterSearch"
        Me.btFilterSearch.Size = New System.Drawing.Size(75, 23)
        Me.btFilterSearch.TabIndex = 13
        Me.btFilterSearch.Text = "Filter"
        Me.btFilterSearch.UseVisualStyleBackColor = True
        '
        'cbbProcess
        '
        Me.cbbProcess.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbbProcess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbProcess.FormattingEnabled = True
        Me.cbbProcess.Location = New System.Drawing.Point(130, 428)
        Me.cbbProcess.Name = "cbbProcess"
        Me.cbbProcess.Size = New System.Drawing.Size(322, 24)
        Me.cbbProcess.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(3, 425)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(121, 30)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Process"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 390)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 35)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Create Date"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(3, 360)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 30)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Create Officer"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbbCreateDate)
        Me.Panel1.Controls.Add(Me.cbbToCreateDate)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.cbCreateDate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(130, 393)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(322, 29)
        Me.Panel1.TabIndex = 39
        '
        'cbbCreateDate
        '
        Me.cbbCreateDate.CustomFormat = "dd MMMyyyy"
        Me.cbbCreateDate.Enabled = False
        Me.cbbCreateDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cbbCreateDate.Location = New System.Drawing.Point(29, 3)
        Me.cbbCreateDate.Name = "cbbCreateDate"
        Me.cbbCreateDate.Size = New System.Drawing.Size(124, 23)
        Me.cbbCreateDate.TabIndex = 10
        Me.cbbCreateDate.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        '
        'cbbToCreateDate
        '
        Me.cbbToCreateDate.CustomFormat = "dd MMMyyyy"
        Me.cbbToCreateDate.Enabled = False
        Me.cbbToCreateDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cbbToCreateDate.Location = New System.Drawing.Point(179, 3)
        Me.cbbToCreateDate.Name = "cbbToCreateDate"
        Me.cbbToCreateDate.Size = New System.Drawing.Size(124, 23)
        Me.cbbToCreateDate.TabIndex = 11
        Me.cbbToCreateDate.Value = New Date(2019, 12, 12, 0, 0, 0, 0)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(160, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 16)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "-"
        '
        'cbCreateDate
        '
        Me.cbCreateDate.AutoSize = True
        Me.cbCreateDate.Location = New System.Drawing.Point(8, 7)
        Me.cbCreateDate.Name = "cbCreateDate"
        Me.cbCreateDate.Size = New System.Drawing.Size(15, 14)
        Me.cbCreateDate.TabIndex = 9
        Me.cbCreateDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbCreateDate.UseVisualStyleBackColor = True
        '
        'cbbCreateOfficer
        '
        Me.cbbCreateOfficer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbbCreateOfficer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCreateOfficer.FormattingEnabled = True
        Me.cbbCreateOfficer.Location = New System.Drawing.Point(130, 363)
        Me.cbbCreateOfficer.Name = "cbbCreateOfficer"
        Me.cbbCreateOfficer.Size = New System.Drawing.Size(322, 24)
        Me.cbbCreateOfficer.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Location = New System.Drawing.Point(3, 255)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(121, 35)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Vendor"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(3, 290)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(121, 35)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Publisher"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(3, 325)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(121, 35)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Suggestion person"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btsearchbudgetunit)
        Me.Panel3.Controls.Add(Me.tbxBudgetUnit)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(130, 223)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(322, 29)
        Me.Panel3.TabIndex = 41
        '
        'btsearchbudgetunit
        '
        Me.btsearchbudgetunit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btsearchbudgetunit.FlatAppearance.BorderSize = 0
        Me.btsearchbudgetunit.Image = My.Resources.Resources.FormSearch24
        Me.btsearchbudgetunit.Location = New System.Drawing.Point(198, 0)
        Me.btsearchbudgetunit.Name = "btsearchbudgetunit"
        Me.btsearchbudgetunit.Size = New System.Drawing.Size(30, 28)
        Me.btsearchbudgetunit.TabIndex = 5
        Me.btsearchbudgetunit.UseVisualStyleBackColor = True
        '
        'tbxBudgetUnit
        '
        Me.tbxBudgetUnit.Enabled = False
        Me.tbxBudgetUnit.Location = New System.Drawing.Point(0, 3)
        Me.tbxBudgetUnit.Name = "tbxBudgetUnit"
        Me.tbxBudgetUnit.ReadOnly = True
        Me.tbxBudgetUnit.Size = New System.Drawing.Size(192, 23)
        Me.tbxBudgetUnit.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btVendor)
        Me.Panel4.Controls.Add(Me.tbxvendor)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(130, 258)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(322, 29)
        Me.Panel4.TabIndex = 42
        '
        'btVendor
        '
        Me.btVendor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btVendor.FlatAppearance.BorderSize = 0
        Me.btVendor.Image = My.Resources.Resources.FormSearch24
        Me.btVendor.Location = New System.Drawing.Point(198, -1)
        Me.btVendor.Name = "btVendor"
        Me.btVendor.Size = New System.Drawing.Size(30, 28)
        Me.btVendor.TabIndex = 8
        Me.btVendor.UseVisualStyleBackColor = True
        '
        'tbxvendor
        '
        Me.tbxvendor.Enabled = False
        Me.tbxvendor.Location = New System.Drawing.Point(3, 3)
        Me.tbxvendor.Name = "tbxvendor"
        Me.tbxvendor.ReadOnly = True
        Me.tbxvendor.Size = New System.Drawing.Size(189, 23)
        Me.tbxvendor.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btPublisher)
        Me.Panel5.Controls.Add(Me.tbxpublisher)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(130, 293)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(322, 29)
        Me.Panel5.TabIndex = 43
        '
        'btPublisher
        '
        Me.btPublisher.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btPublisher.FlatAppearance.BorderSize = 0
        Me.btPublisher.Image = My.Resources.Resources.FormSearch24
        Me.btPublisher.Location = New System.Drawing.Point(198, 1)
        Me.btPublisher.Name = "btPublisher"
        Me.btPublisher.Size = New System.Drawing.Size(30, 28)
        Me.btPublisher.TabIndex = 8
        Me.btPublisher.UseVisualStyleBackColor = True
        '
        'tbxpublisher
        '
        Me.tbxpublisher.Enabled = False
        Me.tbxpublisher.Location = New System.Drawing.Point(3, 3)
        Me.tbxpublisher.Name = "tbxpublisher"
        Me.tbxpublisher.ReadOnly = True
        Me.tbxpublisher.Size = New System.Drawing.Size(189, 23)
        Me.tbxpublisher.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.btSuggestionPerson)
        Me.Panel6.Controls.Add(Me.tbxSuggestionPerson)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(130, 328)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(322, 29)
        Me.Panel6.TabIndex = 44
        '
        'btSuggestionPerson
        '
        Me.btSuggestionPerson.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btSuggestionPerson.FlatAppearance.BorderSize = 0
        Me.btSuggestionPerson.Image = My.Resources.Resources.FormSearch24
        Me.btSuggestionPerson.Location = New System.Drawing.Point(198, 0)
        Me.btSuggestionPerson.Name = "btSuggestionPerson"
        Me.btSuggestionPerson.Size = New System.Drawing.Size(30, 28)
        Me.btSuggestionPerson.TabIndex = 8
        Me.btSuggestionPerson.UseVisualStyleBackColor = True
        '
        'tbxSuggestionPerson
        '
        Me.tbxSuggestionPerson.Enabled = False
        Me.tbxSuggestionPerson.Location = New System.Drawing.Point(3, 3)
        Me.tbxSuggestionPerson.Name = "tbxSuggestionPerson"
        Me.tbxSuggestionPerson.ReadOnly = True
        Me.tbxSuggestionPerson.Size = New System.Drawing.Size(189, 23)
        Me.tbxSuggestionPerson.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(3, 455)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(121, 35)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Order Number"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Location = New System.Drawing.Point(3, 490)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(121, 35)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Invoice Number"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.CheckBox1)
        Me.Panel7.Controls.Add(Me.tbINUM)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(130, 493)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(322, 29)
        Me.Panel7.TabIndex = 45
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(201, 5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(111, 20)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Auto Complete"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'tbINUM
        '
        Me.tbINUM.Location = New System.Drawing.Point(3, 3)
        Me.tbINUM.Name = "tbINUM"
        Me.tbINUM.Size = New System.Drawing.Size(192, 23)
        Me.tbINUM.TabIndex = 2
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.ckAuto)
        Me.Panel8.Controls.Add(Me.tbONUM)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(130, 458)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(322, 29)
        Me.Panel8.TabIndex = 46
        '
        'ckAuto
        '
        Me.ckAuto.AutoSize = True
        Me.ckAuto.Location = New System.Drawing.Point(201, 5)
        Me.ckAuto.Name = "ckAuto"
        Me.ckAuto.Size = New System.Drawing.Size(111, 20)
        Me.ckAuto.TabIndex = 3
        Me.ckAuto.Text = "Auto Complete"
        Me.ckAuto.UseVisualStyleBackColor = True
        Me.ckAuto.Visible = False
        '
        'tbONUM
        '
        Me.tbONUM.Location = New System.Drawing.Point(3, 3)
        Me.tbONUM.Name = "tbONUM"
        Me.tbONUM.Size = New System.Drawing.Size(192, 23)
        Me.tbONUM.TabIndex = 2
        '
        'DlgFilterSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(479, 626)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgFilterSearch"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "สืบค้นรายการทรัพยากร"
        Me.pnlBackground.ResumeLayout(False)
        Me.BoxFilSearch.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BoxFilSearch As System.Windows.Forms.GroupBox
    Friend WithEvents btClear As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbbComplete As System.Windows.Forms.ComboBox
    Friend WithEvents tbAuthor As System.Windows.Forms.TextBox
    Friend WithEvents tbISN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbbSetType As System.Windows.Forms.ComboBox
    Friend WithEvents btFilterSearch As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbbCreateOfficer As System.Windows.Forms.ComboBox
    Friend WithEvents cbbLangcode As System.Windows.Forms.ComboBox
    Friend WithEvents cbbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbbCreateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbCreateDate As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbbToCreateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents cbbProcess As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents tbxBudgetUnit As System.Windows.Forms.TextBox
    Friend WithEvents btsearchbudgetunit As System.Windows.Forms.Button
    Friend WithEvents btVendor As System.Windows.Forms.Button
    Friend WithEvents btPublisher As System.Windows.Forms.Button
    Friend WithEvents btSuggestionPerson As System.Windows.Forms.Button
    Friend WithEvents tbxvendor As System.Windows.Forms.TextBox
    Friend WithEvents tbxpublisher As System.Windows.Forms.TextBox
    Friend WithEvents tbxSuggestionPerson As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tbONUM As System.Windows.Forms.TextBox
    Friend WithEvents tbINUM As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents ckAuto As System.Windows.Forms.CheckBox
End Class
