<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirWaitingReceive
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirWaitingReceive))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvWaitingReceive = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrcallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrtitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwritemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colwrRequestid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrRequestDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrRequestTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwrItemstatusid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvReceived = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrItemclassname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrItemstatusname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrExpiredate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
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
        Me.lbltransitFromlocation = New System.Windows.Forms.Label()
        Me.lblcallno = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbexpiredate = New System.Windows.Forms.Label()
        Me.lblexpiredate = New System.Windows.Forms.Label()
        Me.lbrequestdate = New System.Windows.Forms.Label()
        Me.lblrequestdate = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtReceiveBarcode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblItemdisplay = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tstfindbarcode = New System.Windows.Forms.ToolStripTextBox()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvWaitingReceive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvReceived, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dgvWaitingReceive
        '
        Me.dgvWaitingReceive.AllowUserToAddRows = False
        Me.dgvWaitingReceive.AllowUserToDeleteRows = False
        Me.dgvWaitingReceive.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvWaitingReceive.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvWaitingReceive.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWaitingReceive.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvWaitingReceive.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWaitingReceive.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.colwrItemid, Me.colwrbarcode, Me.colwrcallno, Me.colwrtitle, Me.colwritemclass, Me.colwrstatus, Me.colwrLocation, Me.DataGridViewImageColumn1, Me.colwrRequestid, Me.colwrRequestDate, Me.colwrRequestTime, Me.colwrPatronname, Me.colwrItemstatusid, Me.Column2})
        resources.ApplyResources(Me.dgvWaitingReceive, "dgvWaitingReceive")
        Me.dgvWaitingReceive.MultiSelect = False
        Me.dgvWaitingReceive.Name = "dgvWaitingReceive"
        Me.dgvWaitingReceive.RowHeadersVisible = False
        Me.dgvWaitingReceive.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'colwrItemid
        '
        resources.ApplyResources(Me.colwrItemid, "colwrItemid")
        Me.colwrItemid.Name = "colwrItemid"
        '
        'colwrbarcode
        '
        resources.ApplyResources(Me.colwrbarcode, "colwrbarcode")
        Me.colwrbarcode.Name = "colwrbarcode"
        Me.colwrbarcode.ReadOnly = True
        '
        'colwrcallno
        '
        resources.ApplyResources(Me.colwrcallno, "colwrcallno")
        Me.colwrcallno.Name = "colwrcallno"
        Me.colwrcallno.ReadOnly = True
        '
        'colwrtitle
        '
        resources.ApplyResources(Me.colwrtitle, "colwrtitle")
        Me.colwrtitle.Name = "colwrtitle"
        Me.colwrtitle.ReadOnly = True
        '
        'colwritemclass
        '
        resources.ApplyResources(Me.colwritemclass, "colwritemclass")
        Me.colwritemclass.Name = "colwritemclass"
        Me.colwritemclass.ReadOnly = True
        '
        'colwrstatus
        '
        resources.ApplyResources(Me.colwrstatus, "colwrstatus")
        Me.colwrstatus.Name = "colwrstatus"
        Me.colwrstatus.ReadOnly = True
        '
        'colwrLocation
        '
        Me.colwrLocation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.colwrLocation, "colwrLocation")
        Me.colwrLocation.Name = "colwrLocation"
        Me.colwrLocation.ReadOnly = True
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colwrRequestid
        '
        resources.ApplyResources(Me.colwrRequestid, "colwrRequestid")
        Me.colwrRequestid.Name = "colwrRequestid"
        '
        'colwrRequestDate
        '
        resources.ApplyResources(Me.colwrRequestDate, "colwrRequestDate")
        Me.colwrRequestDate.Name = "colwrRequestDate"
        '
        'colwrRequestTime
        '
        resources.ApplyResources(Me.colwrRequestTime, "colwrRequestTime")
        Me.colwrRequestTime.Name = "colwrRequestTime"
        '
        'colwrPatronname
        '
        resources.ApplyResources(Me.colwrPatronname, "colwrPatronname")
        Me.colwrPatronname.Name = "colwrPatronname"
        '
        'colwrItemstatusid
        '
        resources.ApplyResources(Me.colwrItemstatusid, "colwrItemstatusid")
        Me.colwrItemstatusid.Name = "colwrItemstatusid"
        Me.colwrItemstatusid.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'dgvReceived
        '
        Me.dgvReceived.AllowUserToAddRows = False
        Me.dgvReceived.AllowUserToDeleteRows = False
        Me.dgvReceived.AllowUserToResizeColumns = False
        Me.dgvReceived.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvReceived.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvReceived.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReceived.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvReceived.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReceived.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn13, Me.colrItemid, Me.colrBarcode, Me.colrCallno, Me.colrTitle, Me.colrItemclassname, Me.colrItemstatusname, Me.Column3, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.colrPatronname, Me.colrExpiredate, Me.Column1})
        resources.ApplyResources(Me.dgvReceived, "dgvReceived")
        Me.dgvReceived.MultiSelect = False
        Me.dgvReceived.Name = "dgvReceived"
        Me.dgvReceived.RowHeadersVisible = False
        Me.dgvReceived.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'colrItemid
        '
        resources.ApplyResources(Me.colrItemid, "colrItemid")
        Me.colrItemid.Name = "colrItemid"
        '
        'colrBarcode
        '
        resources.ApplyResources(Me.colrBarcode, "colrBarcode")
        Me.colrBarcode.Name = "colrBarcode"
        Me.colrBarcode.ReadOnly = True
        '
        'colrCallno
        '
        resources.ApplyResources(Me.colrCallno, "colrCallno")
        Me.colrCallno.Name = "colrCallno"
        Me.colrCallno.ReadOnly = True
        '
        'colrTitle
        '
        resources.ApplyResources(Me.colrTitle, "colrTitle")
        Me.colrTitle.Name = "colrTitle"
        Me.colrTitle.ReadOnly = True
        '
        'colrItemclassname
        '
        resources.ApplyResources(Me.colrItemclassname, "colrItemclassname")
        Me.colrItemclassname.Name = "colrItemclassname"
        Me.colrItemclassname.ReadOnly = True
        '
        'colrItemstatusname
        '
        resources.ApplyResources(Me.colrItemstatusname, "colrItemstatusname")
        Me.colrItemstatusname.Name = "colrItemstatusname"
        Me.colrItemstatusname.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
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
        'colrPatronname
        '
        resources.ApplyResources(Me.colrPatronname, "colrPatronname")
        Me.colrPatronname.Name = "colrPatronname"
        Me.colrPatronname.ReadOnly = True
        '
        'colrExpiredate
        '
        resources.ApplyResources(Me.colrExpiredate, "colrExpiredate")
        Me.colrExpiredate.Name = "colrExpiredate"
        Me.colrExpiredate.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox3)
        Me.Panel4.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Panel5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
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
        Me.TableLayoutPanel1.Controls.Add(Me.lbltransitFromlocation, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcallno, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbexpiredate, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblexpiredate, 6, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbrequestdate, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblrequestdate, 4, 3)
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
        'lbltransitFromlocation
        '
        resources.ApplyResources(Me.lbltransitFromlocation, "lbltransitFromlocation")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lbltransitFromlocation, 2)
        Me.lbltransitFromlocation.Name = "lbltransitFromlocation"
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
        'lbexpiredate
        '
        resources.ApplyResources(Me.lbexpiredate, "lbexpiredate")
        Me.lbexpiredate.Name = "lbexpiredate"
        '
        'lblexpiredate
        '
        resources.ApplyResources(Me.lblexpiredate, "lblexpiredate")
        Me.lblexpiredate.Name = "lblexpiredate"
        '
        'lbrequestdate
        '
        resources.ApplyResources(Me.lbrequestdate, "lbrequestdate")
        Me.lbrequestdate.Name = "lbrequestdate"
        '
        'lblrequestdate
        '
        resources.ApplyResources(Me.lblrequestdate, "lblrequestdate")
        Me.lblrequestdate.Name = "lblrequestdate"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtReceiveBarcode)
        Me.Panel1.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'txtReceiveBarcode
        '
        resources.ApplyResources(Me.txtReceiveBarcode, "txtReceiveBarcode")
        Me.txtReceiveBarcode.Name = "txtReceiveBarcode"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblItemdisplay)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblItemdisplay
        '
        resources.ApplyResources(Me.lblItemdisplay, "lblItemdisplay")
        Me.lblItemdisplay.ForeColor = System.Drawing.Color.Blue
        Me.lblItemdisplay.Name = "lblItemdisplay"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvWaitingReceive)
        Me.TabPage1.Controls.Add(Me.ToolStrip3)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvReceived)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ToolStrip3
        '
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefresh, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.tstfindbarcode})
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefresh.Image = My.Resources.Resources.Refresh32
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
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
        'FrmCirWaitingReceive
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmCirWaitingReceive"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvWaitingReceive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvReceived, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvWaitingReceive As System.Windows.Forms.DataGridView
    Friend WithEvents dgvReceived As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtReceiveBarcode As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblbarcode As System.Windows.Forms.Label
    Friend WithEvents lbpatronrequest As System.Windows.Forms.Label
    Friend WithEvents lblpatronrequest As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblbtitle As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblcurrentlocation As System.Windows.Forms.Label
    Friend WithEvents lbllocation As System.Windows.Forms.Label
    Friend WithEvents lblitemstatus As System.Windows.Forms.Label
    Friend WithEvents lbrequestdate As System.Windows.Forms.Label
    Friend WithEvents lblrequestdate As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lbltransitFromlocation As System.Windows.Forms.Label
    Friend WithEvents lblcallno As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblItemdisplay As System.Windows.Forms.Label
    Friend WithEvents lbexpiredate As System.Windows.Forms.Label
    Friend WithEvents lblexpiredate As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrcallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrtitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwritemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colwrRequestid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrRequestDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrRequestTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwrItemstatusid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrItemclassname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrItemstatusname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrExpiredate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstfindbarcode As System.Windows.Forms.ToolStripTextBox
End Class
