<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgAddAcqHistory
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPO = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtINVCode = New System.Windows.Forms.TextBox()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpINVDate = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnAddVendor = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvSuggestion = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQBIBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQITEMID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPic = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColRepeatNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColComplete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCompleteComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYEAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnetprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colusersuggest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colupid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tabAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbdel = New System.Windows.Forms.ToolStripButton()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox3)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(1006, 533)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(722, 20)
        Me.lblTitle.Text = "บันทึกประวัติการจัดซื้อ"
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1002, 187)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ระบุรายละเอียดการสั่งซื้อ"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPO, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbVendor, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTotal, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtINVCode, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPath, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpINVDate, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnBrowse, 6, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddVendor, 6, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 23)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(996, 161)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(3, 125)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(171, 36)
        Me.Label7.TabIndex = 287
        Me.Label7.Text = "ไฟล์ใบเสร็จ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "เลขที่ใบสั่งซื้อ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "จำนวนเงินรวม"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPO
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPO, 2)
        Me.txtPO.Location = New System.Drawing.Point(180, 3)
        Me.txtPO.Name = "txtPO"
        Me.txtPO.Size = New System.Drawing.Size(180, 27)
        Me.txtPO.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(171, 36)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "ตัวแทนจำหน่าย"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbVendor
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbVendor, 5)
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbVendor.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbVendor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbVendor.FormattingEnabled = True
        Me.cmbVendor.Location = New System.Drawing.Point(182, 58)
        Me.cmbVendor.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbVendor.Name = "cmbVendor"
        Me.cmbVendor.Size = New System.Drawing.Size(437, 27)
        Me.cmbVendor.TabIndex = 282
        '
        'Label4
        '
        Me.Label4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(186, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(174, 21)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "บาท"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(180, 33)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(1, 21)
        Me.lblTotal.TabIndex = 0
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(3, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(171, 35)
        Me.Label6.TabIndex = 283
        Me.Label6.Text = "เลขที่ใบเสร็จ/ใบส่งของ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtINVCode
        '
        Me.txtINVCode.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtINVCode, 2)
        Me.txtINVCode.Location = New System.Drawing.Point(180, 94)
        Me.txtINVCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtINVCode.Name = "txtINVCode"
        Me.txtINVCode.Size = New System.Drawing.Size(180, 27)
        Me.txtINVCode.TabIndex = 284
        '
        'txtPath
        '
        Me.txtPath.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPath, 5)
        Me.txtPath.Location = New System.Drawing.Point(180, 129)
        Me.txtPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        Me.txtPath.Size = New System.Drawing.Size(441, 27)
        Me.txtPath.TabIndex = 288
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(366, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 33)
        Me.Label5.TabIndex = 290
        Me.Label5.Text = "*"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpINVDate
        '
        Me.dtpINVDate.Location = New System.Drawing.Point(455, 94)
        Me.dtpINVDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpINVDate.Name = "dtpINVDate"
        Me.dtpINVDate.Size = New System.Drawing.Size(164, 27)
        Me.dtpINVDate.TabIndex = 286
        '
        'Label8
        '
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(391, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 35)
        Me.Label8.TabIndex = 285
        Me.Label8.Text = "ลงวันที่"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(366, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(19, 35)
        Me.Label9.TabIndex = 291
        Me.Label9.Text = "*"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBrowse
        '
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.Image = Global.Acquisition.My.Resources.Resources.Open24
        Me.btnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnBrowse.Location = New System.Drawing.Point(627, 129)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 28)
        Me.btnBrowse.TabIndex = 289
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnAddVendor
        '
        Me.btnAddVendor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddVendor.Image = Global.Acquisition.My.Resources.Resources.Add24
        Me.btnAddVendor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAddVendor.Location = New System.Drawing.Point(627, 58)
        Me.btnAddVendor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAddVendor.Name = "btnAddVendor"
        Me.btnAddVendor.Size = New System.Drawing.Size(30, 28)
        Me.btnAddVendor.TabIndex = 289
        Me.btnAddVendor.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 480)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1002, 51)
        Me.Panel1.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(522, 15)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(441, 15)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 28)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.ToolStrip1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 189)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1002, 291)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "รายการทรัพยากร"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvSuggestion)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel2.Location = New System.Drawing.Point(3, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 265)
        Me.Panel2.TabIndex = 16
        '
        'dgvSuggestion
        '
        Me.dgvSuggestion.AllowUserToAddRows = False
        Me.dgvSuggestion.AllowUserToDeleteRows = False
        Me.dgvSuggestion.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSuggestion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSuggestion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSuggestion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuggestion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSuggestion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.ColPRIO, Me.ColACQBIBID, Me.ColACQITEMID, Me.ColPic, Me.ColRepeatNote, Me.ColComplete, Me.ColCompleteComment, Me.ColitemTitle, Me.ColISBN, Me.ColVDNAME, Me.ColYEAR, Me.ColEDITION, Me.Colquantity, Me.ColPRICE, Me.Coldiscount, Me.Colnetprice, Me.Colusersuggest, Me.Colunitname, Me.Colupid, Me.Collocationid, Me.Colpatronid})
        Me.dgvSuggestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSuggestion.Location = New System.Drawing.Point(0, 0)
        Me.dgvSuggestion.MultiSelect = False
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgvSuggestion.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSuggestion.Size = New System.Drawing.Size(996, 265)
        Me.dgvSuggestion.TabIndex = 15
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.MinimumWidth = 30
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        Me.ColCheck.Visible = False
        Me.ColCheck.Width = 30
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColNo.HeaderText = "ลำดับ"
        Me.ColNo.MinimumWidth = 40
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 40
        '
        'ColPRIO
        '
        Me.ColPRIO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRIO.DataPropertyName = "PRIONAME"
        Me.ColPRIO.HeaderText = "ระดับความต้องการ"
        Me.ColPRIO.Name = "ColPRIO"
        Me.ColPRIO.ReadOnly = True
        Me.ColPRIO.Visible = False
        '
        'ColACQBIBID
        '
        Me.ColACQBIBID.DataPropertyName = "ACQBIBID"
        Me.ColACQBIBID.HeaderText = "ACQBIBID"
        Me.ColACQBIBID.Name = "ColACQBIBID"
        Me.ColACQBIBID.ReadOnly = True
        Me.ColACQBIBID.Visible = False
        Me.ColACQBIBID.Width = 116
        '
        'ColACQITEMID
        '
        Me.ColACQITEMID.DataPropertyName = "ACQITEMID"
        Me.ColACQITEMID.HeaderText = "ACQITEMID"
        Me.ColACQITEMID.Name = "ColACQITEMID"
        Me.ColACQITEMID.ReadOnly = True
        Me.ColACQITEMID.Visible = False
        Me.ColACQITEMID.Width = 129
        '
        'ColPic
        '
        Me.ColPic.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColPic.DataPropertyName = "Complete"
        Me.ColPic.HeaderText = "ข้อมูลครบ"
        Me.ColPic.Name = "ColPic"
        Me.ColPic.ReadOnly = True
        Me.ColPic.Visible = False
        '
        'ColRepeatNote
        '
        Me.ColRepeatNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColRepeatNote.DataPropertyName = "repeatflag"
        Me.ColRepeatNote.HeaderText = "ผลการตรวจซ้ำ"
        Me.ColRepeatNote.Name = "ColRepeatNote"
        Me.ColRepeatNote.ReadOnly = True
        Me.ColRepeatNote.Visible = False
        '
        'ColComplete
        '
        Me.ColComplete.DataPropertyName = "ToolTip"
        Me.ColComplete.HeaderText = "Complete"
        Me.ColComplete.Name = "ColComplete"
        Me.ColComplete.ReadOnly = True
        Me.ColComplete.Visible = False
        Me.ColComplete.Width = 109
        '
        'ColCompleteComment
        '
        Me.ColCompleteComment.DataPropertyName = "CompleteComment"
        Me.ColCompleteComment.HeaderText = "CompleteComment"
        Me.ColCompleteComment.Name = "ColCompleteComment"
        Me.ColCompleteComment.ReadOnly = True
        Me.ColCompleteComment.Visible = False
        Me.ColCompleteComment.Width = 180
        '
        'ColitemTitle
        '
        Me.ColitemTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColitemTitle.DataPropertyName = "itemTitle"
        Me.ColitemTitle.HeaderText = "ชื่อเรื่อง/ชื่อผู้แต่ง"
        Me.ColitemTitle.MinimumWidth = 100
        Me.ColitemTitle.Name = "ColitemTitle"
        Me.ColitemTitle.ReadOnly = True
        Me.ColitemTitle.Width = 119
        '
        'ColISBN
        '
        Me.ColISBN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColISBN.DataPropertyName = "ISBN"
        Me.ColISBN.HeaderText = "ISBN"
        Me.ColISBN.MinimumWidth = 120
        Me.ColISBN.Name = "ColISBN"
        Me.ColISBN.ReadOnly = True
        Me.ColISBN.Width = 120
        '
        'ColVDNAME
        '
        Me.ColVDNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColVDNAME.DataPropertyName = "PUBLISHER"
        Me.ColVDNAME.HeaderText = "สำนักพิมพ์"
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        Me.ColVDNAME.Width = 102
        '
        'ColYEAR
        '
        Me.ColYEAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColYEAR.HeaderText = "ปีที่พิมพ์"
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        Me.ColYEAR.Width = 89
        '
        'ColEDITION
        '
        Me.ColEDITION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColEDITION.HeaderText = "ครั้งที่พิมพ์"
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        Me.ColEDITION.Width = 101
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colquantity.DataPropertyName = "quantity"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle8
        Me.Colquantity.HeaderText = "จำนวน(เล่ม)"
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        Me.Colquantity.Width = 124
        '
        'ColPRICE
        '
        Me.ColPRICE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRICE.DataPropertyName = "PRICE"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.ColPRICE.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColPRICE.HeaderText = "ราคา/เล่ม"
        Me.ColPRICE.Name = "ColPRICE"
        Me.ColPRICE.ReadOnly = True
        Me.ColPRICE.Width = 105
        '
        'Coldiscount
        '
        Me.Coldiscount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Coldiscount.DefaultCellStyle = DataGridViewCellStyle10
        Me.Coldiscount.HeaderText = "ส่วนลด(%)"
        Me.Coldiscount.Name = "Coldiscount"
        Me.Coldiscount.ReadOnly = True
        Me.Coldiscount.Width = 109
        '
        'Colnetprice
        '
        Me.Colnetprice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colnetprice.DefaultCellStyle = DataGridViewCellStyle11
        Me.Colnetprice.HeaderText = "ราคาสุทธิ"
        Me.Colnetprice.Name = "Colnetprice"
        Me.Colnetprice.ReadOnly = True
        Me.Colnetprice.Width = 95
        '
        'Colusersuggest
        '
        Me.Colusersuggest.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colusersuggest.HeaderText = "ผู้เสนอซื้อ"
        Me.Colusersuggest.Name = "Colusersuggest"
        Me.Colusersuggest.ReadOnly = True
        '
        'Colunitname
        '
        Me.Colunitname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colunitname.DataPropertyName = "unitname"
        Me.Colunitname.HeaderText = "งบประมาณ"
        Me.Colunitname.Name = "Colunitname"
        Me.Colunitname.ReadOnly = True
        Me.Colunitname.Width = 108
        '
        'Colupid
        '
        Me.Colupid.DataPropertyName = "upid"
        Me.Colupid.HeaderText = "upid"
        Me.Colupid.Name = "Colupid"
        Me.Colupid.ReadOnly = True
        Me.Colupid.Visible = False
        Me.Colupid.Width = 70
        '
        'Collocationid
        '
        Me.Collocationid.HeaderText = "locationid"
        Me.Collocationid.Name = "Collocationid"
        Me.Collocationid.ReadOnly = True
        Me.Collocationid.Visible = False
        Me.Collocationid.Width = 110
        '
        'Colpatronid
        '
        Me.Colpatronid.HeaderText = "patronid"
        Me.Colpatronid.Name = "Colpatronid"
        Me.Colpatronid.ReadOnly = True
        Me.Colpatronid.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tabAdd, Me.tsbdel})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 23)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(996, 48)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Visible = False
        '
        'tabAdd
        '
        Me.tabAdd.Enabled = False
        Me.tabAdd.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tabAdd.Image = Global.Acquisition.My.Resources.Resources.Add32
        Me.tabAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tabAdd.Name = "tabAdd"
        Me.tabAdd.Size = New System.Drawing.Size(35, 45)
        Me.tabAdd.Text = "เพิ่ม"
        Me.tabAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbdel
        '
        Me.tsbdel.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbdel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbdel.Image = Global.Acquisition.My.Resources.Resources.Delete32
        Me.tsbdel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbdel.Name = "tsbdel"
        Me.tsbdel.Size = New System.Drawing.Size(30, 45)
        Me.tsbdel.Text = "ลบ"
        Me.tsbdel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'dlgOpen
        '
        Me.dlgOpen.RestoreDirectory = True
        '
        'DlgAddAcqHistory
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1010, 557)
        Me.Name = "DlgAddAcqHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "บันทึกประวัติการจัดซื้อ"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tabAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbdel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvSuggestion As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPO As System.Windows.Forms.TextBox
    Friend WithEvents cmbVendor As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtINVCode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpINVDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnAddVendor As System.Windows.Forms.Button
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQITEMID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRepeatNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColComplete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCompleteComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colusersuggest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
