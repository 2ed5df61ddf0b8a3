Partial Class FrmCirRDRequestInfo
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirRDRequestInfo))
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlbottomcmd = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnReject = New System.Windows.Forms.Button()
        Me.btnUserReceived = New System.Windows.Forms.Button()
        Me.btnCheckout = New System.Windows.Forms.Button()
        Me.btnPrintAddress = New System.Windows.Forms.Button()
        Me.btnTransit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAccept = New System.Windows.Forms.Button()
        Me.pnlrequestinfo = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.tlppoint = New System.Windows.Forms.TableLayoutPanel()
        Me.txttelpoint = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txttimesend = New System.Windows.Forms.TextBox()
        Me.btnPointchange = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtpointname = New System.Windows.Forms.TextBox()
        Me.tlpfile = New System.Windows.Forms.TableLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.tlpHome = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtzipcode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbodistrict = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboprovince = New System.Windows.Forms.ComboBox()
        Me.txtaddress = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtteladd = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtheading = New System.Windows.Forms.Label()
        Me.pbnddtype = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtrequestcode = New System.Windows.Forms.TextBox()
        Me.lbProcessname = New System.Windows.Forms.Label()
        Me.lbPaymentstatus = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtrequestdate = New System.Windows.Forms.TextBox()
        Me.dgvReqItem = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colnddtype = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colreqtypename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCopynum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotalFee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colprocess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colrdstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCheckout = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colaccept = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colReject = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colrdcurrentprocess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coljmarcid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddreqtypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrditemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colchangeflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCirid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmuBorrow = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdchangeunit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAccept = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdreject = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmditem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtFilesend = New System.Windows.Forms.TextBox()
        Me.btnsendmail = New System.Windows.Forms.Button()
        Me.gbpayment = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboPaymenttype = New System.Windows.Forms.ComboBox()
        Me.btnPay = New System.Windows.Forms.Button()
        Me.txtamountpay = New BelsaVik.WaterMarkTextBox()
        Me.txtrefdoc = New BelsaVik.WaterMarkTextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.llpaymentslip = New System.Windows.Forms.LinkLabel()
        Me.txtPaymentNote = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnupload = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtshippingcost = New BelsaVik.WaterMarkTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txttotalcost = New BelsaVik.WaterMarkTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtsumfee = New BelsaVik.WaterMarkTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gbItem = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlUser = New System.Windows.Forms.Panel()
        Me.imglist16 = New System.Windows.Forms.ImageList(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.pnldelivery = New System.Windows.Forms.Panel()
        Me.tlplink = New System.Windows.Forms.TableLayoutPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tlptrackingcomp = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboLogisticComp = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txttracking = New System.Windows.Forms.TextBox()
        Me.pnlBackground.SuspendLayout()
        Me.pnlbottomcmd.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnlrequestinfo.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tlppoint.SuspendLayout()
        Me.tlpfile.SuspendLayout()
        Me.tlpHome.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.pbnddtype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvReqItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmuBorrow.SuspendLayout()
        Me.gbpayment.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbItem.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnldelivery.SuspendLayout()
        Me.tlplink.SuspendLayout()
        Me.tlptrackingcomp.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.gbItem)
        Me.pnlBackground.Controls.Add(Me.pnlrequestinfo)
        Me.pnlBackground.Controls.Add(Me.gbpayment)
        Me.pnlBackground.Controls.Add(Me.pnldelivery)
        Me.pnlBackground.Controls.Add(Me.pnlbottomcmd)
        Me.pnlBackground.Controls.Add(Me.pnlUser)
        Me.pnlBackground.Size = New System.Drawing.Size(713, 685)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(456, 20)
        Me.lblTitle.Text = "Request Information"
        '
        'pnlbottomcmd
        '
        Me.pnlbottomcmd.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlbottomcmd.Controls.Add(Me.btnCancel)
        Me.pnlbottomcmd.Controls.Add(Me.btnAccept)
        Me.pnlbottomcmd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbottomcmd.Location = New System.Drawing.Point(2, 648)
        Me.pnlbottomcmd.Name = "pnlbottomcmd"
        Me.pnlbottomcmd.Size = New System.Drawing.Size(709, 35)
        Me.pnlbottomcmd.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnReject)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnUserReceived)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCheckout)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPrintAddress)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnTransit)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(9, 2)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(520, 31)
        Me.FlowLayoutPanel1.TabIndex = 3
        '
        'btnReject
        '
        Me.btnReject.Location = New System.Drawing.Point(3, 3)
        Me.btnReject.Name = "btnReject"
        Me.btnReject.Size = New System.Drawing.Size(75, 28)
        Me.btnReject.TabIndex = 0
        Me.btnReject.Text = "Reject"
        Me.btnReject.UseVisualStyleBackColor = True
        '
        'btnUserReceived
        '
        Me.btnUserReceived.Location = New System.Drawing.Point(84, 3)
        Me.btnUserReceived.Name = "btnUserReceived"
        Me.btnUserReceived.Size = New System.Drawing.Size(103, 28)
        Me.btnUserReceived.TabIndex = 1
        Me.btnUserReceived.Text = "User received"
        Me.btnUserReceived.UseVisualStyleBackColor = True
        Me.btnUserReceived.Visible = False
        '
        'btnCheckout
        '
        Me.btnCheckout.Location = New System.Drawing.Point(193, 3)
        Me.btnCheckout.Name = "btnCheckout"
        Me.btnCheckout.Size = New System.Drawing.Size(100, 28)
        Me.btnCheckout.TabIndex = 3
        Me.btnCheckout.Text = "Check out"
        Me.btnCheckout.UseVisualStyleBackColor = True
        Me.btnCheckout.Visible = False
        '
        'btnPrintAddress
        '
        Me.btnPrintAddress.Location = New System.Drawing.Point(299, 3)
        Me.btnPrintAddress.Name = "btnPrintAddress"
        Me.btnPrintAddress.Size = New System.Drawing.Size(100, 28)
        Me.btnPrintAddress.TabIndex = 2
        Me.btnPrintAddress.Text = "Print Address"
        Me.btnPrintAddress.UseVisualStyleBackColor = True
        Me.btnPrintAddress.Visible = False
        '
        'btnTransit
        '
        Me.btnTransit.Location = New System.Drawing.Point(405, 3)
        Me.btnTransit.Name = "btnTransit"
        Me.btnTransit.Size = New System.Drawing.Size(100, 28)
        Me.btnTransit.TabIndex = 4
        Me.btnTransit.Text = "Transit item"
        Me.btnTransit.UseVisualStyleBackColor = True
        Me.btnTransit.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(630, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnAccept
        '
        Me.btnAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAccept.Location = New System.Drawing.Point(541, 3)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(83, 28)
        Me.btnAccept.TabIndex = 1
        Me.btnAccept.Text = "Accept"
        Me.btnAccept.UseVisualStyleBackColor = True
        '
        'pnlrequestinfo
        '
        Me.pnlrequestinfo.AutoSize = True
        Me.pnlrequestinfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlrequestinfo.Controls.Add(Me.TableLayoutPanel3)
        Me.pnlrequestinfo.Controls.Add(Me.tlppoint)
        Me.pnlrequestinfo.Controls.Add(Me.tlpfile)
        Me.pnlrequestinfo.Controls.Add(Me.tlpHome)
        Me.pnlrequestinfo.Controls.Add(Me.TableLayoutPanel4)
        Me.pnlrequestinfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlrequestinfo.Location = New System.Drawing.Point(2, 154)
        Me.pnlrequestinfo.Name = "pnlrequestinfo"
        Me.pnlrequestinfo.Size = New System.Drawing.Size(709, 208)
        Me.pnlrequestinfo.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtnote, 1, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 179)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(709, 29)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 31)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "หมายเหตุ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnote
        '
        Me.txtnote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtnote.Location = New System.Drawing.Point(99, 3)
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(607, 25)
        Me.txtnote.TabIndex = 9
        '
        'tlppoint
        '
        Me.tlppoint.BackColor = System.Drawing.Color.White
        Me.tlppoint.ColumnCount = 7
        Me.tlppoint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlppoint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlppoint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlppoint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlppoint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlppoint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlppoint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlppoint.Controls.Add(Me.txttelpoint, 6, 1)
        Me.tlppoint.Controls.Add(Me.Label12, 5, 1)
        Me.tlppoint.Controls.Add(Me.txttimesend, 3, 1)
        Me.tlppoint.Controls.Add(Me.btnPointchange, 4, 1)
        Me.tlppoint.Controls.Add(Me.Label7, 0, 1)
        Me.tlppoint.Controls.Add(Me.Label26, 2, 1)
        Me.tlppoint.Controls.Add(Me.txtpointname, 1, 1)
        Me.tlppoint.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlppoint.Location = New System.Drawing.Point(0, 150)
        Me.tlppoint.Name = "tlppoint"
        Me.tlppoint.RowCount = 3
        Me.tlppoint.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlppoint.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlppoint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlppoint.Size = New System.Drawing.Size(709, 29)
        Me.tlppoint.TabIndex = 4
        '
        'txttelpoint
        '
        Me.txttelpoint.Location = New System.Drawing.Point(530, 3)
        Me.txttelpoint.Name = "txttelpoint"
        Me.txttelpoint.Size = New System.Drawing.Size(132, 23)
        Me.txttelpoint.TabIndex = 88
        '
        'Label12
        '
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(491, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 29)
        Me.Label12.TabIndex = 87
        Me.Label12.Text = "โทร."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttimesend
        '
        Me.txttimesend.Location = New System.Drawing.Point(330, 3)
        Me.txttimesend.Name = "txttimesend"
        Me.txttimesend.Size = New System.Drawing.Size(124, 23)
        Me.txttimesend.TabIndex = 84
        '
        'btnPointchange
        '
        Me.btnPointchange.Image = My.Resources.Resources.Edit16
        Me.btnPointchange.Location = New System.Drawing.Point(460, 3)
        Me.btnPointchange.Name = "btnPointchange"
        Me.btnPointchange.Size = New System.Drawing.Size(25, 23)
        Me.btnPointchange.TabIndex = 85
        Me.btnPointchange.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 29)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "จุดบริการ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(263, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 29)
        Me.Label26.TabIndex = 83
        Me.Label26.Text = "เวลาจัดส่ง"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpointname
        '
        Me.txtpointname.Location = New System.Drawing.Point(99, 3)
        Me.txtpointname.Name = "txtpointname"
        Me.txtpointname.Size = New System.Drawing.Size(158, 23)
        Me.txtpointname.TabIndex = 86
        '
        'tlpfile
        '
        Me.tlpfile.BackColor = System.Drawing.Color.White
        Me.tlpfile.ColumnCount = 2
        Me.tlpfile.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpfile.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpfile.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpfile.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpfile.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpfile.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpfile.Controls.Add(Me.Label17, 0, 1)
        Me.tlpfile.Controls.Add(Me.txtemail, 1, 1)
        Me.tlpfile.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpfile.Location = New System.Drawing.Point(0, 121)
        Me.tlpfile.Name = "tlpfile"
        Me.tlpfile.RowCount = 3
        Me.tlpfile.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpfile.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpfile.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpfile.Size = New System.Drawing.Size(709, 29)
        Me.tlpfile.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.Location = New System.Drawing.Point(3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 29)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "อีเมล"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(99, 3)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(290, 23)
        Me.txtemail.TabIndex = 84
        '
        'tlpHome
        '
        Me.tlpHome.BackColor = System.Drawing.Color.White
        Me.tlpHome.ColumnCount = 6
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHome.Controls.Add(Me.Label6, 0, 2)
        Me.tlpHome.Controls.Add(Me.Label2, 0, 1)
        Me.tlpHome.Controls.Add(Me.txtzipcode, 3, 2)
        Me.tlpHome.Controls.Add(Me.Label5, 2, 2)
        Me.tlpHome.Controls.Add(Me.cbodistrict, 5, 1)
        Me.tlpHome.Controls.Add(Me.Label4, 3, 1)
        Me.tlpHome.Controls.Add(Me.cboprovince, 1, 2)
        Me.tlpHome.Controls.Add(Me.txtaddress, 1, 1)
        Me.tlpHome.Controls.Add(Me.Label10, 4, 2)
        Me.tlpHome.Controls.Add(Me.txtteladd, 5, 2)
        Me.tlpHome.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpHome.Location = New System.Drawing.Point(0, 58)
        Me.tlpHome.Name = "tlpHome"
        Me.tlpHome.RowCount = 4
        Me.tlpHome.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHome.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHome.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHome.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpHome.Size = New System.Drawing.Size(709, 63)
        Me.tlpHome.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(3, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 30)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "จังหวัด"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 30)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ที่อยู่"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtzipcode
        '
        Me.txtzipcode.Location = New System.Drawing.Point(349, 33)
        Me.txtzipcode.Name = "txtzipcode"
        Me.txtzipcode.Size = New System.Drawing.Size(132, 23)
        Me.txtzipcode.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(263, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 30)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "รหัสไปรษณีย์"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbodistrict
        '
        Me.cbodistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbodistrict.FormattingEnabled = True
        Me.cbodistrict.Location = New System.Drawing.Point(535, 3)
        Me.cbodistrict.Name = "cbodistrict"
        Me.cbodistrict.Size = New System.Drawing.Size(158, 24)
        Me.cbodistrict.TabIndex = 79
        '
        'Label4
        '
        Me.Label4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(487, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 30)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "อำเภอ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboprovince
        '
        Me.cboprovince.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboprovince.FormattingEnabled = True
        Me.cboprovince.Location = New System.Drawing.Point(99, 33)
        Me.cboprovince.Name = "cboprovince"
        Me.cboprovince.Size = New System.Drawing.Size(158, 24)
        Me.cboprovince.TabIndex = 73
        '
        'txtaddress
        '
        Me.tlpHome.SetColumnSpan(Me.txtaddress, 3)
        Me.txtaddress.Location = New System.Drawing.Point(99, 3)
        Me.txtaddress.Name = "txtaddress"
        Me.txtaddress.Size = New System.Drawing.Size(382, 23)
        Me.txtaddress.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(487, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 30)
        Me.Label10.TabIndex = 80
        Me.Label10.Text = "โทร."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtteladd
        '
        Me.txtteladd.Location = New System.Drawing.Point(535, 33)
        Me.txtteladd.Name = "txtteladd"
        Me.txtteladd.Size = New System.Drawing.Size(132, 23)
        Me.txtteladd.TabIndex = 81
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.txtheading, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.pbnddtype, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtrequestcode, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lbProcessname, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbPaymentstatus, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtrequestdate, 4, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(709, 58)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'txtheading
        '
        Me.txtheading.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtheading.AutoSize = True
        Me.txtheading.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtheading, 2)
        Me.txtheading.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtheading.ForeColor = System.Drawing.Color.CadetBlue
        Me.txtheading.Location = New System.Drawing.Point(30, 0)
        Me.txtheading.Name = "txtheading"
        Me.txtheading.Size = New System.Drawing.Size(239, 29)
        Me.txtheading.TabIndex = 82
        Me.txtheading.Text = "Home Delivery From DORLAVEX"
        Me.txtheading.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbnddtype
        '
        Me.pbnddtype.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbnddtype.Image = CType(resources.GetObject("pbnddtype.Image"), System.Drawing.Image)
        Me.pbnddtype.Location = New System.Drawing.Point(3, 3)
        Me.pbnddtype.Name = "pbnddtype"
        Me.pbnddtype.Size = New System.Drawing.Size(21, 23)
        Me.pbnddtype.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbnddtype.TabIndex = 81
        Me.pbnddtype.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Location = New System.Drawing.Point(3, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 29)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "Request code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrequestcode
        '
        Me.txtrequestcode.BackColor = System.Drawing.SystemColors.Window
        Me.txtrequestcode.Location = New System.Drawing.Point(99, 32)
        Me.txtrequestcode.Name = "txtrequestcode"
        Me.txtrequestcode.ReadOnly = True
        Me.txtrequestcode.Size = New System.Drawing.Size(170, 23)
        Me.txtrequestcode.TabIndex = 84
        '
        'lbProcessname
        '
        Me.lbProcessname.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbProcessname.AutoSize = True
        Me.lbProcessname.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel4.SetColumnSpan(Me.lbProcessname, 3)
        Me.lbProcessname.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lbProcessname.ForeColor = System.Drawing.Color.LimeGreen
        Me.lbProcessname.Location = New System.Drawing.Point(275, 0)
        Me.lbProcessname.Name = "lbProcessname"
        Me.lbProcessname.Size = New System.Drawing.Size(431, 29)
        Me.lbProcessname.TabIndex = 80
        Me.lbProcessname.Text = "Order sent"
        Me.lbProcessname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbPaymentstatus
        '
        Me.lbPaymentstatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbPaymentstatus.AutoSize = True
        Me.lbPaymentstatus.BackColor = System.Drawing.Color.White
        Me.lbPaymentstatus.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lbPaymentstatus.ForeColor = System.Drawing.Color.Red
        Me.lbPaymentstatus.Location = New System.Drawing.Point(545, 29)
        Me.lbPaymentstatus.Name = "lbPaymentstatus"
        Me.lbPaymentstatus.Size = New System.Drawing.Size(161, 29)
        Me.lbPaymentstatus.TabIndex = 22
        Me.lbPaymentstatus.Text = "ค้างชำระ"
        Me.lbPaymentstatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(275, 29)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 29)
        Me.Label25.TabIndex = 85
        Me.Label25.Text = "Request date:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrequestdate
        '
        Me.txtrequestdate.BackColor = System.Drawing.SystemColors.Window
        Me.txtrequestdate.Location = New System.Drawing.Point(369, 32)
        Me.txtrequestdate.Name = "txtrequestdate"
        Me.txtrequestdate.ReadOnly = True
        Me.txtrequestdate.Size = New System.Drawing.Size(170, 23)
        Me.txtrequestdate.TabIndex = 86
        '
        'dgvReqItem
        '
        Me.dgvReqItem.AllowUserToAddRows = False
        Me.dgvReqItem.AllowUserToDeleteRows = False
        Me.dgvReqItem.AllowUserToResizeRows = False
        Me.dgvReqItem.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReqItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvReqItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReqItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.colnddtype, Me.Colreqtypename, Me.colBarcode, Me.ColCallno, Me.ColTitle, Me.Colpage, Me.ColCopynum, Me.ColTotalFee, Me.colprocess, Me.Colrdstatus, Me.ColCheckout, Me.Colaccept, Me.colReject, Me.colrdcurrentprocess, Me.colitemid, Me.coljmarcid, Me.colddreqtypeid, Me.colrditemid, Me.colchangeflag, Me.colCirid})
        Me.dgvReqItem.ContextMenuStrip = Me.cmuBorrow
        Me.dgvReqItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReqItem.Location = New System.Drawing.Point(0, 0)
        Me.dgvReqItem.MultiSelect = False
        Me.dgvReqItem.Name = "dgvReqItem"
        Me.dgvReqItem.RowHeadersVisible = False
        Me.dgvReqItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReqItem.Size = New System.Drawing.Size(703, 87)
        Me.dgvReqItem.TabIndex = 29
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
        'Colreqtypename
        '
        Me.Colreqtypename.HeaderText = ""
        Me.Colreqtypename.Name = "Colreqtypename"
        Me.Colreqtypename.ReadOnly = True
        Me.Colreqtypename.Width = 70
        '
        'colBarcode
        '
        Me.colBarcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colBarcode.FillWeight = 60.0!
        Me.colBarcode.HeaderText = "บาร์โค้ด"
        Me.colBarcode.Name = "colBarcode"
        Me.colBarcode.ReadOnly = True
        Me.colBarcode.Width = 75
        '
        'ColCallno
        '
        Me.ColCallno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColCallno.FillWeight = 60.0!
        Me.ColCallno.HeaderText = "เลขเรียก"
        Me.ColCallno.Name = "ColCallno"
        Me.ColCallno.ReadOnly = True
        Me.ColCallno.Width = 79
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColTitle.HeaderText = "ชื่อเรื่อง"
        Me.ColTitle.MinimumWidth = 130
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        '
        'Colpage
        '
        Me.Colpage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colpage.DefaultCellStyle = DataGridViewCellStyle20
        Me.Colpage.FillWeight = 30.0!
        Me.Colpage.HeaderText = "เลขหน้า"
        Me.Colpage.Name = "Colpage"
        Me.Colpage.Width = 75
        '
        'ColCopynum
        '
        Me.ColCopynum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCopynum.DefaultCellStyle = DataGridViewCellStyle21
        Me.ColCopynum.FillWeight = 30.0!
        Me.ColCopynum.HeaderText = "จำนวน"
        Me.ColCopynum.Name = "ColCopynum"
        Me.ColCopynum.Width = 68
        '
        'ColTotalFee
        '
        Me.ColTotalFee.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColTotalFee.DefaultCellStyle = DataGridViewCellStyle22
        Me.ColTotalFee.FillWeight = 30.0!
        Me.ColTotalFee.HeaderText = "ค่าบริการ"
        Me.ColTotalFee.Name = "ColTotalFee"
        Me.ColTotalFee.ReadOnly = True
        Me.ColTotalFee.Width = 81
        '
        'colprocess
        '
        Me.colprocess.FillWeight = 70.0!
        Me.colprocess.HeaderText = "สถานะ"
        Me.colprocess.Name = "colprocess"
        Me.colprocess.ReadOnly = True
        '
        'Colrdstatus
        '
        Me.Colrdstatus.FillWeight = 40.0!
        Me.Colrdstatus.HeaderText = "status"
        Me.Colrdstatus.Name = "Colrdstatus"
        Me.Colrdstatus.Visible = False
        '
        'ColCheckout
        '
        Me.ColCheckout.HeaderText = ""
        Me.ColCheckout.Image = My.Resources.Resources.CheckOut16
        Me.ColCheckout.Name = "ColCheckout"
        Me.ColCheckout.ReadOnly = True
        Me.ColCheckout.ToolTipText = "Checkout"
        Me.ColCheckout.Width = 30
        '
        'Colaccept
        '
        Me.Colaccept.HeaderText = ""
        Me.Colaccept.Image = My.Resources.Resources.Complete16
        Me.Colaccept.Name = "Colaccept"
        Me.Colaccept.ToolTipText = "Accept"
        Me.Colaccept.Visible = False
        Me.Colaccept.Width = 30
        '
        'colReject
        '
        Me.colReject.HeaderText = ""
        Me.colReject.Image = My.Resources.Resources.Deleted
        Me.colReject.Name = "colReject"
        Me.colReject.ReadOnly = True
        Me.colReject.ToolTipText = "Reject"
        Me.colReject.Width = 30
        '
        'colrdcurrentprocess
        '
        Me.colrdcurrentprocess.HeaderText = "rdcurrentprocess"
        Me.colrdcurrentprocess.Name = "colrdcurrentprocess"
        Me.colrdcurrentprocess.ReadOnly = True
        Me.colrdcurrentprocess.Visible = False
        '
        'colitemid
        '
        Me.colitemid.HeaderText = "Itemid"
        Me.colitemid.Name = "colitemid"
        Me.colitemid.ReadOnly = True
        Me.colitemid.Visible = False
        Me.colitemid.Width = 80
        '
        'coljmarcid
        '
        Me.coljmarcid.HeaderText = "jmarcid"
        Me.coljmarcid.Name = "coljmarcid"
        Me.coljmarcid.ReadOnly = True
        Me.coljmarcid.Visible = False
        '
        'colddreqtypeid
        '
        Me.colddreqtypeid.HeaderText = "ddreqtypeid"
        Me.colddreqtypeid.Name = "colddreqtypeid"
        Me.colddreqtypeid.ReadOnly = True
        Me.colddreqtypeid.Visible = False
        '
        'colrditemid
        '
        Me.colrditemid.HeaderText = "rditemid"
        Me.colrditemid.Name = "colrditemid"
        Me.colrditemid.ReadOnly = True
        Me.colrditemid.Visible = False
        '
        'colchangeflag
        '
        Me.colchangeflag.HeaderText = "changeflag"
        Me.colchangeflag.Name = "colchangeflag"
        Me.colchangeflag.Visible = False
        '
        'colCirid
        '
        Me.colCirid.HeaderText = "cirid"
        Me.colCirid.Name = "colCirid"
        Me.colCirid.ReadOnly = True
        Me.colCirid.Visible = False
        '
        'cmuBorrow
        '
        Me.cmuBorrow.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmuBorrow.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdchangeunit, Me.ToolStripSeparator2, Me.cmdAccept, Me.cmdreject, Me.ToolStripSeparator1, Me.cmditem})
        Me.cmuBorrow.Name = "ContextMenuStrip1"
        Me.cmuBorrow.Size = New System.Drawing.Size(191, 126)
        '
        'cmdchangeunit
        '
        Me.cmdchangeunit.Image = My.Resources.Resources.Renew16
        Me.cmdchangeunit.Name = "cmdchangeunit"
        Me.cmdchangeunit.Size = New System.Drawing.Size(190, 22)
        Me.cmdchangeunit.Text = "Change Copy"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'cmdAccept
        '
        Me.cmdAccept.Image = My.Resources.Resources.Complete16
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(190, 22)
        Me.cmdAccept.Text = "Accept"
        Me.cmdAccept.Visible = False
        '
        'cmdreject
        '
        Me.cmdreject.Image = My.Resources.Resources.Deleted
        Me.cmdreject.Name = "cmdreject"
        Me.cmdreject.Size = New System.Drawing.Size(190, 22)
        Me.cmdreject.Text = "Reject Item"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'cmditem
        '
        Me.cmditem.Image = My.Resources.Resources.Item16
        Me.cmditem.Name = "cmditem"
        Me.cmditem.Size = New System.Drawing.Size(190, 22)
        Me.cmditem.Text = "แสดงข้อมูลทรัพยากร"
        '
        'txtFilesend
        '
        Me.txtFilesend.Enabled = False
        Me.txtFilesend.Location = New System.Drawing.Point(99, 3)
        Me.txtFilesend.Name = "txtFilesend"
        Me.txtFilesend.Size = New System.Drawing.Size(552, 23)
        Me.txtFilesend.TabIndex = 14
        '
        'btnsendmail
        '
        Me.btnsendmail.Image = CType(resources.GetObject("btnsendmail.Image"), System.Drawing.Image)
        Me.btnsendmail.Location = New System.Drawing.Point(657, 3)
        Me.btnsendmail.Name = "btnsendmail"
        Me.btnsendmail.Size = New System.Drawing.Size(26, 26)
        Me.btnsendmail.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.btnsendmail, "Send mail")
        Me.btnsendmail.UseVisualStyleBackColor = True
        '
        'gbpayment
        '
        Me.gbpayment.AutoSize = True
        Me.gbpayment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbpayment.Controls.Add(Me.TableLayoutPanel2)
        Me.gbpayment.Controls.Add(Me.Panel4)
        Me.gbpayment.Controls.Add(Me.TableLayoutPanel1)
        Me.gbpayment.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbpayment.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gbpayment.Location = New System.Drawing.Point(2, 471)
        Me.gbpayment.Margin = New System.Windows.Forms.Padding(0)
        Me.gbpayment.Name = "gbpayment"
        Me.gbpayment.Size = New System.Drawing.Size(709, 119)
        Me.gbpayment.TabIndex = 19
        Me.gbpayment.TabStop = False
        Me.gbpayment.Text = "การชำระเงิน"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label23, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cboPaymenttype, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnPay, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtamountpay, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtrefdoc, 2, 1)
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(468, 13)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(237, 100)
        Me.TableLayoutPanel2.TabIndex = 30
        '
        'Label23
        '
        Me.Label23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(165, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 36)
        Me.Label23.TabIndex = 31
        Me.Label23.Text = "บาท"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 36)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "ยอดชำระ"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPaymenttype
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cboPaymenttype, 2)
        Me.cboPaymenttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymenttype.FormattingEnabled = True
        Me.cboPaymenttype.Location = New System.Drawing.Point(3, 39)
        Me.cboPaymenttype.Name = "cboPaymenttype"
        Me.cboPaymenttype.Size = New System.Drawing.Size(108, 24)
        Me.cboPaymenttype.TabIndex = 22
        '
        'btnPay
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.btnPay, 4)
        Me.btnPay.AutoSize = True
        Me.btnPay.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPay.Location = New System.Drawing.Point(3, 69)
        Me.btnPay.Name = "btnPay"
        Me.btnPay.Size = New System.Drawing.Size(191, 30)
        Me.btnPay.TabIndex = 24
        Me.btnPay.Text = "ชำระเงิน"
        Me.btnPay.UseVisualStyleBackColor = True
        '
        'txtamountpay
        '
        Me.txtamountpay.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtamountpay, 2)
        Me.txtamountpay.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.txtamountpay.Location = New System.Drawing.Point(67, 3)
        Me.txtamountpay.MaxLength = 7
        Me.txtamountpay.Name = "txtamountpay"
        Me.txtamountpay.ReadOnly = True
        Me.txtamountpay.Size = New System.Drawing.Size(90, 30)
        Me.txtamountpay.TabIndex = 30
        Me.txtamountpay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtamountpay.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtamountpay.WaterMarkText = "0.00"
        '
        'txtrefdoc
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtrefdoc, 2)
        Me.txtrefdoc.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtrefdoc.Location = New System.Drawing.Point(117, 39)
        Me.txtrefdoc.MaxLength = 100
        Me.txtrefdoc.Name = "txtrefdoc"
        Me.txtrefdoc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtrefdoc.Size = New System.Drawing.Size(77, 23)
        Me.txtrefdoc.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtrefdoc, "ข้อความอ้างอิงการชำระเงิน")
        Me.txtrefdoc.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtrefdoc.WaterMarkText = "reference"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.llpaymentslip)
        Me.Panel4.Controls.Add(Me.txtPaymentNote)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.btnupload)
        Me.Panel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel4.Location = New System.Drawing.Point(5, 17)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel4.Size = New System.Drawing.Size(225, 95)
        Me.Panel4.TabIndex = 32
        '
        'llpaymentslip
        '
        Me.llpaymentslip.AutoSize = True
        Me.llpaymentslip.Location = New System.Drawing.Point(132, 6)
        Me.llpaymentslip.Name = "llpaymentslip"
        Me.llpaymentslip.Size = New System.Drawing.Size(37, 16)
        Me.llpaymentslip.TabIndex = 85
        Me.llpaymentslip.TabStop = True
        Me.llpaymentslip.Text = "None"
        '
        'txtPaymentNote
        '
        Me.txtPaymentNote.Location = New System.Drawing.Point(11, 47)
        Me.txtPaymentNote.MaxLength = 4000
        Me.txtPaymentNote.Multiline = True
        Me.txtPaymentNote.Name = "txtPaymentNote"
        Me.txtPaymentNote.Size = New System.Drawing.Size(208, 42)
        Me.txtPaymentNote.TabIndex = 84
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 29)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(63, 16)
        Me.Label28.TabIndex = 83
        Me.Label28.Text = "หมายเหตุ:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(126, 16)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "หลักฐานการชำระเงิน: "
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnupload
        '
        Me.btnupload.Image = My.Resources.Resources.Edit16
        Me.btnupload.Location = New System.Drawing.Point(173, 3)
        Me.btnupload.Name = "btnupload"
        Me.btnupload.Size = New System.Drawing.Size(23, 23)
        Me.btnupload.TabIndex = 82
        Me.btnupload.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtshippingcost, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txttotalcost, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtsumfee, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(236, 17)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(225, 95)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(187, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 29)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "บาท"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtshippingcost
        '
        Me.txtshippingcost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtshippingcost.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtshippingcost.Location = New System.Drawing.Point(86, 32)
        Me.txtshippingcost.MaxLength = 7
        Me.txtshippingcost.Name = "txtshippingcost"
        Me.txtshippingcost.Size = New System.Drawing.Size(95, 23)
        Me.txtshippingcost.TabIndex = 24
        Me.txtshippingcost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtshippingcost.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtshippingcost.WaterMarkText = "0.00"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(3, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 29)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "ค่าจัดส่ง"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txttotalcost
        '
        Me.txttotalcost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txttotalcost.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotalcost.Location = New System.Drawing.Point(86, 61)
        Me.txttotalcost.MaxLength = 7
        Me.txttotalcost.Name = "txttotalcost"
        Me.txttotalcost.Size = New System.Drawing.Size(95, 23)
        Me.txttotalcost.TabIndex = 11
        Me.txttotalcost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txttotalcost.WaterMarkColor = System.Drawing.Color.Gray
        Me.txttotalcost.WaterMarkText = "0.00"
        '
        'Label22
        '
        Me.Label22.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(187, 58)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 29)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "บาท"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(187, 29)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 29)
        Me.Label21.TabIndex = 25
        Me.Label21.Text = "บาท"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtsumfee
        '
        Me.txtsumfee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsumfee.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsumfee.Location = New System.Drawing.Point(86, 3)
        Me.txtsumfee.MaxLength = 7
        Me.txtsumfee.Name = "txtsumfee"
        Me.txtsumfee.ReadOnly = True
        Me.txtsumfee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsumfee.Size = New System.Drawing.Size(95, 23)
        Me.txtsumfee.TabIndex = 26
        Me.txtsumfee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtsumfee.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtsumfee.WaterMarkText = "0.00"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(3, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 29)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "รวมค่าใช้จ่าย"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 29)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "รวมค่าบริการ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbItem
        '
        Me.gbItem.AutoSize = True
        Me.gbItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbItem.Controls.Add(Me.Panel5)
        Me.gbItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gbItem.Location = New System.Drawing.Point(2, 362)
        Me.gbItem.Name = "gbItem"
        Me.gbItem.Size = New System.Drawing.Size(709, 109)
        Me.gbItem.TabIndex = 79
        Me.gbItem.TabStop = False
        Me.gbItem.Text = "รายการทรัพยากร"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dgvReqItem)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel5.Location = New System.Drawing.Point(3, 19)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(703, 87)
        Me.Panel5.TabIndex = 0
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'pnlUser
        '
        Me.pnlUser.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUser.Location = New System.Drawing.Point(2, 2)
        Me.pnlUser.Name = "pnlUser"
        Me.pnlUser.Size = New System.Drawing.Size(709, 152)
        Me.pnlUser.TabIndex = 1
        '
        'imglist16
        '
        Me.imglist16.ImageStream = CType(resources.GetObject("imglist16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglist16.TransparentColor = System.Drawing.Color.Transparent
        Me.imglist16.Images.SetKeyName(0, "Check-Out16x16.png")
        Me.imglist16.Images.SetKeyName(1, "Complete16x16.png")
        Me.imglist16.Images.SetKeyName(2, "Error16x16.png")
        Me.imglist16.Images.SetKeyName(3, "Fine-Payment16x16.png")
        Me.imglist16.Images.SetKeyName(4, "History16x16.png")
        Me.imglist16.Images.SetKeyName(5, "Hold16x16.png")
        Me.imglist16.Images.SetKeyName(6, "Lost-Item16x16.png")
        Me.imglist16.Images.SetKeyName(7, "Previous.png")
        Me.imglist16.Images.SetKeyName(8, "FirstPage.png")
        Me.imglist16.Images.SetKeyName(9, "Next.png")
        Me.imglist16.Images.SetKeyName(10, "LastPage.png")
        '
        'pnldelivery
        '
        Me.pnldelivery.AutoSize = True
        Me.pnldelivery.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnldelivery.Controls.Add(Me.tlplink)
        Me.pnldelivery.Controls.Add(Me.tlptrackingcomp)
        Me.pnldelivery.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnldelivery.Location = New System.Drawing.Point(2, 590)
        Me.pnldelivery.Name = "pnldelivery"
        Me.pnldelivery.Size = New System.Drawing.Size(709, 58)
        Me.pnldelivery.TabIndex = 83
        '
        'tlplink
        '
        Me.tlplink.BackColor = System.Drawing.Color.White
        Me.tlplink.ColumnCount = 4
        Me.tlplink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlplink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlplink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlplink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlplink.Controls.Add(Me.txtFilesend, 1, 1)
        Me.tlplink.Controls.Add(Me.btnsendmail, 2, 1)
        Me.tlplink.Controls.Add(Me.Label15, 0, 1)
        Me.tlplink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tlplink.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.tlplink.Location = New System.Drawing.Point(0, 0)
        Me.tlplink.Name = "tlplink"
        Me.tlplink.RowCount = 3
        Me.tlplink.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlplink.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlplink.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlplink.Size = New System.Drawing.Size(709, 29)
        Me.tlplink.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Location = New System.Drawing.Point(3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 32)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "ลิงก์"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlptrackingcomp
        '
        Me.tlptrackingcomp.BackColor = System.Drawing.Color.White
        Me.tlptrackingcomp.ColumnCount = 5
        Me.tlptrackingcomp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlptrackingcomp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlptrackingcomp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlptrackingcomp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlptrackingcomp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlptrackingcomp.Controls.Add(Me.Label11, 2, 1)
        Me.tlptrackingcomp.Controls.Add(Me.cboLogisticComp, 1, 1)
        Me.tlptrackingcomp.Controls.Add(Me.Label9, 0, 1)
        Me.tlptrackingcomp.Controls.Add(Me.txttracking, 3, 1)
        Me.tlptrackingcomp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tlptrackingcomp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.tlptrackingcomp.Location = New System.Drawing.Point(0, 29)
        Me.tlptrackingcomp.Name = "tlptrackingcomp"
        Me.tlptrackingcomp.RowCount = 3
        Me.tlptrackingcomp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlptrackingcomp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlptrackingcomp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlptrackingcomp.Size = New System.Drawing.Size(709, 29)
        Me.tlptrackingcomp.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(391, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 30)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Tracking code"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLogisticComp
        '
        Me.cboLogisticComp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogisticComp.FormattingEnabled = True
        Me.cboLogisticComp.Location = New System.Drawing.Point(99, 3)
        Me.cboLogisticComp.Name = "cboLogisticComp"
        Me.cboLogisticComp.Size = New System.Drawing.Size(286, 24)
        Me.cboLogisticComp.TabIndex = 78
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 30)
        Me.Label9.TabIndex = 75
        Me.Label9.Text = "บริษัทขนส่ง"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttracking
        '
        Me.txttracking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txttracking.Location = New System.Drawing.Point(485, 3)
        Me.txttracking.Name = "txttracking"
        Me.txttracking.Size = New System.Drawing.Size(198, 23)
        Me.txttracking.TabIndex = 13
        '
        'FrmCirRDRequestInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(717, 709)
        Me.Name = "FrmCirRDRequestInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Request Information"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.pnlbottomcmd.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnlrequestinfo.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tlppoint.ResumeLayout(False)
        Me.tlppoint.PerformLayout()
        Me.tlpfile.ResumeLayout(False)
        Me.tlpfile.PerformLayout()
        Me.tlpHome.ResumeLayout(False)
        Me.tlpHome.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.pbnddtype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvReqItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmuBorrow.ResumeLayout(False)
        Me.gbpayment.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gbItem.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.pnldelivery.ResumeLayout(False)
        Me.tlplink.ResumeLayout(False)
        Me.tlplink.PerformLayout()
        Me.tlptrackingcomp.ResumeLayout(False)
        Me.tlptrackingcomp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
