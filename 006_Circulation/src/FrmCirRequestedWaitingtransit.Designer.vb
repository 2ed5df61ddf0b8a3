<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirRequestedWaitingtransit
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirRequestedWaitingtransit))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblbarcode = New System.Windows.Forms.Label()
        Me.lbpatronrequest = New System.Windows.Forms.Label()
        Me.lblpatronrequest = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblbtitle = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblcurrentlocation = New System.Windows.Forms.Label()
        Me.lbllocation = New System.Windows.Forms.Label()
        Me.lblitemstatus = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lbltransitTolocation = New System.Windows.Forms.Label()
        Me.lblcallno = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblrequestdate = New System.Windows.Forms.Label()
        Me.lbrequestdate = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSendbarcode = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvRequestforLoan = New System.Windows.Forms.DataGridView()
        Me.colRLoancheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colRLoanNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrecordtype = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colRLoanitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRLoanBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRLoanCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRLoanTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRLoanitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRLoanstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRLoanSendtoLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRLoanPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRloanRequestdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRloanRequesttime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRLoanCancelReq = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colRLoanreqID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRloanRtype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbodatatype = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tstfindbarcode = New System.Windows.Forms.ToolStripTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tpSent = New System.Windows.Forms.TabPage()
        Me.chkAllTransit = New System.Windows.Forms.CheckBox()
        Me.dgvIntransit = New System.Windows.Forms.DataGridView()
        Me.colIntrCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colIntrNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrItemClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrSendtoLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrCancelReq = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colIntrRequestID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrRequestDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIntrRequestTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbPrintIntransit = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvRequestforLoan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.tpSent.SuspendLayout()
        CType(Me.dgvIntransit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Panel4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblbarcode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbpatronrequest, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpatronrequest, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblbtitle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcurrentlocation, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbllocation, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblitemstatus, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbltransitTolocation, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcallno, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblrequestdate, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbrequestdate, 3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblbarcode
        '
        resources.ApplyResources(Me.lblbarcode, "lblbarcode")
        Me.lblbarcode.BackColor = System.Drawing.Color.Transparent
        Me.lblbarcode.Name = "lblbarcode"
        '
        'lbpatronrequest
        '
        resources.ApplyResources(Me.lbpatronrequest, "lbpatronrequest")
        Me.lbpatronrequest.Name = "lbpatronrequest"
        '
        'lblpatronrequest
        '
        resources.ApplyResources(Me.lblpatronrequest, "lblpatronrequest")
        Me.lblpatronrequest.Name = "lblpatronrequest"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lblbtitle
        '
        resources.ApplyResources(Me.lblbtitle, "lblbtitle")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblbtitle, 6)
        Me.lblbtitle.Name = "lblbtitle"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'lblcurrentlocation
        '
        resources.ApplyResources(Me.lblcurrentlocation, "lblcurrentlocation")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblcurrentlocation, 2)
        Me.lblcurrentlocation.Name = "lblcurrentlocation"
        '
        'lbllocation
        '
        resources.ApplyResources(Me.lbllocation, "lbllocation")
        Me.lbllocation.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.lbllocation, 2)
        Me.lbllocation.Name = "lbllocation"
        '
        'lblitemstatus
        '
        resources.ApplyResources(Me.lblitemstatus, "lblitemstatus")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblitemstatus, 2)
        Me.lblitemstatus.Name = "lblitemstatus"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'lbltransitTolocation
        '
        resources.ApplyResources(Me.lbltransitTolocation, "lbltransitTolocation")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lbltransitTolocation, 2)
        Me.lbltransitTolocation.Name = "lbltransitTolocation"
        '
        'lblcallno
        '
        resources.ApplyResources(Me.lblcallno, "lblcallno")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblcallno, 3)
        Me.lblcallno.Name = "lblcallno"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lblrequestdate
        '
        resources.ApplyResources(Me.lblrequestdate, "lblrequestdate")
        Me.lblrequestdate.Name = "lblrequestdate"
        '
        'lbrequestdate
        '
        resources.ApplyResources(Me.lbrequestdate, "lbrequestdate")
        Me.lbrequestdate.Name = "lbrequestdate"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblresult)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtSendbarcode)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'lblresult
        '
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.Name = "lblresult"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSendbarcode
        '
        resources.ApplyResources(Me.txtSendbarcode, "txtSendbarcode")
        Me.txtSendbarcode.Name = "txtSendbarcode"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.tpSent)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvRequestforLoan)
        Me.TabPage1.Controls.Add(Me.ToolStrip3)
        Me.TabPage1.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvRequestforLoan
        '
        Me.dgvRequestforLoan.AllowUserToAddRows = False
        Me.dgvRequestforLoan.AllowUserToDeleteRows = False
        Me.dgvRequestforLoan.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRequestforLoan.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvRequestforLoan.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRequestforLoan.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvRequestforLoan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRequestforLoan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRLoancheck, Me.colRLoanNo, Me.colrecordtype, Me.colRLoanitemid, Me.colRLoanBarcode, Me.colRLoanCallno, Me.colRLoanTitle, Me.colRLoanitemclass, Me.colRLoanstatus, Me.colRLoanSendtoLoc, Me.colRLoanPatronname, Me.colRloanRequestdate, Me.colRloanRequesttime, Me.colRLoanCancelReq, Me.colRLoanreqID, Me.colRloanRtype, Me.Column1})
        resources.ApplyResources(Me.dgvRequestforLoan, "dgvRequestforLoan")
        Me.dgvRequestforLoan.MultiSelect = False
        Me.dgvRequestforLoan.Name = "dgvRequestforLoan"
        Me.dgvRequestforLoan.RowHeadersVisible = False
        Me.dgvRequestforLoan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colRLoancheck
        '
        resources.ApplyResources(Me.colRLoancheck, "colRLoancheck")
        Me.colRLoancheck.Name = "colRLoancheck"
        '
        'colRLoanNo
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colRLoanNo.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.colRLoanNo, "colRLoanNo")
        Me.colRLoanNo.Name = "colRLoanNo"
        Me.colRLoanNo.ReadOnly = True
        '
        'colrecordtype
        '
        resources.ApplyResources(Me.colrecordtype, "colrecordtype")
        Me.colrecordtype.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.colrecordtype.Name = "colrecordtype"
        Me.colrecordtype.ReadOnly = True
        '
        'colRLoanitemid
        '
        resources.ApplyResources(Me.colRLoanitemid, "colRLoanitemid")
        Me.colRLoanitemid.Name = "colRLoanitemid"
        Me.colRLoanitemid.ReadOnly = True
        '
        'colRLoanBarcode
        '
        resources.ApplyResources(Me.colRLoanBarcode, "colRLoanBarcode")
        Me.colRLoanBarcode.Name = "colRLoanBarcode"
        Me.colRLoanBarcode.ReadOnly = True
        '
        'colRLoanCallno
        '
        resources.ApplyResources(Me.colRLoanCallno, "colRLoanCallno")
        Me.colRLoanCallno.Name = "colRLoanCallno"
        Me.colRLoanCallno.ReadOnly = True
        '
        'colRLoanTitle
        '
        Me.colRLoanTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.colRLoanTitle, "colRLoanTitle")
        Me.colRLoanTitle.Name = "colRLoanTitle"
        Me.colRLoanTitle.ReadOnly = True
        '
        'colRLoanitemclass
        '
        resources.ApplyResources(Me.colRLoanitemclass, "colRLoanitemclass")
        Me.colRLoanitemclass.Name = "colRLoanitemclass"
        Me.colRLoanitemclass.ReadOnly = True
        '
        'colRLoanstatus
        '
        resources.ApplyResources(Me.colRLoanstatus, "colRLoanstatus")
        Me.colRLoanstatus.Name = "colRLoanstatus"
        Me.colRLoanstatus.ReadOnly = True
        '
        'colRLoanSendtoLoc
        '
        Me.colRLoanSendtoLoc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.colRLoanSendtoLoc, "colRLoanSendtoLoc")
        Me.colRLoanSendtoLoc.Name = "colRLoanSendtoLoc"
        Me.colRLoanSendtoLoc.ReadOnly = True
        '
        'colRLoanPatronname
        '
        resources.ApplyResources(Me.colRLoanPatronname, "colRLoanPatronname")
        Me.colRLoanPatronname.Name = "colRLoanPatronname"
        Me.colRLoanPatronname.ReadOnly = True
        '
        'colRloanRequestdate
        '
        resources.ApplyResources(Me.colRloanRequestdate, "colRloanRequestdate")
        Me.colRloanRequestdate.Name = "colRloanRequestdate"
        Me.colRloanRequestdate.ReadOnly = True
        '
        'colRloanRequesttime
        '
        resources.ApplyResources(Me.colRloanRequesttime, "colRloanRequesttime")
        Me.colRloanRequesttime.Name = "colRloanRequesttime"
        Me.colRloanRequesttime.ReadOnly = True
        '
        'colRLoanCancelReq
        '
        resources.ApplyResources(Me.colRLoanCancelReq, "colRLoanCancelReq")
        Me.colRLoanCancelReq.Name = "colRLoanCancelReq"
        Me.colRLoanCancelReq.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colRLoanCancelReq.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colRLoanreqID
        '
        resources.ApplyResources(Me.colRLoanreqID, "colRLoanreqID")
        Me.colRLoanreqID.Name = "colRLoanreqID"
        '
        'colRloanRtype
        '
        Me.colRloanRtype.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colRloanRtype, "colRloanRtype")
        Me.colRloanRtype.Name = "colRloanRtype"
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        '
        'ToolStrip3
        '
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefresh, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.cbodatatype, Me.ToolStripLabel2, Me.tstfindbarcode})
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefresh.Image = Global.Circulation.My.Resources.Resources.Refresh32
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'cbodatatype
        '
        resources.ApplyResources(Me.cbodatatype, "cbodatatype")
        Me.cbodatatype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbodatatype.DropDownWidth = 200
        Me.cbodatatype.Name = "cbodatatype"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'tstfindbarcode
        '
        Me.tstfindbarcode.Name = "tstfindbarcode"
        resources.ApplyResources(Me.tstfindbarcode, "tstfindbarcode")
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'tpSent
        '
        Me.tpSent.Controls.Add(Me.chkAllTransit)
        Me.tpSent.Controls.Add(Me.dgvIntransit)
        Me.tpSent.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.tpSent, "tpSent")
        Me.tpSent.Name = "tpSent"
        Me.tpSent.UseVisualStyleBackColor = True
        '
        'chkAllTransit
        '
        resources.ApplyResources(Me.chkAllTransit, "chkAllTransit")
        Me.chkAllTransit.Name = "chkAllTransit"
        Me.chkAllTransit.UseVisualStyleBackColor = True
        '
        'dgvIntransit
        '
        Me.dgvIntransit.AllowUserToAddRows = False
        Me.dgvIntransit.AllowUserToDeleteRows = False
        Me.dgvIntransit.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvIntransit.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvIntransit.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIntransit.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvIntransit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIntransit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIntrCheck, Me.colIntrNo, Me.colIntrItemid, Me.colIntrBarcode, Me.colIntrCallno, Me.colIntrTitle, Me.colIntrItemClass, Me.colIntrStatus, Me.colIntrSendtoLoc, Me.colIntrCancelReq, Me.colIntrRequestID, Me.colIntrPatronname, Me.colIntrRequestDate, Me.colIntrRequestTime, Me.Column2})
        resources.ApplyResources(Me.dgvIntransit, "dgvIntransit")
        Me.dgvIntransit.MultiSelect = False
        Me.dgvIntransit.Name = "dgvIntransit"
        Me.dgvIntransit.RowHeadersVisible = False
        Me.dgvIntransit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colIntrCheck
        '
        resources.ApplyResources(Me.colIntrCheck, "colIntrCheck")
        Me.colIntrCheck.Name = "colIntrCheck"
        '
        'colIntrNo
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIntrNo.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.colIntrNo, "colIntrNo")
        Me.colIntrNo.Name = "colIntrNo"
        Me.colIntrNo.ReadOnly = True
        '
        'colIntrItemid
        '
        resources.ApplyResources(Me.colIntrItemid, "colIntrItemid")
        Me.colIntrItemid.Name = "colIntrItemid"
        '
        'colIntrBarcode
        '
        resources.ApplyResources(Me.colIntrBarcode, "colIntrBarcode")
        Me.colIntrBarcode.Name = "colIntrBarcode"
        Me.colIntrBarcode.ReadOnly = True
        '
        'colIntrCallno
        '
        resources.ApplyResources(Me.colIntrCallno, "colIntrCallno")
        Me.colIntrCallno.Name = "colIntrCallno"
        Me.colIntrCallno.ReadOnly = True
        '
        'colIntrTitle
        '
        resources.ApplyResources(Me.colIntrTitle, "colIntrTitle")
        Me.colIntrTitle.Name = "colIntrTitle"
        Me.colIntrTitle.ReadOnly = True
        '
        'colIntrItemClass
        '
        resources.ApplyResources(Me.colIntrItemClass, "colIntrItemClass")
        Me.colIntrItemClass.Name = "colIntrItemClass"
        Me.colIntrItemClass.ReadOnly = True
        '
        'colIntrStatus
        '
        resources.ApplyResources(Me.colIntrStatus, "colIntrStatus")
        Me.colIntrStatus.Name = "colIntrStatus"
        Me.colIntrStatus.ReadOnly = True
        '
        'colIntrSendtoLoc
        '
        Me.colIntrSendtoLoc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.colIntrSendtoLoc, "colIntrSendtoLoc")
        Me.colIntrSendtoLoc.Name = "colIntrSendtoLoc"
        Me.colIntrSendtoLoc.ReadOnly = True
        '
        'colIntrCancelReq
        '
        resources.ApplyResources(Me.colIntrCancelReq, "colIntrCancelReq")
        Me.colIntrCancelReq.Name = "colIntrCancelReq"
        Me.colIntrCancelReq.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colIntrCancelReq.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colIntrRequestID
        '
        resources.ApplyResources(Me.colIntrRequestID, "colIntrRequestID")
        Me.colIntrRequestID.Name = "colIntrRequestID"
        '
        'colIntrPatronname
        '
        resources.ApplyResources(Me.colIntrPatronname, "colIntrPatronname")
        Me.colIntrPatronname.Name = "colIntrPatronname"
        '
        'colIntrRequestDate
        '
        resources.ApplyResources(Me.colIntrRequestDate, "colIntrRequestDate")
        Me.colIntrRequestDate.Name = "colIntrRequestDate"
        '
        'colIntrRequestTime
        '
        resources.ApplyResources(Me.colIntrRequestTime, "colIntrRequestTime")
        Me.colIntrRequestTime.Name = "colIntrRequestTime"
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrintIntransit})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbPrintIntransit
        '
        resources.ApplyResources(Me.tsbPrintIntransit, "tsbPrintIntransit")
        Me.tsbPrintIntransit.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrintIntransit.Image = Global.Circulation.My.Resources.Resources.Print32
        Me.tsbPrintIntransit.Name = "tsbPrintIntransit"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'DataGridViewTextBoxColumn22
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn22, "DataGridViewTextBoxColumn22")
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'FrmCirRequestedWaitingtransit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmCirRequestedWaitingtransit"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvRequestforLoan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.tpSent.ResumeLayout(False)
        Me.tpSent.PerformLayout()
        CType(Me.dgvIntransit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSendbarcode As System.Windows.Forms.TextBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvRequestforLoan As System.Windows.Forms.DataGridView
    Friend WithEvents tpSent As System.Windows.Forms.TabPage
    Friend WithEvents chkAllTransit As System.Windows.Forms.CheckBox
    Friend WithEvents dgvIntransit As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrintIntransit As System.Windows.Forms.ToolStripButton

    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbodatatype As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbrequestdate As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbltransitTolocation As System.Windows.Forms.Label
    Friend WithEvents lblcallno As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblbtitle As System.Windows.Forms.Label
    Friend WithEvents lblitemstatus As System.Windows.Forms.Label
    Friend WithEvents lbllocation As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblbarcode As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblrequestdate As System.Windows.Forms.Label
    Friend WithEvents lblresult As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblcurrentlocation As System.Windows.Forms.Label
    Friend WithEvents lbpatronrequest As System.Windows.Forms.Label
    Friend WithEvents lblpatronrequest As System.Windows.Forms.Label
    Friend WithEvents colIntrCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colIntrNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrItemClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrSendtoLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrCancelReq As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colIntrRequestID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrRequestDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIntrRequestTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents colRLoancheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colRLoanNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrecordtype As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colRLoanitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRLoanBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRLoanCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRLoanTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRLoanitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRLoanstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRLoanSendtoLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRLoanPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRloanRequestdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRloanRequesttime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRLoanCancelReq As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colRLoanreqID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRloanRtype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstfindbarcode As System.Windows.Forms.ToolStripTextBox
End Class
