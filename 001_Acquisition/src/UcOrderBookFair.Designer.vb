<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UcOrderBookFair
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcOrderBookFair))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvResource = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYEAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnetprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.pnCondition = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbBookshop = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cmblocation = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnClearSearch = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.grbAPV = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvPO = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbookshopid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcountunit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbookshop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsbControl = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbEmail = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.pnNav = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnLast = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.lblAllpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtPage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrev = New System.Windows.Forms.ToolStripButton()
        Me.btnFirst = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbListNum = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.pnSave = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancelCreatePO = New System.Windows.Forms.Button()
        Me.btnCreatePO = New System.Windows.Forms.Button()
        Me.pnSplit = New System.Windows.Forms.Panel()
        Me.lblSplit = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbResource.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pnCondition.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.grbAPV.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvPO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsbControl.SuspendLayout()
        Me.pnNav.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.pnSave.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnSplit.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLst.Images.SetKeyName(0, "Hidden32.png")
        Me.imgLst.Images.SetKeyName(1, "Show32.png")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvResource)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel2.Location = New System.Drawing.Point(4, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(654, 447)
        Me.Panel2.TabIndex = 16
        '
        'dgvResource
        '
        Me.dgvResource.AllowUserToAddRows = False
        Me.dgvResource.AllowUserToDeleteRows = False
        Me.dgvResource.AllowUserToOrderColumns = True
        Me.dgvResource.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvResource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvResource.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvResource.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvResource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.ColNo, Me.Colacqbibid, Me.ColitemTitle, Me.ColISBN, Me.ColVDNAME, Me.ColYEAR, Me.ColEDITION, Me.ColPRICE, Me.Coldiscount, Me.Colnetprice, Me.Colquantity, Me.Coltotal})
        Me.dgvResource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResource.Location = New System.Drawing.Point(0, 0)
        Me.dgvResource.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvResource.MultiSelect = False
        Me.dgvResource.Name = "dgvResource"
        Me.dgvResource.ReadOnly = True
        Me.dgvResource.RowHeadersVisible = False
        Me.dgvResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvResource.Size = New System.Drawing.Size(654, 447)
        Me.dgvResource.TabIndex = 14
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        Me.DataGridViewCheckBoxColumn1.HeaderText = ""
        Me.DataGridViewCheckBoxColumn1.MinimumWidth = 30
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Visible = False
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColNo.HeaderText = "ลำดับ"
        Me.ColNo.MinimumWidth = 40
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 40
        '
        'Colacqbibid
        '
        Me.Colacqbibid.DataPropertyName = "acqbibid"
        Me.Colacqbibid.HeaderText = "acqbibid"
        Me.Colacqbibid.Name = "Colacqbibid"
        Me.Colacqbibid.ReadOnly = True
        Me.Colacqbibid.Visible = False
        '
        'ColitemTitle
        '
        Me.ColitemTitle.DataPropertyName = "itemTitle"
        Me.ColitemTitle.HeaderText = "ชื่อเรื่อง/ชื่อผู้แต่ง"
        Me.ColitemTitle.MinimumWidth = 200
        Me.ColitemTitle.Name = "ColitemTitle"
        Me.ColitemTitle.ReadOnly = True
        Me.ColitemTitle.Width = 200
        '
        'ColISBN
        '
        Me.ColISBN.DataPropertyName = "ISBN"
        Me.ColISBN.HeaderText = "ISBN"
        Me.ColISBN.MinimumWidth = 120
        Me.ColISBN.Name = "ColISBN"
        Me.ColISBN.ReadOnly = True
        Me.ColISBN.Visible = False
        Me.ColISBN.Width = 120
        '
        'ColVDNAME
        '
        Me.ColVDNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColVDNAME.DataPropertyName = "VDNAME"
        Me.ColVDNAME.HeaderText = "สำนักพิมพ์"
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        Me.ColVDNAME.Visible = False
        '
        'ColYEAR
        '
        Me.ColYEAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColYEAR.HeaderText = "ปีที่พิมพ์"
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        Me.ColYEAR.Visible = False
        '
        'ColEDITION
        '
        Me.ColEDITION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColEDITION.HeaderText = "ครั้งที่พิมพ์"
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        Me.ColEDITION.Visible = False
        '
        'ColPRICE
        '
        Me.ColPRICE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRICE.DataPropertyName = "PRICE"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.ColPRICE.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColPRICE.HeaderText = "ราคา"
        Me.ColPRICE.Name = "ColPRICE"
        Me.ColPRICE.ReadOnly = True
        Me.ColPRICE.Width = 72
        '
        'Coldiscount
        '
        Me.Coldiscount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Coldiscount.DataPropertyName = "discount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Coldiscount.DefaultCellStyle = DataGridViewCellStyle7
        Me.Coldiscount.HeaderText = "ส่วนลด(%)"
        Me.Coldiscount.Name = "Coldiscount"
        Me.Coldiscount.ReadOnly = True
        Me.Coldiscount.Width = 109
        '
        'Colnetprice
        '
        Me.Colnetprice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colnetprice.DataPropertyName = "netprice"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Colnetprice.DefaultCellStyle = DataGridViewCellStyle8
        Me.Colnetprice.HeaderText = "ราคาสุทธิ"
        Me.Colnetprice.Name = "Colnetprice"
        Me.Colnetprice.ReadOnly = True
        Me.Colnetprice.Width = 95
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colquantity.DataPropertyName = "quantity"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle9
        Me.Colquantity.HeaderText = "จำนวน"
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        Me.Colquantity.Width = 84
        '
        'Coltotal
        '
        Me.Coltotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Coltotal.DefaultCellStyle = DataGridViewCellStyle10
        Me.Coltotal.HeaderText = "ราคารวม"
        Me.Coltotal.Name = "Coltotal"
        Me.Coltotal.ReadOnly = True
        Me.Coltotal.Width = 90
        '
        'grbResource
        '
        Me.grbResource.Controls.Add(Me.Panel2)
        Me.grbResource.Controls.Add(Me.Panel1)
        Me.grbResource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbResource.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grbResource.Location = New System.Drawing.Point(0, 0)
        Me.grbResource.Margin = New System.Windows.Forms.Padding(4)
        Me.grbResource.Name = "grbResource"
        Me.grbResource.Padding = New System.Windows.Forms.Padding(4)
        Me.grbResource.Size = New System.Drawing.Size(662, 520)
        Me.grbResource.TabIndex = 0
        Me.grbResource.TabStop = False
        Me.grbResource.Text = "รายการทรัพยากรในใบสั่งซื้อ เลขที่"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel1.Location = New System.Drawing.Point(4, 471)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(654, 45)
        Me.Panel1.TabIndex = 15
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTotal, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(278, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(376, 45)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(4, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 35)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "จำนวนเงินรวมในใบสั่งซื้อ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(331, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 35)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "บาท"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotal
        '
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.Location = New System.Drawing.Point(194, 15)
        Me.txtTotal.Margin = New System.Windows.Forms.Padding(5)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(128, 27)
        Me.txtTotal.TabIndex = 0
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnCondition
        '
        Me.pnCondition.AutoSize = True
        Me.pnCondition.Controls.Add(Me.GroupBox2)
        Me.pnCondition.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnCondition.Location = New System.Drawing.Point(0, 0)
        Me.pnCondition.Margin = New System.Windows.Forms.Padding(4)
        Me.pnCondition.Name = "pnCondition"
        Me.pnCondition.Size = New System.Drawing.Size(1161, 104)
        Me.pnCondition.TabIndex = 11
        Me.pnCondition.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel19)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(1161, 104)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เงื่อนไขการสืบค้น"
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.AutoSize = True
        Me.TableLayoutPanel19.ColumnCount = 7
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.Controls.Add(Me.cmbBookshop, 0, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.Label52, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmblocation, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label15, 0, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.btnClearSearch, 6, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.btnSearch, 5, 4)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(6, 26)
        Me.TableLayoutPanel19.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 5
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(1149, 72)
        Me.TableLayoutPanel19.TabIndex = 293
        '
        'cmbBookshop
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmbBookshop, 2)
        Me.cmbBookshop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBookshop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbBookshop.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbBookshop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBookshop.FormattingEnabled = True
        Me.cmbBookshop.Location = New System.Drawing.Point(117, 39)
        Me.cmbBookshop.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbBookshop.Name = "cmbBookshop"
        Me.cmbBookshop.Size = New System.Drawing.Size(380, 27)
        Me.cmbBookshop.TabIndex = 291
        Me.cmbBookshop.TabStop = False
        '
        'Label52
        '
        Me.Label52.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label52.Location = New System.Drawing.Point(4, 0)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(105, 35)
        Me.Label52.TabIndex = 284
        Me.Label52.Text = "สาขาห้องสมุด"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmblocation
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmblocation, 2)
        Me.cmblocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblocation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmblocation.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmblocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmblocation.FormattingEnabled = True
        Me.cmblocation.Location = New System.Drawing.Point(117, 4)
        Me.cmblocation.Margin = New System.Windows.Forms.Padding(4)
        Me.cmblocation.Name = "cmblocation"
        Me.cmblocation.Size = New System.Drawing.Size(380, 27)
        Me.cmblocation.TabIndex = 283
        Me.cmblocation.TabStop = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(4, 35)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 37)
        Me.Label15.TabIndex = 282
        Me.Label15.Text = "ร้านค้า"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnClearSearch
        '
        Me.btnClearSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClearSearch.Location = New System.Drawing.Point(543, 39)
        Me.btnClearSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClearSearch.Name = "btnClearSearch"
        Me.btnClearSearch.Size = New System.Drawing.Size(71, 29)
        Me.btnClearSearch.TabIndex = 289
        Me.btnClearSearch.Text = "เคลียร์"
        Me.btnClearSearch.UseVisualStyleBackColor = True
        Me.btnClearSearch.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        Me.btnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSearch.Location = New System.Drawing.Point(505, 39)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(30, 28)
        Me.btnSearch.TabIndex = 290
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'grbAPV
        '
        Me.grbAPV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grbAPV.Controls.Add(Me.Panel3)
        Me.grbAPV.Controls.Add(Me.tsbControl)
        Me.grbAPV.Controls.Add(Me.pnNav)
        Me.grbAPV.Controls.Add(Me.pnSave)
        Me.grbAPV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbAPV.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grbAPV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grbAPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbAPV.Location = New System.Drawing.Point(0, 0)
        Me.grbAPV.Margin = New System.Windows.Forms.Padding(6)
        Me.grbAPV.Name = "grbAPV"
        Me.grbAPV.Padding = New System.Windows.Forms.Padding(6)
        Me.grbAPV.Size = New System.Drawing.Size(470, 520)
        Me.grbAPV.TabIndex = 35
        Me.grbAPV.TabStop = False
        Me.grbAPV.Text = "ใบสั่งซื้อ"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvPO)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel3.Location = New System.Drawing.Point(6, 74)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(458, 355)
        Me.Panel3.TabIndex = 13
        '
        'dgvPO
        '
        Me.dgvPO.AllowUserToAddRows = False
        Me.dgvPO.AllowUserToDeleteRows = False
        Me.dgvPO.AllowUserToOrderColumns = True
        Me.dgvPO.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPO.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPO.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvPO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo2, Me.Colbookshopid, Me.Colcountunit, Me.Colbookshop})
        Me.dgvPO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPO.Location = New System.Drawing.Point(0, 0)
        Me.dgvPO.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvPO.MultiSelect = False
        Me.dgvPO.Name = "dgvPO"
        Me.dgvPO.ReadOnly = True
        Me.dgvPO.RowHeadersVisible = False
        Me.dgvPO.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPO.Size = New System.Drawing.Size(458, 355)
        Me.dgvPO.TabIndex = 8
        '
        'ColCheck
        '
        Me.ColCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColCheck.Frozen = True
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.MinimumWidth = 30
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        Me.ColCheck.Width = 30
        '
        'ColNo2
        '
        Me.ColNo2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo2.DefaultCellStyle = DataGridViewCellStyle13
        Me.ColNo2.HeaderText = "ลำดับ"
        Me.ColNo2.MinimumWidth = 40
        Me.ColNo2.Name = "ColNo2"
        Me.ColNo2.ReadOnly = True
        Me.ColNo2.Width = 40
        '
        'Colbookshopid
        '
        Me.Colbookshopid.DataPropertyName = "vdid"
        Me.Colbookshopid.HeaderText = "bookshop"
        Me.Colbookshopid.Name = "Colbookshopid"
        Me.Colbookshopid.ReadOnly = True
        Me.Colbookshopid.Visible = False
        '
        'Colcountunit
        '
        Me.Colcountunit.DataPropertyName = "quantity"
        Me.Colcountunit.HeaderText = "qty"
        Me.Colcountunit.Name = "Colcountunit"
        Me.Colcountunit.ReadOnly = True
        Me.Colcountunit.Visible = False
        '
        'Colbookshop
        '
        Me.Colbookshop.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Colbookshop.DataPropertyName = "VDNAME"
        Me.Colbookshop.HeaderText = "ร้านค้า"
        Me.Colbookshop.Name = "Colbookshop"
        Me.Colbookshop.ReadOnly = True
        '
        'tsbControl
        '
        Me.tsbControl.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tsbControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsbControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.tsbPrint, Me.tsbEmail, Me.ToolStripSeparator1, Me.tsbRefresh})
        Me.tsbControl.Location = New System.Drawing.Point(6, 26)
        Me.tsbControl.Name = "tsbControl"
        Me.tsbControl.Size = New System.Drawing.Size(458, 48)
        Me.tsbControl.TabIndex = 12
        '
        'tsbSearch
        '
        Me.tsbSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSearch.Image = My.Resources.Resources.Search32
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(48, 45)
        Me.tsbSearch.Text = "สืบค้น"
        Me.tsbSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = My.Resources.Resources.Print24x24
        Me.tsbPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(28, 45)
        Me.tsbPrint.Text = "ToolStripButton1"
        Me.tsbPrint.ToolTipText = "Print"
        Me.tsbPrint.Visible = False
        '
        'tsbEmail
        '
        Me.tsbEmail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEmail.Image = My.Resources.Resources.Send_Mail24x24
        Me.tsbEmail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEmail.Name = "tsbEmail"
        Me.tsbEmail.Size = New System.Drawing.Size(28, 45)
        Me.tsbEmail.Text = "ToolStripButton1"
        Me.tsbEmail.ToolTipText = "Send Mail"
        Me.tsbEmail.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 48)
        '
        'tsbRefresh
        '
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = My.Resources.Resources.Refresh32
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(48, 45)
        Me.tsbRefresh.Text = "รีเฟรช"
        Me.tsbRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'pnNav
        '
        Me.pnNav.Controls.Add(Me.ToolStrip2)
        Me.pnNav.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnNav.Location = New System.Drawing.Point(6, 429)
        Me.pnNav.Margin = New System.Windows.Forms.Padding(4)
        Me.pnNav.Name = "pnNav"
        Me.pnNav.Size = New System.Drawing.Size(458, 40)
        Me.pnNav.TabIndex = 12
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLast, Me.btnNext, Me.lblAllpage, Me.txtPage, Me.btnPrev, Me.btnFirst, Me.ToolStripLabel2, Me.cmbListNum, Me.ToolStripLabel3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(458, 40)
        Me.ToolStrip2.TabIndex = 71
        '
        'btnLast
        '
        Me.btnLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLast.Image = My.Resources.Resources.Arrow6
        Me.btnLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(24, 37)
        Me.btnLast.Text = "Last"
        '
        'btnNext
        '
        Me.btnNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNext.Image = My.Resources.Resources.Arrow4
        Me.btnNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(24, 37)
        Me.btnNext.Text = "Next"
        '
        'lblAllpage
        '
        Me.lblAllpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblAllpage.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblAllpage.Name = "lblAllpage"
        Me.lblAllpage.Size = New System.Drawing.Size(17, 37)
        Me.lblAllpage.Text = "/"
        '
        'txtPage
        '
        Me.txtPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtPage.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(40, 40)
        Me.txtPage.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPrev
        '
        Me.btnPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrev.Image = My.Resources.Resources.Arrow3
        Me.btnPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(24, 37)
        Me.btnPrev.Text = "Previous"
        '
        'btnFirst
        '
        Me.btnFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirst.Image = My.Resources.Resources.Arrow1
        Me.btnFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(24, 37)
        Me.btnFirst.Text = "First"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(48, 37)
        Me.ToolStripLabel2.Text = "แสดง"
        '
        'cmbListNum
        '
        Me.cmbListNum.AutoSize = False
        Me.cmbListNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListNum.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmbListNum.Items.AddRange(New Object() {"20", "30", "50", "100"})
        Me.cmbListNum.Name = "cmbListNum"
        Me.cmbListNum.Size = New System.Drawing.Size(50, 28)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(60, 37)
        Me.ToolStripLabel3.Text = "รายการ"
        '
        'pnSave
        '
        Me.pnSave.Controls.Add(Me.TableLayoutPanel1)
        Me.pnSave.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnSave.Location = New System.Drawing.Point(6, 469)
        Me.pnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.pnSave.Name = "pnSave"
        Me.pnSave.Size = New System.Drawing.Size(458, 45)
        Me.pnSave.TabIndex = 11
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancelCreatePO, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCreatePO, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(128, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(330, 45)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnCancelCreatePO
        '
        Me.btnCancelCreatePO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelCreatePO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancelCreatePO.Location = New System.Drawing.Point(134, 13)
        Me.btnCancelCreatePO.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelCreatePO.Name = "btnCancelCreatePO"
        Me.btnCancelCreatePO.Size = New System.Drawing.Size(192, 28)
        Me.btnCancelCreatePO.TabIndex = 1
        Me.btnCancelCreatePO.Text = "ยกเลิกการจัดทำใบสั่งซื้อ"
        Me.btnCancelCreatePO.UseVisualStyleBackColor = True
        '
        'btnCreatePO
        '
        Me.btnCreatePO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCreatePO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCreatePO.Location = New System.Drawing.Point(4, 13)
        Me.btnCreatePO.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCreatePO.Name = "btnCreatePO"
        Me.btnCreatePO.Size = New System.Drawing.Size(122, 28)
        Me.btnCreatePO.TabIndex = 0
        Me.btnCreatePO.Text = "จัดทำใบสั่งซื้อ"
        Me.btnCreatePO.UseVisualStyleBackColor = True
        '
        'pnSplit
        '
        Me.pnSplit.Controls.Add(Me.lblSplit)
        Me.pnSplit.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnSplit.Location = New System.Drawing.Point(470, 0)
        Me.pnSplit.Margin = New System.Windows.Forms.Padding(4)
        Me.pnSplit.Name = "pnSplit"
        Me.pnSplit.Size = New System.Drawing.Size(24, 520)
        Me.pnSplit.TabIndex = 36
        '
        'lblSplit
        '
        Me.lblSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSplit.ImageIndex = 0
        Me.lblSplit.ImageList = Me.imgLst
        Me.lblSplit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSplit.Location = New System.Drawing.Point(0, 0)
        Me.lblSplit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSplit.Name = "lblSplit"
        Me.lblSplit.Size = New System.Drawing.Size(24, 520)
        Me.lblSplit.TabIndex = 0
        Me.lblSplit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 104)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbAPV)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnSplit)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grbResource)
        Me.SplitContainer1.Size = New System.Drawing.Size(1161, 520)
        Me.SplitContainer1.SplitterDistance = 494
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 12
        '
        'UcOrderBookFair
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnCondition)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "UcOrderBookFair"
        Me.Size = New System.Drawing.Size(1161, 624)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbResource.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.pnCondition.ResumeLayout(False)
        Me.pnCondition.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        Me.grbAPV.ResumeLayout(False)
        Me.grbAPV.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvPO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsbControl.ResumeLayout(False)
        Me.tsbControl.PerformLayout()
        Me.pnNav.ResumeLayout(False)
        Me.pnNav.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.pnSave.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnSplit.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvResource As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents pnCondition As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbBookshop As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cmblocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnClearSearch As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents grbAPV As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvPO As System.Windows.Forms.DataGridView
    Friend WithEvents tsbControl As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnNav As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAllpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbListNum As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pnSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancelCreatePO As System.Windows.Forms.Button
    Friend WithEvents btnCreatePO As System.Windows.Forms.Button
    Friend WithEvents pnSplit As System.Windows.Forms.Panel
    Friend WithEvents lblSplit As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbookshopid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcountunit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbookshop As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
