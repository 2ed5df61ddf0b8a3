Partial Class FrmPOCirRD
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOCirRD))
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.plBackgroundRD = New System.Windows.Forms.Panel()
        Me.tcRD = New System.Windows.Forms.TabControl()
        Me.tpDeType = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblpttype = New System.Windows.Forms.Label()
        Me.dgvDeType = New System.Windows.Forms.DataGridView()
        Me.ColDDTYPEID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDDTYPENAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSt = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDefCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tpLoc = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Loclb = New System.Windows.Forms.Label()
        Me.DgvNlocation = New System.Windows.Forms.DataGridView()
        Me.ColNLocID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMainLocFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMainLoc = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColNLocName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNLocHome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNLocckHome = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNLocPoint = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNLocckPoint = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNLocFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNLocckFile = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColShipping = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDueDateFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DgvLocation = New System.Windows.Forms.DataGridView()
        Me.ColLocID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnLocOut = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnLocIn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tpPoint = New System.Windows.Forms.TabPage()
        Me.TLPPoint = New System.Windows.Forms.TableLayoutPanel()
        Me.DgvPoint = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPointID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPMap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.lbNotificationPoint = New System.Windows.Forms.Label()
        Me.lbPoint = New System.Windows.Forms.Label()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.tbxPsearch = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btPsearch = New System.Windows.Forms.Button()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.btAddPoint = New System.Windows.Forms.ToolStripButton()
        Me.tpLinkpoint = New System.Windows.Forms.TabPage()
        Me.TLPPointLink = New System.Windows.Forms.TableLayoutPanel()
        Me.lbNotificationPointLINK = New System.Windows.Forms.Label()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.DgvPointlink = New System.Windows.Forms.DataGridView()
        Me.ColPLID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLStatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPLName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLTypename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLdayofweekID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLdayofweek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPLDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.lbLP = New System.Windows.Forms.Label()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbLPAdd = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tbxLPSearch = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btLPSearch = New System.Windows.Forms.Button()
        Me.DgvLocationPoint = New System.Windows.Forms.DataGridView()
        Me.ColPLocationID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLocationName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tpCollec = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbCollec = New System.Windows.Forms.Label()
        Me.DgvsetCollec = New System.Windows.Forms.DataGridView()
        Me.setCollecID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.setCollecName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCollec = New System.Windows.Forms.DataGridView()
        Me.CollecID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollecName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnCollecOut = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnCollecIn = New System.Windows.Forms.Button()
        Me.tpReqType = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LRequestType = New System.Windows.Forms.Label()
        Me.dgvReqType = New System.Windows.Forms.DataGridView()
        Me.ColReqID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReqType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReqSuFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReqSu = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCostR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMaxTcost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReqEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColReqDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAgr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpItClass = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblItemClass = New System.Windows.Forms.Label()
        Me.DgvNIC = New System.Windows.Forms.DataGridView()
        Me.ColNICID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNICNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNICREALITEMFLAG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColckNICREALITEMFLAG = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNICCOPYFLAG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColckNICCOPYFLAG = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNICFILEFLAG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColckNICFILEFLAG = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvIC = New System.Windows.Forms.DataGridView()
        Me.ColICID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColICName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnICOutAll = New System.Windows.Forms.Button()
        Me.btnICOut = New System.Windows.Forms.Button()
        Me.btnICInAll = New System.Windows.Forms.Button()
        Me.btnICIn = New System.Windows.Forms.Button()
        Me.tpPatType = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPaType = New System.Windows.Forms.Label()
        Me.DgvNPaType = New System.Windows.Forms.DataGridView()
        Me.ColNPatypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNPatypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvPaType = New System.Windows.Forms.DataGridView()
        Me.ColPatypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnPaTypeOut = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnPaTypeIn = New System.Windows.Forms.Button()
        Me.tpLogCo = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvLogCo = New System.Windows.Forms.DataGridView()
        Me.ColLogCoNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLOGISTICCOMPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLOGISTICCOMPNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTRACKINGLINK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLogCoEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColLogCoDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.lblLoc = New System.Windows.Forms.Label()
        Me.TsLogCo = New System.Windows.Forms.ToolStrip()
        Me.tsbAddLogCo = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelLogCo = New System.Windows.Forms.ToolStripButton()
        Me.tsbSymbol_I = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        Me.plBackgroundRD.SuspendLayout()
        Me.tcRD.SuspendLayout()
        Me.tpDeType.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvDeType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLoc.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.DgvNlocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tpPoint.SuspendLayout()
        Me.TLPPoint.SuspendLayout()
        CType(Me.DgvPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.tpLinkpoint.SuspendLayout()
        Me.TLPPointLink.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.DgvPointlink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.tbLPAdd.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.DgvLocationPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCollec.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        CType(Me.DgvsetCollec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvCollec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tpReqType.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvReqType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpItClass.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DgvNIC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvIC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tpPatType.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.DgvNPaType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvPaType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tpLogCo.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dgvLogCo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TsLogCo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.plBackgroundRD)
        Me.pnlBackground.Size = New System.Drawing.Size(1154, 574)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(897, 20)
        Me.lblTitle.Text = "Resource Delivery"
        '
        'plBackgroundRD
        '
        Me.plBackgroundRD.Controls.Add(Me.tcRD)
        Me.plBackgroundRD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plBackgroundRD.Location = New System.Drawing.Point(2, 2)
        Me.plBackgroundRD.Name = "plBackgroundRD"
        Me.plBackgroundRD.Size = New System.Drawing.Size(1150, 570)
        Me.plBackgroundRD.TabIndex = 0
        '
        'tcRD
        '
        Me.tcRD.Controls.Add(Me.tpDeType)
        Me.tcRD.Controls.Add(Me.tpLoc)
        Me.tcRD.Controls.Add(Me.tpPoint)
        Me.tcRD.Controls.Add(Me.tpLinkpoint)
        Me.tcRD.Controls.Add(Me.tpCollec)
        Me.tcRD.Controls.Add(Me.tpReqType)
        Me.tcRD.Controls.Add(Me.tpItClass)
        Me.tcRD.Controls.Add(Me.tpPatType)
        Me.tcRD.Controls.Add(Me.tpLogCo)
        Me.tcRD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcRD.Location = New System.Drawing.Point(0, 0)
        Me.tcRD.Name = "tcRD"
        Me.tcRD.SelectedIndex = 0
        Me.tcRD.Size = New System.Drawing.Size(1150, 570)
        Me.tcRD.TabIndex = 0
        '
        'tpDeType
        '
        Me.tpDeType.Controls.Add(Me.TableLayoutPanel1)
        Me.tpDeType.Location = New System.Drawing.Point(4, 25)
        Me.tpDeType.Name = "tpDeType"
        Me.tpDeType.Size = New System.Drawing.Size(1142, 541)
        Me.tpDeType.TabIndex = 0
        Me.tpDeType.Text = "Delivery Type"
        Me.tpDeType.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblpttype, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvDeType, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1142, 541)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblpttype
        '
        Me.lblpttype.AutoSize = True
        Me.lblpttype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpttype.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblpttype.Location = New System.Drawing.Point(15, 0)
        Me.lblpttype.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.lblpttype.Name = "lblpttype"
        Me.lblpttype.Size = New System.Drawing.Size(1124, 35)
        Me.lblpttype.TabIndex = 5
        Me.lblpttype.Text = "ประเภทการจัดส่งที่ให้บริการ ทั้งหมด 0 รายการ"
        Me.lblpttype.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvDeType
        '
        Me.dgvDeType.AllowUserToAddRows = False
        Me.dgvDeType.AllowUserToDeleteRows = False
        Me.dgvDeType.AllowUserToResizeRows = False
        Me.dgvDeType.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDeType.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDeType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDeType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDDTYPEID, Me.ColDDTYPENAME, Me.ColStFlag, Me.ColSt, Me.ColDefCost, Me.ColEdit})
        Me.dgvDeType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDeType.Location = New System.Drawing.Point(3, 38)
        Me.dgvDeType.MultiSelect = False
        Me.dgvDeType.Name = "dgvDeType"
        Me.dgvDeType.ReadOnly = True
        Me.dgvDeType.RowHeadersVisible = False
        Me.dgvDeType.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDeType.Size = New System.Drawing.Size(1136, 500)
        Me.dgvDeType.TabIndex = 4
        '
        'ColDDTYPEID
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColDDTYPEID.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColDDTYPEID.HeaderText = ""
        Me.ColDDTYPEID.MinimumWidth = 40
        Me.ColDDTYPEID.Name = "ColDDTYPEID"
        Me.ColDDTYPEID.ReadOnly = True
        Me.ColDDTYPEID.Width = 40
        '
        'ColDDTYPENAME
        '
        Me.ColDDTYPENAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColDDTYPENAME.HeaderText = "Delivery Type"
        Me.ColDDTYPENAME.MinimumWidth = 150
        Me.ColDDTYPENAME.Name = "ColDDTYPENAME"
        Me.ColDDTYPENAME.ReadOnly = True
        '
        'ColStFlag
        '
        Me.ColStFlag.HeaderText = "StatusFlag"
        Me.ColStFlag.Name = "ColStFlag"
        Me.ColStFlag.ReadOnly = True
        Me.ColStFlag.Visible = False
        '
        'ColSt
        '
        Me.ColSt.HeaderText = "Status"
        Me.ColSt.MinimumWidth = 50
        Me.ColSt.Name = "ColSt"
        Me.ColSt.ReadOnly = True
        Me.ColSt.Width = 50
        '
        'ColDefCost
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColDefCost.DefaultCellStyle = DataGridViewCellStyle18
        Me.ColDefCost.HeaderText = "Default Shipping Cost"
        Me.ColDefCost.MinimumWidth = 150
        Me.ColDefCost.Name = "ColDefCost"
        Me.ColDefCost.ReadOnly = True
        Me.ColDefCost.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDefCost.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColDefCost.Visible = False
        Me.ColDefCost.Width = 150
        '
        'ColEdit
        '
        Me.ColEdit.HeaderText = ""
        Me.ColEdit.MinimumWidth = 40
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.ReadOnly = True
        Me.ColEdit.Width = 40
        '
        'tpLoc
        '
        Me.tpLoc.Controls.Add(Me.TableLayoutPanel10)
        Me.tpLoc.Location = New System.Drawing.Point(4, 25)
        Me.tpLoc.Name = "tpLoc"
        Me.tpLoc.Size = New System.Drawing.Size(379, 57)
        Me.tpLoc.TabIndex = 1
        Me.tpLoc.Text = "Location"
        Me.tpLoc.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel11, 0, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 541.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(379, 57)
        Me.TableLayoutPanel10.TabIndex = 2
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Loclb, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.DgvNlocation, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.DgvLocation, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel12, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(373, 51)
        Me.TableLayoutPanel11.TabIndex = 6
        '
        'Loclb
        '
        Me.Loclb.AutoSize = True
        Me.Loclb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Loclb.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Loclb.Location = New System.Drawing.Point(156, 0)
        Me.Loclb.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.Loclb.Name = "Loclb"
        Me.Loclb.Size = New System.Drawing.Size(214, 35)
        Me.Loclb.TabIndex = 5
        Me.Loclb.Text = "สาขาห้องสมุดที่ให้บริการ ทั้งหมด 0 รายการ"
        Me.Loclb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DgvNlocation
        '
        Me.DgvNlocation.AllowUserToAddRows = False
        Me.DgvNlocation.AllowUserToDeleteRows = False
        Me.DgvNlocation.AllowUserToResizeRows = False
        Me.DgvNlocation.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvNlocation.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DgvNlocation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvNlocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNLocID, Me.ColMainLocFlag, Me.ColMainLoc, Me.ColNLocName, Me.ColNLocHome, Me.ColNLocckHome, Me.ColNLocPoint, Me.ColNLocckPoint, Me.ColNLocFile, Me.ColNLocckFile, Me.ColShipping, Me.ColDueDateFlag, Me.ColDueDate, Me.ColLocEdit})
        Me.DgvNlocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvNlocation.Location = New System.Drawing.Point(144, 38)
        Me.DgvNlocation.MultiSelect = False
        Me.DgvNlocation.Name = "DgvNlocation"
        Me.DgvNlocation.ReadOnly = True
        Me.DgvNlocation.RowHeadersVisible = False
        Me.DgvNlocation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvNlocation.Size = New System.Drawing.Size(226, 10)
        Me.DgvNlocation.TabIndex = 7
        '
        'ColNLocID
        '
        Me.ColNLocID.HeaderText = "NlocID"
        Me.ColNLocID.Name = "ColNLocID"
        Me.ColNLocID.ReadOnly = True
        Me.ColNLocID.Visible = False
        '
        'ColMainLocFlag
        '
        Me.ColMainLocFlag.HeaderText = "ColMainLoc"
        Me.ColMainLocFlag.Name = "ColMainLocFlag"
        Me.ColMainLocFlag.ReadOnly = True
        Me.ColMainLocFlag.Visible = False
        '
        'ColMainLoc
        '
        Me.ColMainLoc.HeaderText = ""
        Me.ColMainLoc.MinimumWidth = 40
        Me.ColMainLoc.Name = "ColMainLoc"
        Me.ColMainLoc.ReadOnly = True
        Me.ColMainLoc.Width = 40
        '
        'ColNLocName
        '
        Me.ColNLocName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColNLocName.HeaderText = "Location Name"
        Me.ColNLocName.MinimumWidth = 100
        Me.ColNLocName.Name = "ColNLocName"
        Me.ColNLocName.ReadOnly = True
        '
        'ColNLocHome
        '
        Me.ColNLocHome.HeaderText = "Home Delivery"
        Me.ColNLocHome.MinimumWidth = 65
        Me.ColNLocHome.Name = "ColNLocHome"
        Me.ColNLocHome.ReadOnly = True
        Me.ColNLocHome.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNLocHome.Visible = False
        Me.ColNLocHome.Width = 65
        '
        'ColNLocckHome
        '
        Me.ColNLocckHome.HeaderText = "Home Delivery"
        Me.ColNLocckHome.Name = "ColNLocckHome"
        Me.ColNLocckHome.ReadOnly = True
        '
        'ColNLocPoint
        '
        Me.ColNLocPoint.HeaderText = "Point Delivery"
        Me.ColNLocPoint.MinimumWidth = 65
        Me.ColNLocPoint.Name = "ColNLocPoint"
        Me.ColNLocPoint.ReadOnly = True
        Me.ColNLocPoint.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNLocPoint.Visible = False
        Me.ColNLocPoint.Width = 65
        '
        'ColNLocckPoint
        '
        Me.ColNLocckPoint.HeaderText = "Point Delivery"
        Me.ColNLocckPoint.Name = "ColNLocckPoint"
        Me.ColNLocckPoint.ReadOnly = True
        '
        'ColNLocFile
        '
        Me.ColNLocFile.HeaderText = "File Delivery"
        Me.ColNLocFile.MinimumWidth = 65
        Me.ColNLocFile.Name = "ColNLocFile"
        Me.ColNLocFile.ReadOnly = True
        Me.ColNLocFile.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNLocFile.Visible = False
        Me.ColNLocFile.Width = 65
        '
        'ColNLocckFile
        '
        Me.ColNLocckFile.HeaderText = "File Delivery"
        Me.ColNLocckFile.Name = "ColNLocckFile"
        Me.ColNLocckFile.ReadOnly = True
        '
        'ColShipping
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColShipping.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColShipping.HeaderText = "Shipping Cost"
        Me.ColShipping.Name = "ColShipping"
        Me.ColShipping.ReadOnly = True
        Me.ColShipping.Width = 110
        '
        'ColDueDateFlag
        '
        Me.ColDueDateFlag.HeaderText = "DueDateFlag"
        Me.ColDueDateFlag.Name = "ColDueDateFlag"
        Me.ColDueDateFlag.ReadOnly = True
        Me.ColDueDateFlag.Visible = False
        '
        'ColDueDate
        '
        Me.ColDueDate.HeaderText = "Calculate Due date"
        Me.ColDueDate.Name = "ColDueDate"
        Me.ColDueDate.ReadOnly = True
        '
        'ColLocEdit
        '
        Me.ColLocEdit.HeaderText = ""
        Me.ColLocEdit.MinimumWidth = 40
        Me.ColLocEdit.Name = "ColLocEdit"
        Me.ColLocEdit.ReadOnly = True
        Me.ColLocEdit.Width = 40
        '
        'DgvLocation
        '
        Me.DgvLocation.AllowUserToAddRows = False
        Me.DgvLocation.AllowUserToDeleteRows = False
        Me.DgvLocation.AllowUserToResizeRows = False
        Me.DgvLocation.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLocation.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvLocation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvLocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColLocID, Me.ColLocName})
        Me.DgvLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvLocation.Location = New System.Drawing.Point(3, 38)
        Me.DgvLocation.MultiSelect = False
        Me.DgvLocation.Name = "DgvLocation"
        Me.DgvLocation.ReadOnly = True
        Me.DgvLocation.RowHeadersVisible = False
        Me.DgvLocation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvLocation.Size = New System.Drawing.Size(93, 10)
        Me.DgvLocation.TabIndex = 5
        '
        'ColLocID
        '
        Me.ColLocID.HeaderText = "ColILocD"
        Me.ColLocID.MinimumWidth = 40
        Me.ColLocID.Name = "ColLocID"
        Me.ColLocID.ReadOnly = True
        Me.ColLocID.Visible = False
        Me.ColLocID.Width = 40
        '
        'ColLocName
        '
        Me.ColLocName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColLocName.HeaderText = "Location Name"
        Me.ColLocName.Name = "ColLocName"
        Me.ColLocName.ReadOnly = True
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(102, 38)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 3
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(36, 10)
        Me.TableLayoutPanel12.TabIndex = 8
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.btnLocOut)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.btnLocIn)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, -21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(30, 169)
        Me.Panel3.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.Arrow2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.ImageIndex = 3
        Me.Button2.Location = New System.Drawing.Point(0, 119)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30, 30)
        Me.Button2.TabIndex = 27
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'btnLocOut
        '
        Me.btnLocOut.BackgroundImage = My.Resources.Resources.Arrow3
        Me.btnLocOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLocOut.ImageIndex = 2
        Me.btnLocOut.Location = New System.Drawing.Point(0, 88)
        Me.btnLocOut.Name = "btnLocOut"
        Me.btnLocOut.Size = New System.Drawing.Size(30, 30)
        Me.btnLocOut.TabIndex = 26
        Me.btnLocOut.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackgroundImage = My.Resources.Resources.Arrow5
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button5.Location = New System.Drawing.Point(0, 26)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(30, 30)
        Me.Button5.TabIndex = 25
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'btnLocIn
        '
        Me.btnLocIn.BackgroundImage = My.Resources.Resources.Arrow4
        Me.btnLocIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLocIn.ImageIndex = 0
        Me.btnLocIn.Location = New System.Drawing.Point(0, 57)
        Me.btnLocIn.Name = "btnLocIn"
        Me.btnLocIn.Size = New System.Drawing.Size(30, 30)
        Me.btnLocIn.TabIndex = 24
        Me.btnLocIn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(15, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 35)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "สาขาห้องสมุดทั้งหมด"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpPoint
        '
        Me.tpPoint.Controls.Add(Me.TLPPoint)
        Me.tpPoint.Location = New System.Drawing.Point(4, 25)
        Me.tpPoint.Name = "tpPoint"
        Me.tpPoint.Size = New System.Drawing.Size(379, 57)
        Me.tpPoint.TabIndex = 6
        Me.tpPoint.Text = "Point"
        Me.tpPoint.UseVisualStyleBackColor = True
        '
        'TLPPoint
        '
        Me.TLPPoint.ColumnCount = 1
        Me.TLPPoint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPPoint.Controls.Add(Me.DgvPoint, 0, 3)
        Me.TLPPoint.Controls.Add(Me.lbNotificationPoint, 0, 0)
        Me.TLPPoint.Controls.Add(Me.lbPoint, 0, 1)
        Me.TLPPoint.Controls.Add(Me.TableLayoutPanel14, 0, 2)
        Me.TLPPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPPoint.Location = New System.Drawing.Point(0, 0)
        Me.TLPPoint.Name = "TLPPoint"
        Me.TLPPoint.RowCount = 4
        Me.TLPPoint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TLPPoint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TLPPoint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TLPPoint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPPoint.Size = New System.Drawing.Size(379, 57)
        Me.TLPPoint.TabIndex = 1
        '
        'DgvPoint
        '
        Me.DgvPoint.AllowUserToAddRows = False
        Me.DgvPoint.AllowUserToDeleteRows = False
        Me.DgvPoint.AllowUserToResizeRows = False
        Me.DgvPoint.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPoint.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvPoint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPoint.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColPointID, Me.ColPName, Me.ColTypeID, Me.ColPType, Me.ColPMap, Me.ColStatus, Me.ColPEdit, Me.ColPDel})
        Me.DgvPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvPoint.Location = New System.Drawing.Point(3, 118)
        Me.DgvPoint.MultiSelect = False
        Me.DgvPoint.Name = "DgvPoint"
        Me.DgvPoint.ReadOnly = True
        Me.DgvPoint.RowHeadersVisible = False
        Me.DgvPoint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvPoint.Size = New System.Drawing.Size(373, 1)
        Me.DgvPoint.TabIndex = 4
        '
        'ColNo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColNo.HeaderText = ""
        Me.ColNo.MinimumWidth = 40
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 40
        '
        'ColPointID
        '
        Me.ColPointID.HeaderText = "PointID"
        Me.ColPointID.Name = "ColPointID"
        Me.ColPointID.ReadOnly = True
        Me.ColPointID.Visible = False
        '
        'ColPName
        '
        Me.ColPName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPName.HeaderText = "Name"
        Me.ColPName.Name = "ColPName"
        Me.ColPName.ReadOnly = True
        '
        'ColTypeID
        '
        Me.ColTypeID.HeaderText = "TypeID"
        Me.ColTypeID.Name = "ColTypeID"
        Me.ColTypeID.ReadOnly = True
        Me.ColTypeID.Visible = False
        '
        'ColPType
        '
        Me.ColPType.HeaderText = "Type"
        Me.ColPType.MinimumWidth = 150
        Me.ColPType.Name = "ColPType"
        Me.ColPType.ReadOnly = True
        Me.ColPType.Width = 150
        '
        'ColPMap
        '
        Me.ColPMap.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPMap.HeaderText = "Map (URL)"
        Me.ColPMap.Name = "ColPMap"
        Me.ColPMap.ReadOnly = True
        '
        'ColStatus
        '
        Me.ColStatus.HeaderText = "Status"
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.ReadOnly = True
        Me.ColStatus.Visible = False
        '
        'ColPEdit
        '
        Me.ColPEdit.HeaderText = ""
        Me.ColPEdit.MinimumWidth = 40
        Me.ColPEdit.Name = "ColPEdit"
        Me.ColPEdit.ReadOnly = True
        Me.ColPEdit.Width = 40
        '
        'ColPDel
        '
        Me.ColPDel.HeaderText = ""
        Me.ColPDel.MinimumWidth = 40
        Me.ColPDel.Name = "ColPDel"
        Me.ColPDel.ReadOnly = True
        Me.ColPDel.Width = 40
        '
        'lbNotificationPoint
        '
        Me.lbNotificationPoint.AutoSize = True
        Me.lbNotificationPoint.BackColor = System.Drawing.Color.LemonChiffon
        Me.lbNotificationPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbNotificationPoint.Location = New System.Drawing.Point(3, 0)
        Me.lbNotificationPoint.Name = "lbNotificationPoint"
        Me.lbNotificationPoint.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbNotificationPoint.Size = New System.Drawing.Size(373, 35)
        Me.lbNotificationPoint.TabIndex = 6
        Me.lbNotificationPoint.Text = "ประเภทการจัดส่งแบบ Point ปิดการใช้งาน"
        Me.lbNotificationPoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbPoint
        '
        Me.lbPoint.AutoSize = True
        Me.lbPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbPoint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbPoint.Location = New System.Drawing.Point(15, 35)
        Me.lbPoint.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.lbPoint.Name = "lbPoint"
        Me.lbPoint.Size = New System.Drawing.Size(361, 35)
        Me.lbPoint.TabIndex = 5
        Me.lbPoint.Text = "จุดที่ให้บริการทรัพยากร ทั้งหมด 0 รายการ"
        Me.lbPoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 5
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Panel6, 3, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Panel7, 4, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.tsMenu, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(0, 70)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(379, 45)
        Me.TableLayoutPanel14.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(88, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 45)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "สืบค้น"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.tbxPsearch)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(158, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(179, 39)
        Me.Panel6.TabIndex = 29
        '
        'tbxPsearch
        '
        Me.tbxPsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxPsearch.Location = New System.Drawing.Point(3, 8)
        Me.tbxPsearch.Name = "tbxPsearch"
        Me.tbxPsearch.Size = New System.Drawing.Size(173, 23)
        Me.tbxPsearch.TabIndex = 27
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btPsearch)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(343, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(33, 39)
        Me.Panel7.TabIndex = 30
        '
        'btPsearch
        '
        Me.btPsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btPsearch.BackgroundImage = My.Resources.Resources.FormSearch24
        Me.btPsearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btPsearch.FlatAppearance.BorderSize = 0
        Me.btPsearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPsearch.Location = New System.Drawing.Point(1, 5)
        Me.btPsearch.Name = "btPsearch"
        Me.btPsearch.Size = New System.Drawing.Size(29, 28)
        Me.btPsearch.TabIndex = 26
        Me.btPsearch.UseVisualStyleBackColor = True
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.BackColor = System.Drawing.Color.White
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsMenu.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAddPoint})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(10, 0, 1, 0)
        Me.tsMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsMenu.Size = New System.Drawing.Size(72, 45)
        Me.tsMenu.TabIndex = 33
        Me.tsMenu.Text = "ToolStrip1"
        '
        'btAddPoint
        '
        Me.btAddPoint.AutoSize = False
        Me.btAddPoint.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btAddPoint.ForeColor = System.Drawing.Color.DimGray
        Me.btAddPoint.Image = My.Resources.Resources.Add32
        Me.btAddPoint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddPoint.Name = "btAddPoint"
        Me.btAddPoint.Size = New System.Drawing.Size(29, 41)
        Me.btAddPoint.Text = "เพิ่ม"
        Me.btAddPoint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tpLinkpoint
        '
        Me.tpLinkpoint.Controls.Add(Me.TLPPointLink)
        Me.tpLinkpoint.Location = New System.Drawing.Point(4, 25)
        Me.tpLinkpoint.Name = "tpLinkpoint"
        Me.tpLinkpoint.Size = New System.Drawing.Size(379, 57)
        Me.tpLinkpoint.TabIndex = 7
        Me.tpLinkpoint.Text = "Link Point"
        Me.tpLinkpoint.UseVisualStyleBackColor = True
        '
        'TLPPointLink
        '
        Me.TLPPointLink.ColumnCount = 1
        Me.TLPPointLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPPointLink.Controls.Add(Me.lbNotificationPointLINK, 0, 0)
        Me.TLPPointLink.Controls.Add(Me.TableLayoutPanel16, 0, 1)
        Me.TLPPointLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPPointLink.Location = New System.Drawing.Point(0, 0)
        Me.TLPPointLink.Name = "TLPPointLink"
        Me.TLPPointLink.RowCount = 2
        Me.TLPPointLink.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TLPPointLink.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPPointLink.Size = New System.Drawing.Size(379, 57)
        Me.TLPPointLink.TabIndex = 2
        '
        'lbNotificationPointLINK
        '
        Me.lbNotificationPointLINK.AutoSize = True
        Me.lbNotificationPointLINK.BackColor = System.Drawing.Color.LemonChiffon
        Me.lbNotificationPointLINK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbNotificationPointLINK.Location = New System.Drawing.Point(3, 0)
        Me.lbNotificationPointLINK.Name = "lbNotificationPointLINK"
        Me.lbNotificationPointLINK.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbNotificationPointLINK.Size = New System.Drawing.Size(373, 35)
        Me.lbNotificationPointLINK.TabIndex = 6
        Me.lbNotificationPointLINK.Text = "ประเภทการจัดส่งแบบ Point ปิดการใช้งาน"
        Me.lbNotificationPointLINK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 3
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.81167!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 77.18833!))
        Me.TableLayoutPanel16.Controls.Add(Me.DgvPointlink, 2, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.lbLP, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.TableLayoutPanel15, 2, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.DgvLocationPoint, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Panel5, 1, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 38)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 3
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(373, 16)
        Me.TableLayoutPanel16.TabIndex = 8
        '
        'DgvPointlink
        '
        Me.DgvPointlink.AllowUserToAddRows = False
        Me.DgvPointlink.AllowUserToDeleteRows = False
        Me.DgvPointlink.AllowUserToResizeRows = False
        Me.DgvPointlink.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvPointlink.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPointlink.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DgvPointlink.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPointlink.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPLID, Me.ColPLStatus, Me.ColPLName, Me.ColPLTypeID, Me.ColPLTypename, Me.ColPLdayofweekID, Me.ColPLdayofweek, Me.ColPLEdit, Me.ColPLDel})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPointlink.DefaultCellStyle = DataGridViewCellStyle14
        Me.DgvPointlink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvPointlink.Location = New System.Drawing.Point(91, 83)
        Me.DgvPointlink.MultiSelect = False
        Me.DgvPointlink.Name = "DgvPointlink"
        Me.DgvPointlink.ReadOnly = True
        Me.DgvPointlink.RowHeadersVisible = False
        Me.DgvPointlink.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvPointlink.Size = New System.Drawing.Size(279, 1)
        Me.DgvPointlink.TabIndex = 11
        '
        'ColPLID
        '
        Me.ColPLID.HeaderText = "ID"
        Me.ColPLID.Name = "ColPLID"
        Me.ColPLID.ReadOnly = True
        Me.ColPLID.Visible = False
        '
        'ColPLStatus
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle46.NullValue = CType(resources.GetObject("DataGridViewCellStyle10.NullValue"), Object)
        Me.ColPLStatus.DefaultCellStyle = DataGridViewCellStyle46
        Me.ColPLStatus.HeaderText = "Status"
        Me.ColPLStatus.MinimumWidth = 50
        Me.ColPLStatus.Name = "ColPLStatus"
        Me.ColPLStatus.ReadOnly = True
        Me.ColPLStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPLStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPLStatus.Width = 50
        '
        'ColPLName
        '
        Me.ColPLName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPLName.HeaderText = "Name"
        Me.ColPLName.MinimumWidth = 50
        Me.ColPLName.Name = "ColPLName"
        Me.ColPLName.ReadOnly = True
        '
        'ColPLTypeID
        '
        Me.ColPLTypeID.HeaderText = "TypeID"
        Me.ColPLTypeID.Name = "ColPLTypeID"
        Me.ColPLTypeID.ReadOnly = True
        Me.ColPLTypeID.Visible = False
        '
        'ColPLTypename
        '
        Me.ColPLTypename.HeaderText = "Type"
        Me.ColPLTypename.MinimumWidth = 150
        Me.ColPLTypename.Name = "ColPLTypename"
        Me.ColPLTypename.ReadOnly = True
        Me.ColPLTypename.Width = 150
        '
        'ColPLdayofweekID
        '
        Me.ColPLdayofweekID.HeaderText = "dayofweekID"
        Me.ColPLdayofweekID.Name = "ColPLdayofweekID"
        Me.ColPLdayofweekID.ReadOnly = True
        Me.ColPLdayofweekID.Visible = False
        '
        'ColPLdayofweek
        '
        Me.ColPLdayofweek.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPLdayofweek.HeaderText = "Day of Week"
        Me.ColPLdayofweek.MinimumWidth = 50
        Me.ColPLdayofweek.Name = "ColPLdayofweek"
        Me.ColPLdayofweek.ReadOnly = True
        '
        'ColPLEdit
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle47.NullValue = CType(resources.GetObject("DataGridViewCellStyle11.NullValue"), Object)
        Me.ColPLEdit.DefaultCellStyle = DataGridViewCellStyle47
        Me.ColPLEdit.HeaderText = ""
        Me.ColPLEdit.MinimumWidth = 40
        Me.ColPLEdit.Name = "ColPLEdit"
        Me.ColPLEdit.ReadOnly = True
        Me.ColPLEdit.Width = 40
        '
        'ColPLDel
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle17.NullValue = CType(resources.GetObject("DataGridViewCellStyle12.NullValue"), Object)
        Me.ColPLDel.DefaultCellStyle = DataGridViewCellStyle17
        Me.ColPLDel.HeaderText = ""
        Me.ColPLDel.MinimumWidth = 40
        Me.ColPLDel.Name = "ColPLDel"
        Me.ColPLDel.ReadOnly = True
        Me.ColPLDel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPLDel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPLDel.Width = 40
        '
        'lbLP
        '
        Me.lbLP.AutoSize = True
        Me.lbLP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbLP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbLP.Location = New System.Drawing.Point(103, 0)
        Me.lbLP.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.lbLP.Name = "lbLP"
        Me.lbLP.Size = New System.Drawing.Size(267, 35)
        Me.lbLP.TabIndex = 5
        Me.lbLP.Text = "จุดที่ให้บริการทรัพยากร ทั้งหมด 0 รายการ"
        Me.lbLP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 6
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.tbLPAdd, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label7, 3, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Panel4, 4, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Panel8, 5, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(91, 38)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(272, 39)
        Me.TableLayoutPanel15.TabIndex = 7
        '
        'tbLPAdd
        '
        Me.tbLPAdd.AutoSize = False
        Me.tbLPAdd.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel15.SetColumnSpan(Me.tbLPAdd, 2)
        Me.tbLPAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbLPAdd.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tbLPAdd.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbLPAdd.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tbLPAdd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.tbLPAdd.Location = New System.Drawing.Point(0, 0)
        Me.tbLPAdd.Name = "tbLPAdd"
        Me.tbLPAdd.Padding = New System.Windows.Forms.Padding(10, 0, 1, 0)
        Me.tbLPAdd.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tbLPAdd.Size = New System.Drawing.Size(70, 39)
        Me.tbLPAdd.TabIndex = 34
        Me.tbLPAdd.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripButton1.Image = My.Resources.Resources.Add32
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(29, 41)
        Me.ToolStripButton1.Text = "เพิ่ม"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(-19, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 39)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "สืบค้น"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.tbxLPSearch)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(51, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(183, 33)
        Me.Panel4.TabIndex = 29
        '
        'tbxLPSearch
        '
        Me.tbxLPSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxLPSearch.Location = New System.Drawing.Point(3, 5)
        Me.tbxLPSearch.Name = "tbxLPSearch"
        Me.tbxLPSearch.Size = New System.Drawing.Size(177, 23)
        Me.tbxLPSearch.TabIndex = 27
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btLPSearch)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(240, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(29, 33)
        Me.Panel8.TabIndex = 35
        '
        'btLPSearch
        '
        Me.btLPSearch.BackgroundImage = My.Resources.Resources.FormSearch24
        Me.btLPSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btLPSearch.FlatAppearance.BorderSize = 0
        Me.btLPSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btLPSearch.Location = New System.Drawing.Point(0, 2)
        Me.btLPSearch.Name = "btLPSearch"
        Me.btLPSearch.Size = New System.Drawing.Size(29, 28)
        Me.btLPSearch.TabIndex = 26
        Me.btLPSearch.UseVisualStyleBackColor = True
        '
        'DgvLocationPoint
        '
        Me.DgvLocationPoint.AllowUserToAddRows = False
        Me.DgvLocationPoint.AllowUserToDeleteRows = False
        Me.DgvLocationPoint.AllowUserToResizeRows = False
        Me.DgvLocationPoint.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLocationPoint.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DgvLocationPoint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvLocationPoint.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPLocationID, Me.ColPLocationName})
        Me.DgvLocationPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvLocationPoint.Location = New System.Drawing.Point(3, 38)
        Me.DgvLocationPoint.MultiSelect = False
        Me.DgvLocationPoint.Name = "DgvLocationPoint"
        Me.DgvLocationPoint.ReadOnly = True
        Me.DgvLocationPoint.RowHeadersVisible = False
        Me.TableLayoutPanel16.SetRowSpan(Me.DgvLocationPoint, 2)
        Me.DgvLocationPoint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvLocationPoint.Size = New System.Drawing.Size(77, 1)
        Me.DgvLocationPoint.TabIndex = 9
        '
        'ColPLocationID
        '
        Me.ColPLocationID.HeaderText = "ColILocD"
        Me.ColPLocationID.MinimumWidth = 40
        Me.ColPLocationID.Name = "ColPLocationID"
        Me.ColPLocationID.ReadOnly = True
        Me.ColPLocationID.Visible = False
        Me.ColPLocationID.Width = 40
        '
        'ColPLocationName
        '
        Me.ColPLocationName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPLocationName.HeaderText = "Location Name"
        Me.ColPLocationName.Name = "ColPLocationName"
        Me.ColPLocationName.ReadOnly = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightGray
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(86, 38)
        Me.Panel5.Name = "Panel5"
        Me.TableLayoutPanel16.SetRowSpan(Me.Panel5, 2)
        Me.Panel5.Size = New System.Drawing.Size(1, 1)
        Me.Panel5.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(10, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 35)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "สาขาห้องสมุดที่ให้บริการ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpCollec
        '
        Me.tpCollec.Controls.Add(Me.TableLayoutPanel13)
        Me.tpCollec.Location = New System.Drawing.Point(4, 25)
        Me.tpCollec.Name = "tpCollec"
        Me.tpCollec.Size = New System.Drawing.Size(1142, 541)
        Me.tpCollec.TabIndex = 8
        Me.tpCollec.Text = "Collection"
        Me.tpCollec.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 3
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lbCollec, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.DgvsetCollec, 2, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.DgvCollec, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel17, 1, 1)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(1142, 541)
        Me.TableLayoutPanel13.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(15, 0)
        Me.Label4.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(312, 35)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "คอลเลกชันทั้งหมด"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCollec
        '
        Me.lbCollec.AutoSize = True
        Me.lbCollec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbCollec.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbCollec.Location = New System.Drawing.Point(387, 0)
        Me.lbCollec.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.lbCollec.Name = "lbCollec"
        Me.lbCollec.Size = New System.Drawing.Size(752, 35)
        Me.lbCollec.TabIndex = 5
        Me.lbCollec.Text = "คอลเลกชันที่ให้บริการ ทั้งหมด 0 รายการ"
        Me.lbCollec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DgvsetCollec
        '
        Me.DgvsetCollec.AllowUserToAddRows = False
        Me.DgvsetCollec.AllowUserToDeleteRows = False
        Me.DgvsetCollec.AllowUserToResizeRows = False
        Me.DgvsetCollec.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvsetCollec.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.DgvsetCollec.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvsetCollec.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.setCollecID, Me.setCollecName})
        Me.DgvsetCollec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvsetCollec.Location = New System.Drawing.Point(375, 38)
        Me.DgvsetCollec.MultiSelect = False
        Me.DgvsetCollec.Name = "DgvsetCollec"
        Me.DgvsetCollec.ReadOnly = True
        Me.DgvsetCollec.RowHeadersVisible = False
        Me.DgvsetCollec.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvsetCollec.Size = New System.Drawing.Size(764, 500)
        Me.DgvsetCollec.TabIndex = 7
        '
        'setCollecID
        '
        Me.setCollecID.HeaderText = "CollecID"
        Me.setCollecID.Name = "setCollecID"
        Me.setCollecID.ReadOnly = True
        Me.setCollecID.Visible = False
        '
        'setCollecName
        '
        Me.setCollecName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.setCollecName.HeaderText = "Name"
        Me.setCollecName.Name = "setCollecName"
        Me.setCollecName.ReadOnly = True
        '
        'DgvCollec
        '
        Me.DgvCollec.AllowUserToAddRows = False
        Me.DgvCollec.AllowUserToDeleteRows = False
        Me.DgvCollec.AllowUserToResizeRows = False
        Me.DgvCollec.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCollec.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.DgvCollec.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCollec.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CollecID, Me.CollecName})
        Me.DgvCollec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvCollec.Location = New System.Drawing.Point(3, 38)
        Me.DgvCollec.MultiSelect = False
        Me.DgvCollec.Name = "DgvCollec"
        Me.DgvCollec.ReadOnly = True
        Me.DgvCollec.RowHeadersVisible = False
        Me.DgvCollec.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvCollec.Size = New System.Drawing.Size(324, 500)
        Me.DgvCollec.TabIndex = 5
        '
        'CollecID
        '
        Me.CollecID.HeaderText = "CollecID"
        Me.CollecID.MinimumWidth = 40
        Me.CollecID.Name = "CollecID"
        Me.CollecID.ReadOnly = True
        Me.CollecID.Visible = False
        Me.CollecID.Width = 40
        '
        'CollecName
        '
        Me.CollecName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CollecName.HeaderText = "Name"
        Me.CollecName.Name = "CollecName"
        Me.CollecName.ReadOnly = True
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.Panel9, 0, 1)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(333, 38)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 3
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(36, 500)
        Me.TableLayoutPanel17.TabIndex = 8
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Button4)
        Me.Panel9.Controls.Add(Me.btnCollecOut)
        Me.Panel9.Controls.Add(Me.Button7)
        Me.Panel9.Controls.Add(Me.btnCollecIn)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(3, 51)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(30, 169)
        Me.Panel9.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.BackgroundImage = My.Resources.Resources.Arrow2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button4.ImageIndex = 3
        Me.Button4.Location = New System.Drawing.Point(0, 119)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(30, 30)
        Me.Button4.TabIndex = 27
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'btnCollecOut
        '
        Me.btnCollecOut.BackgroundImage = My.Resources.Resources.Arrow3
        Me.btnCollecOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCollecOut.ImageIndex = 2
        Me.btnCollecOut.Location = New System.Drawing.Point(0, 88)
        Me.btnCollecOut.Name = "btnCollecOut"
        Me.btnCollecOut.Size = New System.Drawing.Size(30, 30)
        Me.btnCollecOut.TabIndex = 26
        Me.btnCollecOut.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.BackgroundImage = My.Resources.Resources.Arrow5
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button7.Location = New System.Drawing.Point(0, 26)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(30, 30)
        Me.Button7.TabIndex = 25
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'btnCollecIn
        '
        Me.btnCollecIn.BackgroundImage = My.Resources.Resources.Arrow4
        Me.btnCollecIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCollecIn.ImageIndex = 0
        Me.btnCollecIn.Location = New System.Drawing.Point(0, 57)
        Me.btnCollecIn.Name = "btnCollecIn"
        Me.btnCollecIn.Size = New System.Drawing.Size(30, 30)
        Me.btnCollecIn.TabIndex = 24
        Me.btnCollecIn.UseVisualStyleBackColor = True
        '
        'tpReqType
        '
        Me.tpReqType.Controls.Add(Me.TableLayoutPanel2)
        Me.tpReqType.Location = New System.Drawing.Point(4, 25)
        Me.tpReqType.Name = "tpReqType"
        Me.tpReqType.Size = New System.Drawing.Size(379, 57)
        Me.tpReqType.TabIndex = 2
        Me.tpReqType.Text = "Request Type"
        Me.tpReqType.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LRequestType, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dgvReqType, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(379, 57)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'LRequestType
        '
        Me.LRequestType.AutoSize = True
        Me.LRequestType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LRequestType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LRequestType.Location = New System.Drawing.Point(15, 0)
        Me.LRequestType.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.LRequestType.Name = "LRequestType"
        Me.LRequestType.Size = New System.Drawing.Size(361, 35)
        Me.LRequestType.TabIndex = 5
        Me.LRequestType.Text = "ประเภทการขอร้องที่ให้บริการ ทั้งหมด 0 รายการ"
        Me.LRequestType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvReqType
        '
        Me.dgvReqType.AllowUserToAddRows = False
        Me.dgvReqType.AllowUserToDeleteRows = False
        Me.dgvReqType.AllowUserToResizeRows = False
        Me.dgvReqType.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReqType.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvReqType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReqType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColReqID, Me.ColReqType, Me.ColReqSuFlag, Me.ColReqSu, Me.ColCostR, Me.ColMaxTcost, Me.ColReqEdit, Me.ColReqDesc, Me.ColAgr})
        Me.dgvReqType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReqType.Location = New System.Drawing.Point(3, 38)
        Me.dgvReqType.MultiSelect = False
        Me.dgvReqType.Name = "dgvReqType"
        Me.dgvReqType.ReadOnly = True
        Me.dgvReqType.RowHeadersVisible = False
        Me.dgvReqType.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReqType.Size = New System.Drawing.Size(373, 16)
        Me.dgvReqType.TabIndex = 4
        '
        'ColReqID
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColReqID.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColReqID.HeaderText = ""
        Me.ColReqID.MinimumWidth = 40
        Me.ColReqID.Name = "ColReqID"
        Me.ColReqID.ReadOnly = True
        Me.ColReqID.Width = 40
        '
        'ColReqType
        '
        Me.ColReqType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColReqType.HeaderText = "Type Name"
        Me.ColReqType.Name = "ColReqType"
        Me.ColReqType.ReadOnly = True
        '
        'ColReqSuFlag
        '
        Me.ColReqSuFlag.HeaderText = "StatusFlag"
        Me.ColReqSuFlag.Name = "ColReqSuFlag"
        Me.ColReqSuFlag.ReadOnly = True
        Me.ColReqSuFlag.Visible = False
        '
        'ColReqSu
        '
        Me.ColReqSu.HeaderText = "Status"
        Me.ColReqSu.MinimumWidth = 50
        Me.ColReqSu.Name = "ColReqSu"
        Me.ColReqSu.ReadOnly = True
        Me.ColReqSu.Width = 50
        '
        'ColCostR
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCostR.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColCostR.HeaderText = "Cost Rate"
        Me.ColCostR.MinimumWidth = 100
        Me.ColCostR.Name = "ColCostR"
        Me.ColCostR.ReadOnly = True
        Me.ColCostR.Width = 150
        '
        'ColMaxTcost
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColMaxTcost.DefaultCellStyle = DataGridViewCellStyle13
        Me.ColMaxTcost.HeaderText = "Max Total Cost"
        Me.ColMaxTcost.MinimumWidth = 100
        Me.ColMaxTcost.Name = "ColMaxTcost"
        Me.ColMaxTcost.ReadOnly = True
        Me.ColMaxTcost.Width = 150
        '
        'ColReqEdit
        '
        Me.ColReqEdit.HeaderText = ""
        Me.ColReqEdit.MinimumWidth = 40
        Me.ColReqEdit.Name = "ColReqEdit"
        Me.ColReqEdit.ReadOnly = True
        Me.ColReqEdit.Width = 40
        '
        'ColReqDesc
        '
        Me.ColReqDesc.HeaderText = "Desc"
        Me.ColReqDesc.Name = "ColReqDesc"
        Me.ColReqDesc.ReadOnly = True
        Me.ColReqDesc.Visible = False
        '
        'ColAgr
        '
        Me.ColAgr.HeaderText = "Agr"
        Me.ColAgr.Name = "ColAgr"
        Me.ColAgr.ReadOnly = True
        Me.ColAgr.Visible = False
        '
        'tpItClass
        '
        Me.tpItClass.Controls.Add(Me.TableLayoutPanel4)
        Me.tpItClass.Location = New System.Drawing.Point(4, 25)
        Me.tpItClass.Name = "tpItClass"
        Me.tpItClass.Size = New System.Drawing.Size(379, 57)
        Me.tpItClass.TabIndex = 3
        Me.tpItClass.Text = "Item Class"
        Me.tpItClass.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 541.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(379, 57)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblItemClass, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.DgvNIC, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.DgvIC, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 1, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(373, 51)
        Me.TableLayoutPanel5.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(15, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 35)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "ประเภททรัพยากรทั้งหมด"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemClass
        '
        Me.lblItemClass.AutoSize = True
        Me.lblItemClass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemClass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblItemClass.Location = New System.Drawing.Point(156, 0)
        Me.lblItemClass.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.lblItemClass.Name = "lblItemClass"
        Me.lblItemClass.Size = New System.Drawing.Size(214, 35)
        Me.lblItemClass.TabIndex = 5
        Me.lblItemClass.Text = "ประเภททรัพยากรที่ให้บริการ ทั้งหมด 0 รายการ"
        Me.lblItemClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DgvNIC
        '
        Me.DgvNIC.AllowUserToAddRows = False
        Me.DgvNIC.AllowUserToDeleteRows = False
        Me.DgvNIC.AllowUserToResizeRows = False
        Me.DgvNIC.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle50.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvNIC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle50
        Me.DgvNIC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvNIC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNICID, Me.ColNICNAME, Me.ColNICREALITEMFLAG, Me.ColckNICREALITEMFLAG, Me.ColNICCOPYFLAG, Me.ColckNICCOPYFLAG, Me.ColNICFILEFLAG, Me.ColckNICFILEFLAG})
        Me.DgvNIC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvNIC.Location = New System.Drawing.Point(144, 38)
        Me.DgvNIC.MultiSelect = False
        Me.DgvNIC.Name = "DgvNIC"
        Me.DgvNIC.ReadOnly = True
        Me.DgvNIC.RowHeadersVisible = False
        Me.DgvNIC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvNIC.Size = New System.Drawing.Size(226, 10)
        Me.DgvNIC.TabIndex = 7
        '
        'ColNICID
        '
        Me.ColNICID.HeaderText = "NICID"
        Me.ColNICID.Name = "ColNICID"
        Me.ColNICID.ReadOnly = True
        Me.ColNICID.Visible = False
        '
        'ColNICNAME
        '
        Me.ColNICNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColNICNAME.HeaderText = "Name"
        Me.ColNICNAME.Name = "ColNICNAME"
        Me.ColNICNAME.ReadOnly = True
        '
        'ColNICREALITEMFLAG
        '
        Me.ColNICREALITEMFLAG.HeaderText = "REALITEM"
        Me.ColNICREALITEMFLAG.MinimumWidth = 65
        Me.ColNICREALITEMFLAG.Name = "ColNICREALITEMFLAG"
        Me.ColNICREALITEMFLAG.ReadOnly = True
        Me.ColNICREALITEMFLAG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNICREALITEMFLAG.Visible = False
        Me.ColNICREALITEMFLAG.Width = 65
        '
        'ColckNICREALITEMFLAG
        '
        Me.ColckNICREALITEMFLAG.HeaderText = "Real Item"
        Me.ColckNICREALITEMFLAG.Name = "ColckNICREALITEMFLAG"
        Me.ColckNICREALITEMFLAG.ReadOnly = True
        '
        'ColNICCOPYFLAG
        '
        Me.ColNICCOPYFLAG.HeaderText = "COPY"
        Me.ColNICCOPYFLAG.MinimumWidth = 65
        Me.ColNICCOPYFLAG.Name = "ColNICCOPYFLAG"
        Me.ColNICCOPYFLAG.ReadOnly = True
        Me.ColNICCOPYFLAG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNICCOPYFLAG.Visible = False
        Me.ColNICCOPYFLAG.Width = 65
        '
        'ColckNICCOPYFLAG
        '
        Me.ColckNICCOPYFLAG.HeaderText = "Copy"
        Me.ColckNICCOPYFLAG.Name = "ColckNICCOPYFLAG"
        Me.ColckNICCOPYFLAG.ReadOnly = True
        '
        'ColNICFILEFLAG
        '
        Me.ColNICFILEFLAG.HeaderText = "FILE"
        Me.ColNICFILEFLAG.MinimumWidth = 65
        Me.ColNICFILEFLAG.Name = "ColNICFILEFLAG"
        Me.ColNICFILEFLAG.ReadOnly = True
        Me.ColNICFILEFLAG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNICFILEFLAG.Visible = False
        Me.ColNICFILEFLAG.Width = 65
        '
        'ColckNICFILEFLAG
        '
        Me.ColckNICFILEFLAG.HeaderText = "File"
        Me.ColckNICFILEFLAG.Name = "ColckNICFILEFLAG"
        Me.ColckNICFILEFLAG.ReadOnly = True
        '
        'DgvIC
        '
        Me.DgvIC.AllowUserToAddRows = False
        Me.DgvIC.AllowUserToDeleteRows = False
        Me.DgvIC.AllowUserToResizeRows = False
        Me.DgvIC.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvIC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.DgvIC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvIC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColICID, Me.ColICName})
        Me.DgvIC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvIC.Location = New System.Drawing.Point(3, 38)
        Me.DgvIC.MultiSelect = False
        Me.DgvIC.Name = "DgvIC"
        Me.DgvIC.ReadOnly = True
        Me.DgvIC.RowHeadersVisible = False
        Me.DgvIC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvIC.Size = New System.Drawing.Size(93, 10)
        Me.DgvIC.TabIndex = 5
        '
        'ColICID
        '
        Me.ColICID.HeaderText = "ColICID"
        Me.ColICID.MinimumWidth = 40
        Me.ColICID.Name = "ColICID"
        Me.ColICID.ReadOnly = True
        Me.ColICID.Visible = False
        Me.ColICID.Width = 40
        '
        'ColICName
        '
        Me.ColICName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColICName.HeaderText = "Name"
        Me.ColICName.Name = "ColICName"
        Me.ColICName.ReadOnly = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(102, 38)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(36, 10)
        Me.TableLayoutPanel6.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnICOutAll)
        Me.Panel1.Controls.Add(Me.btnICOut)
        Me.Panel1.Controls.Add(Me.btnICInAll)
        Me.Panel1.Controls.Add(Me.btnICIn)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, -21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(30, 169)
        Me.Panel1.TabIndex = 0
        '
        'btnICOutAll
        '
        Me.btnICOutAll.BackgroundImage = My.Resources.Resources.Arrow2
        Me.btnICOutAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnICOutAll.ImageIndex = 3
        Me.btnICOutAll.Location = New System.Drawing.Point(0, 119)
        Me.btnICOutAll.Name = "btnICOutAll"
        Me.btnICOutAll.Size = New System.Drawing.Size(30, 30)
        Me.btnICOutAll.TabIndex = 27
        Me.btnICOutAll.UseVisualStyleBackColor = True
        Me.btnICOutAll.Visible = False
        '
        'btnICOut
        '
        Me.btnICOut.BackgroundImage = My.Resources.Resources.Arrow3
        Me.btnICOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnICOut.ImageIndex = 2
        Me.btnICOut.Location = New System.Drawing.Point(0, 88)
        Me.btnICOut.Name = "btnICOut"
        Me.btnICOut.Size = New System.Drawing.Size(30, 30)
        Me.btnICOut.TabIndex = 26
        Me.btnICOut.UseVisualStyleBackColor = True
        '
        'btnICInAll
        '
        Me.btnICInAll.BackgroundImage = My.Resources.Resources.Arrow5
        Me.btnICInAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnICInAll.Location = New System.Drawing.Point(0, 26)
        Me.btnICInAll.Name = "btnICInAll"
        Me.btnICInAll.Size = New System.Drawing.Size(30, 30)
        Me.btnICInAll.TabIndex = 25
        Me.btnICInAll.UseVisualStyleBackColor = True
        Me.btnICInAll.Visible = False
        '
        'btnICIn
        '
        Me.btnICIn.BackgroundImage = My.Resources.Resources.Arrow4
        Me.btnICIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnICIn.ImageIndex = 0
        Me.btnICIn.Location = New System.Drawing.Point(0, 57)
        Me.btnICIn.Name = "btnICIn"
        Me.btnICIn.Size = New System.Drawing.Size(30, 30)
        Me.btnICIn.TabIndex = 24
        Me.btnICIn.UseVisualStyleBackColor = True
        '
        'tpPatType
        '
        Me.tpPatType.Controls.Add(Me.TableLayoutPanel7)
        Me.tpPatType.Location = New System.Drawing.Point(4, 25)
        Me.tpPatType.Name = "tpPatType"
        Me.tpPatType.Size = New System.Drawing.Size(379, 57)
        Me.tpPatType.TabIndex = 4
        Me.tpPatType.Text = "Patron Type"
        Me.tpPatType.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 541.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(379, 57)
        Me.TableLayoutPanel7.TabIndex = 2
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblPaType, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.DgvNPaType, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.DgvPaType, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 1, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(373, 51)
        Me.TableLayoutPanel8.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(15, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 35)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "ประเภทสมาชิกทั้งหมด"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPaType
        '
        Me.lblPaType.AutoSize = True
        Me.lblPaType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPaType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPaType.Location = New System.Drawing.Point(156, 0)
        Me.lblPaType.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.lblPaType.Name = "lblPaType"
        Me.lblPaType.Size = New System.Drawing.Size(214, 35)
        Me.lblPaType.TabIndex = 5
        Me.lblPaType.Text = "ประเภทสมาชิกที่ให้บริการ ทั้งหมด 0 รายการ"
        Me.lblPaType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DgvNPaType
        '
        Me.DgvNPaType.AllowUserToAddRows = False
        Me.DgvNPaType.AllowUserToDeleteRows = False
        Me.DgvNPaType.AllowUserToResizeRows = False
        Me.DgvNPaType.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvNPaType.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.DgvNPaType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvNPaType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNPatypeID, Me.ColNPatypeName})
        Me.DgvNPaType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvNPaType.Location = New System.Drawing.Point(144, 38)
        Me.DgvNPaType.MultiSelect = False
        Me.DgvNPaType.Name = "DgvNPaType"
        Me.DgvNPaType.ReadOnly = True
        Me.DgvNPaType.RowHeadersVisible = False
        Me.DgvNPaType.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvNPaType.Size = New System.Drawing.Size(226, 10)
        Me.DgvNPaType.TabIndex = 7
        '
        'ColNPatypeID
        '
        Me.ColNPatypeID.HeaderText = "NPatypeID"
        Me.ColNPatypeID.Name = "ColNPatypeID"
        Me.ColNPatypeID.ReadOnly = True
        Me.ColNPatypeID.Visible = False
        '
        'ColNPatypeName
        '
        Me.ColNPatypeName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColNPatypeName.HeaderText = "Name"
        Me.ColNPatypeName.Name = "ColNPatypeName"
        Me.ColNPatypeName.ReadOnly = True
        '
        'DgvPaType
        '
        Me.DgvPaType.AllowUserToAddRows = False
        Me.DgvPaType.AllowUserToDeleteRows = False
        Me.DgvPaType.AllowUserToResizeRows = False
        Me.DgvPaType.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPaType.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.DgvPaType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPaType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPatypeID, Me.ColPatypeName})
        Me.DgvPaType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvPaType.Location = New System.Drawing.Point(3, 38)
        Me.DgvPaType.MultiSelect = False
        Me.DgvPaType.Name = "DgvPaType"
        Me.DgvPaType.ReadOnly = True
        Me.DgvPaType.RowHeadersVisible = False
        Me.DgvPaType.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvPaType.Size = New System.Drawing.Size(93, 10)
        Me.DgvPaType.TabIndex = 5
        '
        'ColPatypeID
        '
        Me.ColPatypeID.HeaderText = "PatypeID"
        Me.ColPatypeID.MinimumWidth = 40
        Me.ColPatypeID.Name = "ColPatypeID"
        Me.ColPatypeID.ReadOnly = True
        Me.ColPatypeID.Visible = False
        Me.ColPatypeID.Width = 40
        '
        'ColPatypeName
        '
        Me.ColPatypeName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPatypeName.HeaderText = "Name"
        Me.ColPatypeName.Name = "ColPatypeName"
        Me.ColPatypeName.ReadOnly = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(102, 38)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 3
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(36, 10)
        Me.TableLayoutPanel9.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.btnPaTypeOut)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.btnPaTypeIn)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, -21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(30, 169)
        Me.Panel2.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.Arrow2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.ImageIndex = 3
        Me.Button1.Location = New System.Drawing.Point(0, 119)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 30)
        Me.Button1.TabIndex = 27
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnPaTypeOut
        '
        Me.btnPaTypeOut.BackgroundImage = My.Resources.Resources.Arrow3
        Me.btnPaTypeOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPaTypeOut.ImageIndex = 2
        Me.btnPaTypeOut.Location = New System.Drawing.Point(0, 88)
        Me.btnPaTypeOut.Name = "btnPaTypeOut"
        Me.btnPaTypeOut.Size = New System.Drawing.Size(30, 30)
        Me.btnPaTypeOut.TabIndex = 26
        Me.btnPaTypeOut.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackgroundImage = My.Resources.Resources.Arrow5
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button3.Location = New System.Drawing.Point(0, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(30, 30)
        Me.Button3.TabIndex = 25
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'btnPaTypeIn
        '
        Me.btnPaTypeIn.BackgroundImage = My.Resources.Resources.Arrow4
        Me.btnPaTypeIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPaTypeIn.ImageIndex = 0
        Me.btnPaTypeIn.Location = New System.Drawing.Point(0, 57)
        Me.btnPaTypeIn.Name = "btnPaTypeIn"
        Me.btnPaTypeIn.Size = New System.Drawing.Size(30, 30)
        Me.btnPaTypeIn.TabIndex = 24
        Me.btnPaTypeIn.UseVisualStyleBackColor = True
        '
        'tpLogCo
        '
        Me.tpLogCo.Controls.Add(Me.TableLayoutPanel3)
        Me.tpLogCo.Location = New System.Drawing.Point(4, 25)
        Me.tpLogCo.Name = "tpLogCo"
        Me.tpLogCo.Size = New System.Drawing.Size(379, 57)
        Me.tpLogCo.TabIndex = 5
        Me.tpLogCo.Text = "Logistic Company"
        Me.tpLogCo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.dgvLogCo, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblLoc, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TsLogCo, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(379, 57)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'dgvLogCo
        '
        Me.dgvLogCo.AllowUserToAddRows = False
        Me.dgvLogCo.AllowUserToDeleteRows = False
        Me.dgvLogCo.AllowUserToResizeRows = False
        Me.dgvLogCo.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLogCo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.dgvLogCo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLogCo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColLogCoNo, Me.ColLOGISTICCOMPID, Me.ColLOGISTICCOMPNAME, Me.ColTRACKINGLINK, Me.ColLogCoEdit, Me.ColLogCoDelete})
        Me.dgvLogCo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLogCo.Location = New System.Drawing.Point(3, 88)
        Me.dgvLogCo.MultiSelect = False
        Me.dgvLogCo.Name = "dgvLogCo"
        Me.dgvLogCo.ReadOnly = True
        Me.dgvLogCo.RowHeadersVisible = False
        Me.dgvLogCo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLogCo.Size = New System.Drawing.Size(373, 1)
        Me.dgvLogCo.TabIndex = 4
        '
        'ColLogCoNo
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColLogCoNo.DefaultCellStyle = DataGridViewCellStyle43
        Me.ColLogCoNo.HeaderText = ""
        Me.ColLogCoNo.MinimumWidth = 40
        Me.ColLogCoNo.Name = "ColLogCoNo"
        Me.ColLogCoNo.ReadOnly = True
        Me.ColLogCoNo.Width = 40
        '
        'ColLOGISTICCOMPID
        '
        Me.ColLOGISTICCOMPID.HeaderText = "LOGISTICCOMPID"
        Me.ColLOGISTICCOMPID.Name = "ColLOGISTICCOMPID"
        Me.ColLOGISTICCOMPID.ReadOnly = True
        Me.ColLOGISTICCOMPID.Visible = False
        '
        'ColLOGISTICCOMPNAME
        '
        Me.ColLOGISTICCOMPNAME.HeaderText = "Name"
        Me.ColLOGISTICCOMPNAME.MinimumWidth = 100
        Me.ColLOGISTICCOMPNAME.Name = "ColLOGISTICCOMPNAME"
        Me.ColLOGISTICCOMPNAME.ReadOnly = True
        Me.ColLOGISTICCOMPNAME.Width = 200
        '
        'ColTRACKINGLINK
        '
        Me.ColTRACKINGLINK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColTRACKINGLINK.HeaderText = "URL"
        Me.ColTRACKINGLINK.MinimumWidth = 100
        Me.ColTRACKINGLINK.Name = "ColTRACKINGLINK"
        Me.ColTRACKINGLINK.ReadOnly = True
        '
        'ColLogCoEdit
        '
        Me.ColLogCoEdit.HeaderText = ""
        Me.ColLogCoEdit.MinimumWidth = 40
        Me.ColLogCoEdit.Name = "ColLogCoEdit"
        Me.ColLogCoEdit.ReadOnly = True
        Me.ColLogCoEdit.Width = 40
        '
        'ColLogCoDelete
        '
        Me.ColLogCoDelete.HeaderText = ""
        Me.ColLogCoDelete.MinimumWidth = 40
        Me.ColLogCoDelete.Name = "ColLogCoDelete"
        Me.ColLogCoDelete.ReadOnly = True
        Me.ColLogCoDelete.Width = 40
        '
        'lblLoc
        '
        Me.lblLoc.AutoSize = True
        Me.lblLoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLoc.Location = New System.Drawing.Point(15, 0)
        Me.lblLoc.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(361, 40)
        Me.lblLoc.TabIndex = 5
        Me.lblLoc.Text = "บริษัทขนส่งที่ให้บริการ ทั้งหมด 0 รายการ"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TsLogCo
        '
        Me.TsLogCo.BackColor = System.Drawing.Color.White
        Me.TsLogCo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TsLogCo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TsLogCo.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TsLogCo.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.TsLogCo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddLogCo, Me.tsbDelLogCo, Me.tsbSymbol_I})
        Me.TsLogCo.Location = New System.Drawing.Point(0, 40)
        Me.TsLogCo.Name = "TsLogCo"
        Me.TsLogCo.Padding = New System.Windows.Forms.Padding(10, 0, 1, 0)
        Me.TsLogCo.Size = New System.Drawing.Size(379, 45)
        Me.TsLogCo.TabIndex = 6
        Me.TsLogCo.Text = "ToolStrip1"
        '
        'tsbAddLogCo
        '
        Me.tsbAddLogCo.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddLogCo.Image = CType(resources.GetObject("tsbAddLogCo.Image"), System.Drawing.Image)
        Me.tsbAddLogCo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddLogCo.Name = "tsbAddLogCo"
        Me.tsbAddLogCo.Size = New System.Drawing.Size(29, 42)
        Me.tsbAddLogCo.Text = "เพิ่ม"
        Me.tsbAddLogCo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbDelLogCo
        '
        Me.tsbDelLogCo.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDelLogCo.Image = CType(resources.GetObject("tsbDelLogCo.Image"), System.Drawing.Image)
        Me.tsbDelLogCo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelLogCo.Name = "tsbDelLogCo"
        Me.tsbDelLogCo.Size = New System.Drawing.Size(28, 42)
        Me.tsbDelLogCo.Text = "ลบ"
        Me.tsbDelLogCo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbDelLogCo.Visible = False
        '
        'tsbSymbol_I
        '
        Me.tsbSymbol_I.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSymbol_I.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSymbol_I.Enabled = False
        Me.tsbSymbol_I.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSymbol_I.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSymbol_I.Name = "tsbSymbol_I"
        Me.tsbSymbol_I.Size = New System.Drawing.Size(23, 42)
        Me.tsbSymbol_I.Text = "คำอธิบายสัญลักษณ์"
        '
        'FrmPOCirRD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1158, 598)
        Me.Name = "FrmPOCirRD"
        Me.Text = "Resource Delivery"
        Me.pnlBackground.ResumeLayout(False)
        Me.plBackgroundRD.ResumeLayout(False)
        Me.tcRD.ResumeLayout(False)
        Me.tpDeType.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvDeType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLoc.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.DgvNlocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.tpPoint.ResumeLayout(False)
        Me.TLPPoint.ResumeLayout(False)
        Me.TLPPoint.PerformLayout()
        CType(Me.DgvPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.tpLinkpoint.ResumeLayout(False)
        Me.TLPPointLink.ResumeLayout(False)
        Me.TLPPointLink.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        CType(Me.DgvPointlink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.tbLPAdd.ResumeLayout(False)
        Me.tbLPAdd.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        CType(Me.DgvLocationPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCollec.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        CType(Me.DgvsetCollec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvCollec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.tpReqType.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dgvReqType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpItClass.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.DgvNIC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvIC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tpPatType.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.DgvNPaType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvPaType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tpLogCo.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.dgvLogCo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TsLogCo.ResumeLayout(False)
        Me.TsLogCo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
