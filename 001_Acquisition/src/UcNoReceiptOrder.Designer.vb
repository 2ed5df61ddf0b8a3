Partial Class UcNoReceiptOrder
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grbINV As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtReceiptNo As System.Windows.Forms.TextBox
    Friend WithEvents txtINVCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpINVDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents DgvReceipt As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbVendor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPO As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCRT As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbBRC As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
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
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvInteam As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblTeam As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbEdefault As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsnEnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Colno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPosition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colmemberid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpositionid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcNoReceiptOrder))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbPO = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbCRT = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbBRC = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DgvReceipt = New System.Windows.Forms.DataGridView()
        Me.Colcheck1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNO1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colisn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrice1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInvoicePrice1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColreqQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcomplete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColrecpQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colrange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ckbAll1 = New System.Windows.Forms.CheckBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.grbINV = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtINVCode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpINVDate = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtReceiptNo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvInteam = New System.Windows.Forms.DataGridView()
        Me.Colno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPosition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colmemberid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpositionid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lblTeam = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEdefault = New System.Windows.Forms.ToolStripButton()
        Me.tsbEedit = New System.Windows.Forms.ToolStripButton()
        Me.tsnEnew = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DgvReceipt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.grbINV.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvInteam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbVendor, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPO, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbLocation, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbCRT, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbBRC, 3, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbVendor
        '
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbVendor, "cmbVendor")
        Me.cmbVendor.Name = "cmbVendor"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbPO
        '
        Me.cmbPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbPO, "cmbPO")
        Me.cmbPO.Name = "cmbPO"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbCRT
        '
        Me.cmbCRT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbCRT, "cmbCRT")
        Me.cmbCRT.Name = "cmbCRT"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbBRC
        '
        Me.cmbBRC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbBRC, "cmbBRC")
        Me.cmbBRC.Name = "cmbBRC"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'cmbLocation
        '
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.Name = "cmbLocation"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefresh})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Image = Global.Acquisition.My.Resources.Resources.ReFresh24x24
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DgvReceipt)
        Me.GroupBox2.Controls.Add(Me.ckbAll1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'DgvReceipt
        '
        Me.DgvReceipt.AllowUserToAddRows = False
        Me.DgvReceipt.AllowUserToDeleteRows = False
        Me.DgvReceipt.BackgroundColor = System.Drawing.Color.White
        Me.DgvReceipt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colcheck1, Me.ColNO1, Me.Colacqbibid, Me.ColTitle1, Me.Colisn, Me.ColPrice1, Me.ColInvoicePrice1, Me.ColreqQty, Me.Colcomplete, Me.ColrecpQty, Me.Colrange})
        Me.DgvReceipt.Dock = System.Windows.Forms.DockStyle.Fill
        resources.ApplyResources(Me.DgvReceipt, "DgvReceipt")
        Me.DgvReceipt.Name = "DgvReceipt"
        Me.DgvReceipt.RowHeadersVisible = False
        '
        'Colcheck1
        '
        resources.ApplyResources(Me.Colcheck1, "Colcheck1")
        Me.Colcheck1.Name = "Colcheck1"
        '
        'ColNO1
        '
        resources.ApplyResources(Me.ColNO1, "ColNO1")
        Me.ColNO1.Name = "ColNO1"
        Me.ColNO1.ReadOnly = True
        '
        'Colacqbibid
        '
        resources.ApplyResources(Me.Colacqbibid, "Colacqbibid")
        Me.Colacqbibid.Name = "Colacqbibid"
        Me.Colacqbibid.ReadOnly = True
        Me.Colacqbibid.Visible = False
        '
        'ColTitle1
        '
        Me.ColTitle1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColTitle1, "ColTitle1")
        Me.ColTitle1.Name = "ColTitle1"
        Me.ColTitle1.ReadOnly = True
        '
        'Colisn
        '
        resources.ApplyResources(Me.Colisn, "Colisn")
        Me.Colisn.Name = "Colisn"
        Me.Colisn.ReadOnly = True
        '
        'ColPrice1
        '
        resources.ApplyResources(Me.ColPrice1, "ColPrice1")
        Me.ColPrice1.Name = "ColPrice1"
        Me.ColPrice1.ReadOnly = True
        '
        'ColInvoicePrice1
        '
        resources.ApplyResources(Me.ColInvoicePrice1, "ColInvoicePrice1")
        Me.ColInvoicePrice1.Name = "ColInvoicePrice1"
        '
        'ColreqQty
        '
        resources.ApplyResources(Me.ColreqQty, "ColreqQty")
        Me.ColreqQty.Name = "ColreqQty"
        Me.ColreqQty.ReadOnly = True
        '
        'Colcomplete
        '
        resources.ApplyResources(Me.Colcomplete, "Colcomplete")
        Me.Colcomplete.Name = "Colcomplete"
        Me.Colcomplete.ReadOnly = True
        '
        'ColrecpQty
        '
        resources.ApplyResources(Me.ColrecpQty, "ColrecpQty")
        Me.ColrecpQty.Name = "ColrecpQty"
        '
        'Colrange
        '
        resources.ApplyResources(Me.Colrange, "Colrange")
        Me.Colrange.Name = "Colrange"
        Me.Colrange.ReadOnly = True
        '
        'ckbAll1
        '
        Me.ckbAll1.Dock = System.Windows.Forms.DockStyle.Top
        resources.ApplyResources(Me.ckbAll1, "ckbAll1")
        Me.ckbAll1.Name = "ckbAll1"
        Me.ckbAll1.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.grbINV)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox3)
        '
        'grbINV
        '
        Me.grbINV.Controls.Add(Me.TableLayoutPanel2)
        Me.grbINV.Dock = System.Windows.Forms.DockStyle.Fill
        resources.ApplyResources(Me.grbINV, "grbINV")
        Me.grbINV.Name = "grbINV"
        Me.grbINV.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtReceiptNo, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtINVCode, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpINVDate, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPath, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.btnBrowse, 2, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtINVCode
        '
        resources.ApplyResources(Me.txtINVCode, "txtINVCode")
        Me.txtINVCode.Name = "txtINVCode"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'dtpINVDate
        '
        Me.dtpINVDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpINVDate, "dtpINVDate")
        Me.dtpINVDate.Name = "dtpINVDate"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtReceiptNo
        '
        resources.ApplyResources(Me.txtReceiptNo, "txtReceiptNo")
        Me.txtReceiptNo.Name = "txtReceiptNo"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtPath
        '
        resources.ApplyResources(Me.txtPath, "txtPath")
        Me.txtPath.Name = "txtPath"
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgvInteam)
        Me.GroupBox3.Controls.Add(Me.ToolStrip2)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvInteam
        '
        Me.dgvInteam.AllowUserToAddRows = False
        Me.dgvInteam.AllowUserToDeleteRows = False
        Me.dgvInteam.BackgroundColor = System.Drawing.Color.White
        Me.dgvInteam.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colno, Me.ColName, Me.ColPosition, Me.Colmemberid, Me.Colpositionid})
        Me.dgvInteam.Dock = System.Windows.Forms.DockStyle.Fill
        resources.ApplyResources(Me.dgvInteam, "dgvInteam")
        Me.dgvInteam.Name = "dgvInteam"
        Me.dgvInteam.ReadOnly = True
        Me.dgvInteam.RowHeadersVisible = False
        '
        'Colno
        '
        resources.ApplyResources(Me.Colno, "Colno")
        Me.Colno.Name = "Colno"
        '
        'ColName
        '
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColName, "ColName")
        Me.ColName.Name = "ColName"
        '
        'ColPosition
        '
        resources.ApplyResources(Me.ColPosition, "ColPosition")
        Me.ColPosition.Name = "ColPosition"
        '
        'Colmemberid
        '
        resources.ApplyResources(Me.Colmemberid, "Colmemberid")
        Me.Colmemberid.Name = "Colmemberid"
        Me.Colmemberid.Visible = False
        '
        'Colpositionid
        '
        resources.ApplyResources(Me.Colpositionid, "Colpositionid")
        Me.Colpositionid.Name = "Colpositionid"
        Me.Colpositionid.Visible = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTeam, Me.ToolStripSeparator1, Me.tsbEdefault, Me.tsbEedit, Me.tsnEnew})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'lblTeam
        '
        Me.lblTeam.Name = "lblTeam"
        resources.ApplyResources(Me.lblTeam, "lblTeam")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tsbEdefault
        '
        Me.tsbEdefault.Image = Global.Acquisition.My.Resources.Resources.Undo32
        resources.ApplyResources(Me.tsbEdefault, "tsbEdefault")
        Me.tsbEdefault.Name = "tsbEdefault"
        '
        'tsbEedit
        '
        Me.tsbEedit.Image = Global.Acquisition.My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.tsbEedit, "tsbEedit")
        Me.tsbEedit.Name = "tsbEedit"
        '
        'tsnEnew
        '
        Me.tsnEnew.Image = Global.Acquisition.My.Resources.Resources.ExamineGroup24
        resources.ApplyResources(Me.tsnEnew, "tsnEnew")
        Me.tsnEnew.Name = "tsnEnew"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Controls.Add(Me.btnAdd, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnEdit, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnNew, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnCancel, 3, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.Name = "btnNew"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'UcNoReceiptOrder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me, "$this")
        Me.Name = "UcNoReceiptOrder"
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DgvReceipt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.grbINV.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvInteam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
