<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirRDProc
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirRDProc))
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAllstatus = New System.Windows.Forms.Button()
        Me.btnOrdersent = New System.Windows.Forms.Button()
        Me.btnWaitingMember = New System.Windows.Forms.Button()
        Me.btnOrderReceived = New System.Windows.Forms.Button()
        Me.btnWaitingfortransit = New System.Windows.Forms.Button()
        Me.btnintransit = New System.Windows.Forms.Button()
        Me.btnwaitingforuser = New System.Windows.Forms.Button()
        Me.btnDelivered = New System.Windows.Forms.Button()
        Me.btnRejected = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvRequestList = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colnddtype = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColReqcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colreqdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotalFee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colshippingcost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltotalprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpaystatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colreqprocess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coledit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colrequestid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddtypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrqcurrentprocess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.cbolocation = New System.Windows.Forms.ToolStripComboBox()
        Me.mnufiltertype = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbPoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAlltype = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbofiltertype = New System.Windows.Forms.ToolStripComboBox()
        Me.tstfilter = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lbtotal = New System.Windows.Forms.ToolStripLabel()
        Me.lblallpage = New System.Windows.Forms.ToolStripLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmuMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdTransitpoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvRequestList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.cmuMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Size = New System.Drawing.Size(1064, 621)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(807, 20)
        Me.lblTitle.Text = "Resource delivery request                    "
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.btnAllstatus)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnOrdersent)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnWaitingMember)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnOrderReceived)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnWaitingfortransit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnintransit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnwaitingforuser)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnDelivered)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnRejected)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 52)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(161, 540)
        Me.FlowLayoutPanel1.TabIndex = 66
        '
        'btnAllstatus
        '
        Me.btnAllstatus.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnAllstatus.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAllstatus.FlatAppearance.BorderSize = 0
        Me.btnAllstatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllstatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAllstatus.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAllstatus.Location = New System.Drawing.Point(1, 0)
        Me.btnAllstatus.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnAllstatus.Name = "btnAllstatus"
        Me.btnAllstatus.Size = New System.Drawing.Size(158, 47)
        Me.btnAllstatus.TabIndex = 70
        Me.btnAllstatus.Tag = "1,2,3,4,5,6,7,8,9,10,11,12"
        Me.btnAllstatus.Text = "All"
        Me.btnAllstatus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAllstatus.UseVisualStyleBackColor = False
        '
        'btnOrdersent
        '
        Me.btnOrdersent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOrdersent.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnOrdersent.FlatAppearance.BorderSize = 0
        Me.btnOrdersent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrdersent.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrdersent.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOrdersent.Location = New System.Drawing.Point(1, 48)
        Me.btnOrdersent.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnOrdersent.Name = "btnOrdersent"
        Me.btnOrdersent.Size = New System.Drawing.Size(158, 47)
        Me.btnOrdersent.TabIndex = 65
        Me.btnOrdersent.Tag = "1"
        Me.btnOrdersent.Text = "Order sent"
        Me.btnOrdersent.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOrdersent.UseVisualStyleBackColor = False
        '
        'btnWaitingMember
        '
        Me.btnWaitingMember.BackColor = System.Drawing.Color.Transparent
        Me.btnWaitingMember.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnWaitingMember.FlatAppearance.BorderSize = 0
        Me.btnWaitingMember.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWaitingMember.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWaitingMember.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnWaitingMember.Location = New System.Drawing.Point(1, 96)
        Me.btnWaitingMember.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnWaitingMember.Name = "btnWaitingMember"
        Me.btnWaitingMember.Size = New System.Drawing.Size(158, 47)
        Me.btnWaitingMember.TabIndex = 66
        Me.btnWaitingMember.Tag = "5"
        Me.btnWaitingMember.Text = "Waiting for member approve change"
        Me.btnWaitingMember.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWaitingMember.UseVisualStyleBackColor = False
        '
        'btnOrderReceived
        '
        Me.btnOrderReceived.BackColor = System.Drawing.Color.Transparent
        Me.btnOrderReceived.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnOrderReceived.FlatAppearance.BorderSize = 0
        Me.btnOrderReceived.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrderReceived.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrderReceived.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOrderReceived.Location = New System.Drawing.Point(1, 144)
        Me.btnOrderReceived.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnOrderReceived.Name = "btnOrderReceived"
        Me.btnOrderReceived.Size = New System.Drawing.Size(158, 47)
        Me.btnOrderReceived.TabIndex = 67
        Me.btnOrderReceived.Tag = "4"
        Me.btnOrderReceived.Text = "Order received"
        Me.btnOrderReceived.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOrderReceived.UseVisualStyleBackColor = False
        '
        'btnWaitingfortransit
        '
        Me.btnWaitingfortransit.BackColor = System.Drawing.Color.Transparent
        Me.btnWaitingfortransit.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnWaitingfortransit.FlatAppearance.BorderSize = 0
        Me.btnWaitingfortransit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWaitingfortransit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWaitingfortransit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnWaitingfortransit.Location = New System.Drawing.Point(1, 192)
        Me.btnWaitingfortransit.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnWaitingfortransit.Name = "btnWaitingfortransit"
        Me.btnWaitingfortransit.Size = New System.Drawing.Size(158, 47)
        Me.btnWaitingfortransit.TabIndex = 72
        Me.btnWaitingfortransit.Tag = "6"
        Me.btnWaitingfortransit.Text = "Waiting for transit"
        Me.btnWaitingfortransit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWaitingfortransit.UseVisualStyleBackColor = False
        '
        'btnintransit
        '
        Me.btnintransit.BackColor = System.Drawing.Color.Transparent
        Me.btnintransit.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnintransit.FlatAppearance.BorderSize = 0
        Me.btnintransit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnintransit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnintransit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnintransit.Location = New System.Drawing.Point(1, 240)
        Me.btnintransit.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnintransit.Name = "btnintransit"
        Me.btnintransit.Size = New System.Drawing.Size(158, 47)
        Me.btnintransit.TabIndex = 68
        Me.btnintransit.Tag = "9,12"
        Me.btnintransit.Text = "In transit"
        Me.btnintransit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnintransit.UseVisualStyleBackColor = False
        '
        'btnwaitingforuser
        '
        Me.btnwaitingforuser.BackColor = System.Drawing.Color.Transparent
        Me.btnwaitingforuser.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnwaitingforuser.FlatAppearance.BorderSize = 0
        Me.btnwaitingforuser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnwaitingforuser.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnwaitingforuser.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnwaitingforuser.Location = New System.Drawing.Point(1, 288)
        Me.btnwaitingforuser.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnwaitingforuser.Name = "btnwaitingforuser"
        Me.btnwaitingforuser.Size = New System.Drawing.Size(158, 47)
        Me.btnwaitingforuser.TabIndex = 73
        Me.btnwaitingforuser.Tag = "11"
        Me.btnwaitingforuser.Text = "Waiting for member receive"
        Me.btnwaitingforuser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnwaitingforuser.UseVisualStyleBackColor = False
        '
        'btnDelivered
        '
        Me.btnDelivered.BackColor = System.Drawing.Color.Transparent
        Me.btnDelivered.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelivered.FlatAppearance.BorderSize = 0
        Me.btnDelivered.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelivered.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelivered.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelivered.Location = New System.Drawing.Point(1, 336)
        Me.btnDelivered.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnDelivered.Name = "btnDelivered"
        Me.btnDelivered.Size = New System.Drawing.Size(158, 47)
        Me.btnDelivered.TabIndex = 69
        Me.btnDelivered.Tag = "7, 8, 10"
        Me.btnDelivered.Text = "Delivered"
        Me.btnDelivered.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelivered.UseVisualStyleBackColor = False
        '
        'btnRejected
        '
        Me.btnRejected.BackColor = System.Drawing.Color.Transparent
        Me.btnRejected.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnRejected.FlatAppearance.BorderSize = 0
        Me.btnRejected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRejected.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRejected.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRejected.Location = New System.Drawing.Point(1, 384)
        Me.btnRejected.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnRejected.Name = "btnRejected"
        Me.btnRejected.Size = New System.Drawing.Size(158, 47)
        Me.btnRejected.TabIndex = 71
        Me.btnRejected.Tag = "2, 3"
        Me.btnRejected.Text = "Rejected"
        Me.btnRejected.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRejected.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvRequestList)
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1060, 617)
        Me.Panel2.TabIndex = 1
        '
        'dgvRequestList
        '
        Me.dgvRequestList.AllowUserToAddRows = False
        Me.dgvRequestList.AllowUserToDeleteRows = False
        Me.dgvRequestList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRequestList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRequestList.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRequestList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRequestList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRequestList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.colnddtype, Me.ColReqcode, Me.Colreqdate, Me.colpatroncode, Me.colpatronname, Me.colTotalFee, Me.colshippingcost, Me.Coltotalprice, Me.colpaystatus, Me.colreqprocess, Me.Coledit, Me.colrequestid, Me.colddtypeid, Me.colrqcurrentprocess})
        Me.dgvRequestList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRequestList.Location = New System.Drawing.Point(161, 52)
        Me.dgvRequestList.MultiSelect = False
        Me.dgvRequestList.Name = "dgvRequestList"
        Me.dgvRequestList.RowHeadersVisible = False
        Me.dgvRequestList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRequestList.Size = New System.Drawing.Size(899, 540)
        Me.dgvRequestList.TabIndex = 28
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
        'colnddtype
        '
        Me.colnddtype.FillWeight = 30.0!
        Me.colnddtype.HeaderText = ""
        Me.colnddtype.Name = "colnddtype"
        Me.colnddtype.ReadOnly = True
        Me.colnddtype.Width = 30
        '
        'ColReqcode
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColReqcode.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColReqcode.HeaderText = "Request code"
        Me.ColReqcode.Name = "ColReqcode"
        Me.ColReqcode.ReadOnly = True
        '
        'Colreqdate
        '
        Me.Colreqdate.HeaderText = "Request date"
        Me.Colreqdate.Name = "Colreqdate"
        Me.Colreqdate.ReadOnly = True
        Me.Colreqdate.Width = 170
        '
        'colpatroncode
        '
        Me.colpatroncode.HeaderText = "Patron code"
        Me.colpatroncode.Name = "colpatroncode"
        Me.colpatroncode.ReadOnly = True
        Me.colpatroncode.Width = 150
        '
        'colpatronname
        '
        Me.colpatronname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colpatronname.HeaderText = "Patron name"
        Me.colpatronname.MinimumWidth = 150
        Me.colpatronname.Name = "colpatronname"
        Me.colpatronname.ReadOnly = True
        '
        'colTotalFee
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTotalFee.DefaultCellStyle = DataGridViewCellStyle4
        Me.colTotalFee.HeaderText = "Fee"
        Me.colTotalFee.Name = "colTotalFee"
        Me.colTotalFee.ReadOnly = True
        Me.colTotalFee.Width = 80
        '
        'colshippingcost
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colshippingcost.DefaultCellStyle = DataGridViewCellStyle5
        Me.colshippingcost.HeaderText = "Shipping cost"
        Me.colshippingcost.Name = "colshippingcost"
        Me.colshippingcost.ReadOnly = True
        Me.colshippingcost.Width = 80
        '
        'Coltotalprice
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Coltotalprice.DefaultCellStyle = DataGridViewCellStyle6
        Me.Coltotalprice.HeaderText = "Total Price"
        Me.Coltotalprice.Name = "Coltotalprice"
        Me.Coltotalprice.ReadOnly = True
        Me.Coltotalprice.Width = 80
        '
        'colpaystatus
        '
        Me.colpaystatus.HeaderText = "Payment"
        Me.colpaystatus.Name = "colpaystatus"
        Me.colpaystatus.ReadOnly = True
        Me.colpaystatus.Width = 80
        '
        'colreqprocess
        '
        Me.colreqprocess.HeaderText = "Current process"
        Me.colreqprocess.Name = "colreqprocess"
        Me.colreqprocess.ReadOnly = True
        Me.colreqprocess.Width = 120
        '
        'Coledit
        '
        Me.Coledit.HeaderText = ""
        Me.Coledit.Name = "Coledit"
        Me.Coledit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Coledit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Coledit.Width = 30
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
        'colrqcurrentprocess
        '
        Me.colrqcurrentprocess.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colrqcurrentprocess.HeaderText = "rqcurrentprocess"
        Me.colrqcurrentprocess.Name = "colrqcurrentprocess"
        Me.colrqcurrentprocess.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefresh, Me.cbolocation, Me.mnufiltertype, Me.cbofiltertype, Me.tstfilter})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1060, 52)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = My.Resources.Resources.Refresh32
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(49, 49)
        Me.tsbRefresh.Text = "Refresh"
        Me.tsbRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cbolocation
        '
        Me.cbolocation.AutoSize = False
        Me.cbolocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbolocation.DropDownWidth = 250
        Me.cbolocation.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbolocation.Name = "cbolocation"
        Me.cbolocation.Size = New System.Drawing.Size(250, 24)
        '
        'mnufiltertype
        '
        Me.mnufiltertype.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHome, Me.tsbPoint, Me.tsbfile, Me.ToolStripSeparator1, Me.tsbAlltype})
        Me.mnufiltertype.Image = My.Resources.Resources.Search32
        Me.mnufiltertype.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnufiltertype.Name = "mnufiltertype"
        Me.mnufiltertype.Size = New System.Drawing.Size(133, 49)
        Me.mnufiltertype.Text = "Delivery Type"
        '
        'tsbHome
        '
        Me.tsbHome.Image = My.Resources.Resources.HomeDelivery16
        Me.tsbHome.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbHome.Name = "tsbHome"
        Me.tsbHome.Size = New System.Drawing.Size(126, 26)
        Me.tsbHome.Text = "Home"
        '
        'tsbPoint
        '
        Me.tsbPoint.Image = My.Resources.Resources.PointDelivery16
        Me.tsbPoint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPoint.Name = "tsbPoint"
        Me.tsbPoint.Size = New System.Drawing.Size(126, 26)
        Me.tsbPoint.Text = "Point"
        '
        'tsbfile
        '
        Me.tsbfile.Image = My.Resources.Resources.FileDelivery16
        Me.tsbfile.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbfile.Name = "tsbfile"
        Me.tsbfile.Size = New System.Drawing.Size(126, 26)
        Me.tsbfile.Text = "File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(123, 6)
        '
        'tsbAlltype
        '
        Me.tsbAlltype.Image = My.Resources.Resources.FormSearch20
        Me.tsbAlltype.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAlltype.Name = "tsbAlltype"
        Me.tsbAlltype.Size = New System.Drawing.Size(126, 26)
        Me.tsbAlltype.Text = "All Type"
        '
        'cbofiltertype
        '
        Me.cbofiltertype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbofiltertype.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cbofiltertype.Items.AddRange(New Object() {"Request code", "Patron code"})
        Me.cbofiltertype.Name = "cbofiltertype"
        Me.cbofiltertype.Size = New System.Drawing.Size(121, 52)
        '
        'tstfilter
        '
        Me.tstfilter.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.tstfilter.Name = "tstfilter"
        Me.tstfilter.Size = New System.Drawing.Size(100, 52)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbtotal, Me.lblallpage})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 592)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1060, 25)
        Me.ToolStrip2.TabIndex = 33
        '
        'lbtotal
        '
        Me.lbtotal.Name = "lbtotal"
        Me.lbtotal.Size = New System.Drawing.Size(105, 22)
        Me.lbtotal.Text = "Total 0 record(s)"
        Me.lbtotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblallpage
        '
        Me.lblallpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblallpage.Name = "lblallpage"
        Me.lblallpage.Size = New System.Drawing.Size(0, 22)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "FileDelivery.png")
        Me.ImageList1.Images.SetKeyName(1, "PointDelivery.png")
        Me.ImageList1.Images.SetKeyName(2, "HomeDelivery.png")
        Me.ImageList1.Images.SetKeyName(3, "FileDelivery.png")
        '
        'cmuMenu
        '
        Me.cmuMenu.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmuMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTransitpoint})
        Me.cmuMenu.Name = "cmuMenu"
        Me.cmuMenu.Size = New System.Drawing.Size(149, 26)
        '
        'cmdTransitpoint
        '
        Me.cmdTransitpoint.Name = "cmdTransitpoint"
        Me.cmdTransitpoint.Size = New System.Drawing.Size(148, 22)
        Me.cmdTransitpoint.Text = "Transit Point"
        '
        'FrmCirRDProc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1068, 645)
        Me.Name = "FrmCirRDProc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Resource delivery request                    "
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvRequestList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.cmuMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents dgvRequestList As System.Windows.Forms.DataGridView
    Friend WithEvents btnOrdersent As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnWaitingMember As System.Windows.Forms.Button
    Friend WithEvents btnOrderReceived As System.Windows.Forms.Button
    Friend WithEvents btnintransit As System.Windows.Forms.Button
    Friend WithEvents btnDelivered As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents lbtotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblallpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbolocation As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnufiltertype As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsbHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbPoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAllstatus As System.Windows.Forms.Button
    Friend WithEvents tstfilter As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cbofiltertype As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsbAlltype As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRejected As System.Windows.Forms.Button
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmuMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdTransitpoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colnddtype As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColReqcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colreqdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotalFee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colshippingcost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltotalprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpaystatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colreqprocess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coledit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colrequestid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddtypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrqcurrentprocess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnWaitingfortransit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnwaitingforuser As System.Windows.Forms.Button

End Class
