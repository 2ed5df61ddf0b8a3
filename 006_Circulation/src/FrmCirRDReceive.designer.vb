<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirRDReceive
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirRDReceive))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colstatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coledit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrequestid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddtypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrequesttypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrditemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlRequestitem = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSearchBarcode = New System.Windows.Forms.Button()
        Me.lbStatus = New System.Windows.Forms.Label()
        Me.lbitemresult = New System.Windows.Forms.Label()
        Me.txtbarcode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbpayment = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbpointname = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbdeliverytime = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbRequestdate = New System.Windows.Forms.TextBox()
        Me.lbpatroncode = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbpatronname = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbcurrentprocess = New System.Windows.Forms.TextBox()
        Me.lbrequestcode = New System.Windows.Forms.TextBox()
        Me.pnlrequest = New System.Windows.Forms.Panel()
        Me.flpPoint = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbpoint = New System.Windows.Forms.Label()
        Me.PbPoint = New System.Windows.Forms.PictureBox()
        Me.btnclear = New System.Windows.Forms.Button()
        Me.btnSearchRequestcode = New System.Windows.Forms.Button()
        Me.lbresult = New System.Windows.Forms.Label()
        Me.txtrequestcode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvIntransit = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColInRequestcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPointname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInpointid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRequestitem.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pnlrequest.SuspendLayout()
        Me.flpPoint.SuspendLayout()
        CType(Me.PbPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvIntransit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Size = New System.Drawing.Size(824, 473)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(567, 20)
        Me.lblTitle.Text = "Receive request for point delivery"
        '
        'dgvItem
        '
        Me.dgvItem.AllowUserToAddRows = False
        Me.dgvItem.AllowUserToDeleteRows = False
        Me.dgvItem.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvItem.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.colstatus, Me.Colbarcode, Me.coltitle, Me.Coledit, Me.Colitemid, Me.colrequestid, Me.colddtypeid, Me.colcirid, Me.colrequesttypeid, Me.colrditemid})
        Me.dgvItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItem.Location = New System.Drawing.Point(0, 43)
        Me.dgvItem.MultiSelect = False
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.RowHeadersVisible = False
        Me.dgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItem.Size = New System.Drawing.Size(806, 214)
        Me.dgvItem.TabIndex = 29
        '
        'ColCheck
        '
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColCheck.Visible = False
        Me.ColCheck.Width = 30
        '
        'colstatus
        '
        Me.colstatus.FillWeight = 30.0!
        Me.colstatus.HeaderText = ""
        Me.colstatus.Name = "colstatus"
        Me.colstatus.ReadOnly = True
        Me.colstatus.Width = 30
        '
        'Colbarcode
        '
        Me.Colbarcode.HeaderText = "Barcode"
        Me.Colbarcode.Name = "Colbarcode"
        Me.Colbarcode.ReadOnly = True
        '
        'coltitle
        '
        Me.coltitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.coltitle.FillWeight = 50.0!
        Me.coltitle.HeaderText = "Title"
        Me.coltitle.MinimumWidth = 150
        Me.coltitle.Name = "coltitle"
        Me.coltitle.ReadOnly = True
        '
        'Coledit
        '
        Me.Coledit.HeaderText = ""
        Me.Coledit.Name = "Coledit"
        Me.Coledit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Coledit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Coledit.Visible = False
        Me.Coledit.Width = 30
        '
        'Colitemid
        '
        Me.Colitemid.HeaderText = "itemid"
        Me.Colitemid.Name = "Colitemid"
        Me.Colitemid.Visible = False
        '
        'colrequestid
        '
        Me.colrequestid.HeaderText = "requestid"
        Me.colrequestid.Name = "colrequestid"
        Me.colrequestid.Visible = False
        '
        'colddtypeid
        '
        Me.colddtypeid.HeaderText = "ddtypeid"
        Me.colddtypeid.Name = "colddtypeid"
        Me.colddtypeid.Visible = False
        '
        'colcirid
        '
        Me.colcirid.HeaderText = "cirid"
        Me.colcirid.Name = "colcirid"
        Me.colcirid.Visible = False
        '
        'colrequesttypeid
        '
        Me.colrequesttypeid.HeaderText = "requesttypeid"
        Me.colrequesttypeid.Name = "colrequesttypeid"
        Me.colrequesttypeid.Visible = False
        '
        'colrditemid
        '
        Me.colrditemid.HeaderText = "rditemid"
        Me.colrditemid.Name = "colrditemid"
        Me.colrditemid.Visible = False
        '
        'pnlRequestitem
        '
        Me.pnlRequestitem.Controls.Add(Me.dgvItem)
        Me.pnlRequestitem.Controls.Add(Me.Panel2)
        Me.pnlRequestitem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRequestitem.Location = New System.Drawing.Point(3, 180)
        Me.pnlRequestitem.Name = "pnlRequestitem"
        Me.pnlRequestitem.Size = New System.Drawing.Size(806, 257)
        Me.pnlRequestitem.TabIndex = 32
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnSearchBarcode)
        Me.Panel2.Controls.Add(Me.lbStatus)
        Me.Panel2.Controls.Add(Me.lbitemresult)
        Me.Panel2.Controls.Add(Me.txtbarcode)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(806, 43)
        Me.Panel2.TabIndex = 32
        '
        'btnSearchBarcode
        '
        Me.btnSearchBarcode.FlatAppearance.BorderSize = 0
        Me.btnSearchBarcode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearchBarcode.Image = My.Resources.Resources.FormSearch20
        Me.btnSearchBarcode.Location = New System.Drawing.Point(275, 9)
        Me.btnSearchBarcode.Name = "btnSearchBarcode"
        Me.btnSearchBarcode.Size = New System.Drawing.Size(21, 23)
        Me.btnSearchBarcode.TabIndex = 34
        Me.btnSearchBarcode.UseVisualStyleBackColor = True
        '
        'lbStatus
        '
        Me.lbStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbStatus.AutoSize = True
        Me.lbStatus.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lbStatus.ForeColor = System.Drawing.Color.Blue
        Me.lbStatus.Location = New System.Drawing.Point(788, 9)
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.Size = New System.Drawing.Size(0, 25)
        Me.lbStatus.TabIndex = 33
        Me.lbStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbitemresult
        '
        Me.lbitemresult.AutoSize = True
        Me.lbitemresult.ForeColor = System.Drawing.Color.Red
        Me.lbitemresult.Location = New System.Drawing.Point(304, 17)
        Me.lbitemresult.Name = "lbitemresult"
        Me.lbitemresult.Size = New System.Drawing.Size(0, 16)
        Me.lbitemresult.TabIndex = 31
        '
        'txtbarcode
        '
        Me.txtbarcode.BackColor = System.Drawing.SystemColors.Info
        Me.txtbarcode.Location = New System.Drawing.Point(104, 9)
        Me.txtbarcode.Name = "txtbarcode"
        Me.txtbarcode.Size = New System.Drawing.Size(165, 23)
        Me.txtbarcode.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Barcode"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(806, 137)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 373.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbpayment, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbpointname, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbdeliverytime, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbRequestdate, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbpatroncode, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbpatronname, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbcurrentprocess, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbrequestcode, 1, 0)
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(797, 115)
        Me.TableLayoutPanel2.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 33)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Request code"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(541, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 29)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Payment"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbpayment
        '
        Me.lbpayment.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbpayment.Location = New System.Drawing.Point(629, 36)
        Me.lbpayment.Name = "lbpayment"
        Me.lbpayment.ReadOnly = True
        Me.lbpayment.Size = New System.Drawing.Size(165, 23)
        Me.lbpayment.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(265, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 33)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Point"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbpointname
        '
        Me.lbpointname.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbpointname.Location = New System.Drawing.Point(370, 3)
        Me.lbpointname.Name = "lbpointname"
        Me.lbpointname.ReadOnly = True
        Me.lbpointname.Size = New System.Drawing.Size(165, 23)
        Me.lbpointname.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(541, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 33)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Delivery time"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbdeliverytime
        '
        Me.lbdeliverytime.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbdeliverytime.Location = New System.Drawing.Point(629, 3)
        Me.lbdeliverytime.Name = "lbdeliverytime"
        Me.lbdeliverytime.ReadOnly = True
        Me.lbdeliverytime.Size = New System.Drawing.Size(165, 23)
        Me.lbdeliverytime.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 29)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Request date"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 29)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Patron code"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbRequestdate
        '
        Me.lbRequestdate.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbRequestdate.Location = New System.Drawing.Point(94, 65)
        Me.lbRequestdate.Name = "lbRequestdate"
        Me.lbRequestdate.ReadOnly = True
        Me.lbRequestdate.Size = New System.Drawing.Size(165, 23)
        Me.lbRequestdate.TabIndex = 7
        '
        'lbpatroncode
        '
        Me.lbpatroncode.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbpatroncode.Location = New System.Drawing.Point(94, 36)
        Me.lbpatroncode.Name = "lbpatroncode"
        Me.lbpatroncode.ReadOnly = True
        Me.lbpatroncode.Size = New System.Drawing.Size(165, 23)
        Me.lbpatroncode.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(265, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 29)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Patron name"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbpatronname
        '
        Me.lbpatronname.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbpatronname.Location = New System.Drawing.Point(370, 36)
        Me.lbpatronname.Name = "lbpatronname"
        Me.lbpatronname.ReadOnly = True
        Me.lbpatronname.Size = New System.Drawing.Size(165, 23)
        Me.lbpatronname.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(265, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 29)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Current Process"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbcurrentprocess
        '
        Me.lbcurrentprocess.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TableLayoutPanel2.SetColumnSpan(Me.lbcurrentprocess, 2)
        Me.lbcurrentprocess.Location = New System.Drawing.Point(370, 65)
        Me.lbcurrentprocess.Name = "lbcurrentprocess"
        Me.lbcurrentprocess.ReadOnly = True
        Me.lbcurrentprocess.Size = New System.Drawing.Size(253, 23)
        Me.lbcurrentprocess.TabIndex = 16
        '
        'lbrequestcode
        '
        Me.lbrequestcode.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbrequestcode.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lbrequestcode.Location = New System.Drawing.Point(94, 3)
        Me.lbrequestcode.Name = "lbrequestcode"
        Me.lbrequestcode.ReadOnly = True
        Me.lbrequestcode.Size = New System.Drawing.Size(165, 27)
        Me.lbrequestcode.TabIndex = 20
        '
        'pnlrequest
        '
        Me.pnlrequest.Controls.Add(Me.flpPoint)
        Me.pnlrequest.Controls.Add(Me.btnclear)
        Me.pnlrequest.Controls.Add(Me.btnSearchRequestcode)
        Me.pnlrequest.Controls.Add(Me.lbresult)
        Me.pnlrequest.Controls.Add(Me.txtrequestcode)
        Me.pnlrequest.Controls.Add(Me.Label1)
        Me.pnlrequest.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlrequest.Location = New System.Drawing.Point(3, 3)
        Me.pnlrequest.Name = "pnlrequest"
        Me.pnlrequest.Size = New System.Drawing.Size(806, 40)
        Me.pnlrequest.TabIndex = 30
        '
        'flpPoint
        '
        Me.flpPoint.Controls.Add(Me.lbpoint)
        Me.flpPoint.Controls.Add(Me.PbPoint)
        Me.flpPoint.Location = New System.Drawing.Point(535, 3)
        Me.flpPoint.Name = "flpPoint"
        Me.flpPoint.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.flpPoint.Size = New System.Drawing.Size(253, 37)
        Me.flpPoint.TabIndex = 35
        '
        'lbpoint
        '
        Me.lbpoint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbpoint.AutoSize = True
        Me.lbpoint.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lbpoint.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbpoint.Location = New System.Drawing.Point(95, 0)
        Me.lbpoint.Name = "lbpoint"
        Me.lbpoint.Size = New System.Drawing.Size(155, 37)
        Me.lbpoint.TabIndex = 36
        Me.lbpoint.Text = "นวัตกรรม โซน G"
        Me.lbpoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PbPoint
        '
        Me.PbPoint.Image = CType(resources.GetObject("PbPoint.Image"), System.Drawing.Image)
        Me.PbPoint.Location = New System.Drawing.Point(61, 3)
        Me.PbPoint.Name = "PbPoint"
        Me.PbPoint.Size = New System.Drawing.Size(28, 31)
        Me.PbPoint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PbPoint.TabIndex = 35
        Me.PbPoint.TabStop = False
        '
        'btnclear
        '
        Me.btnclear.FlatAppearance.BorderSize = 0
        Me.btnclear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclear.Image = My.Resources.Resources.FormClear20
        Me.btnclear.Location = New System.Drawing.Point(296, 10)
        Me.btnclear.Name = "btnclear"
        Me.btnclear.Size = New System.Drawing.Size(21, 23)
        Me.btnclear.TabIndex = 34
        Me.btnclear.UseVisualStyleBackColor = True
        '
        'btnSearchRequestcode
        '
        Me.btnSearchRequestcode.FlatAppearance.BorderSize = 0
        Me.btnSearchRequestcode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearchRequestcode.Image = My.Resources.Resources.FormSearch20
        Me.btnSearchRequestcode.Location = New System.Drawing.Point(274, 10)
        Me.btnSearchRequestcode.Name = "btnSearchRequestcode"
        Me.btnSearchRequestcode.Size = New System.Drawing.Size(21, 23)
        Me.btnSearchRequestcode.TabIndex = 33
        Me.btnSearchRequestcode.UseVisualStyleBackColor = True
        '
        'lbresult
        '
        Me.lbresult.AutoSize = True
        Me.lbresult.ForeColor = System.Drawing.Color.Red
        Me.lbresult.Location = New System.Drawing.Point(324, 15)
        Me.lbresult.Name = "lbresult"
        Me.lbresult.Size = New System.Drawing.Size(0, 16)
        Me.lbresult.TabIndex = 31
        '
        'txtrequestcode
        '
        Me.txtrequestcode.BackColor = System.Drawing.SystemColors.Info
        Me.txtrequestcode.Location = New System.Drawing.Point(104, 10)
        Me.txtrequestcode.Name = "txtrequestcode"
        Me.txtrequestcode.Size = New System.Drawing.Size(165, 23)
        Me.txtrequestcode.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Request code"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvIntransit)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(373, 51)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Received"
        '
        'dgvIntransit
        '
        Me.dgvIntransit.AllowUserToAddRows = False
        Me.dgvIntransit.AllowUserToDeleteRows = False
        Me.dgvIntransit.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvIntransit.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvIntransit.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIntransit.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvIntransit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIntransit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewImageColumn3, Me.ColInRequestcode, Me.ColPointname, Me.colInpointid})
        Me.dgvIntransit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvIntransit.Location = New System.Drawing.Point(3, 19)
        Me.dgvIntransit.MultiSelect = False
        Me.dgvIntransit.Name = "dgvIntransit"
        Me.dgvIntransit.RowHeadersVisible = False
        Me.dgvIntransit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvIntransit.Size = New System.Drawing.Size(367, 29)
        Me.dgvIntransit.TabIndex = 30
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.HeaderText = ""
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn2.Visible = False
        Me.DataGridViewCheckBoxColumn2.Width = 30
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.FillWeight = 30.0!
        Me.DataGridViewImageColumn3.HeaderText = ""
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Width = 30
        '
        'ColInRequestcode
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColInRequestcode.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColInRequestcode.HeaderText = "Request code"
        Me.ColInRequestcode.Name = "ColInRequestcode"
        Me.ColInRequestcode.ReadOnly = True
        '
        'ColPointname
        '
        Me.ColPointname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPointname.HeaderText = "Point name"
        Me.ColPointname.Name = "ColPointname"
        '
        'colInpointid
        '
        Me.colInpointid.HeaderText = "Pointid"
        Me.colInpointid.Name = "colInpointid"
        Me.colInpointid.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(820, 469)
        Me.TabControl1.TabIndex = 34
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlRequestitem)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.pnlrequest)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(812, 440)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Receive request"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(379, 57)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Received (0)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FrmCirRDReceive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 497)
        Me.Name = "FrmCirRDReceive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receive request for point delivery"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRequestitem.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.pnlrequest.ResumeLayout(False)
        Me.pnlrequest.PerformLayout()
        Me.flpPoint.ResumeLayout(False)
        Me.flpPoint.PerformLayout()
        CType(Me.PbPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvIntransit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents lbitemresult As System.Windows.Forms.Label
    Friend WithEvents txtbarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlRequestitem As System.Windows.Forms.Panel
    Friend WithEvents btnSearchBarcode As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbpointname As System.Windows.Forms.TextBox
    Friend WithEvents lbpatroncode As System.Windows.Forms.TextBox
    Friend WithEvents lbRequestdate As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbdeliverytime As System.Windows.Forms.TextBox
    Friend WithEvents lbpatronname As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbpayment As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbcurrentprocess As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlrequest As System.Windows.Forms.Panel
    Friend WithEvents btnclear As System.Windows.Forms.Button
    Friend WithEvents btnSearchRequestcode As System.Windows.Forms.Button
    Friend WithEvents lbresult As System.Windows.Forms.Label
    Friend WithEvents txtrequestcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvIntransit As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lbStatus As System.Windows.Forms.Label
    Friend WithEvents flpPoint As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PbPoint As System.Windows.Forms.PictureBox
    Friend WithEvents lbpoint As System.Windows.Forms.Label
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colstatus As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coledit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrequestid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddtypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcirid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrequesttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrditemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbrequestcode As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColInRequestcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPointname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInpointid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
