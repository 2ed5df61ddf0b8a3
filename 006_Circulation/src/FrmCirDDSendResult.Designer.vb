<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirDDSendResult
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
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirDDSendResult))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtGRPCODE = New System.Windows.Forms.TextBox()
        Me.btnGRPCODE = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtUsercode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPatronName = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtddLocationname = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtOfficer = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtexamdatetime = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtcost = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rbtCash = New System.Windows.Forms.RadioButton()
        Me.rbtdeposit = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ttEvidence = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnEvidence = New System.Windows.Forms.Button()
        Me.btnSelectfile = New System.Windows.Forms.Button()
        Me.btnSearchRespOfficer = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtsenddate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtresponseofficer = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.gbpayment = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtpayStatus = New System.Windows.Forms.TextBox()
        Me.btnPay = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEvidence = New System.Windows.Forms.TextBox()
        Me.rtbnote = New System.Windows.Forms.RichTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgvDDGRPItemSend = New System.Windows.Forms.DataGridView()
        Me.colSendBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSendTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSendItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dgvDDGRPItem = New System.Windows.Forms.DataGridView()
        Me.colBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOut = New System.Windows.Forms.Button()
        Me.btnOutAll = New System.Windows.Forms.Button()
        Me.btnInAll = New System.Windows.Forms.Button()
        Me.btnIn = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pbUploadComplete = New System.Windows.Forms.PictureBox()
        Me.ptbHelpItems = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ptbHelpEvidence = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ttItems = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.gbpayment.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvDDGRPItemSend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDDGRPItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pbUploadComplete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbHelpItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbHelpEvidence, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtGRPCODE
        '
        resources.ApplyResources(Me.txtGRPCODE, "txtGRPCODE")
        Me.txtGRPCODE.Name = "txtGRPCODE"
        '
        'btnGRPCODE
        '
        Me.btnGRPCODE.Image = My.Resources.Resources.FormSearch20
        resources.ApplyResources(Me.btnGRPCODE, "btnGRPCODE")
        Me.btnGRPCODE.Name = "btnGRPCODE"
        Me.ttEvidence.SetToolTip(Me.btnGRPCODE, resources.GetString("btnGRPCODE.ToolTip"))
        Me.btnGRPCODE.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtUsercode
        '
        resources.ApplyResources(Me.txtUsercode, "txtUsercode")
        Me.txtUsercode.Name = "txtUsercode"
        Me.txtUsercode.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtPatronName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPatronName, 2)
        resources.ApplyResources(Me.txtPatronName, "txtPatronName")
        Me.txtPatronName.Name = "txtPatronName"
        Me.txtPatronName.ReadOnly = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtddLocationname
        '
        resources.ApplyResources(Me.txtddLocationname, "txtddLocationname")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtddLocationname, 2)
        Me.txtddLocationname.Name = "txtddLocationname"
        Me.txtddLocationname.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtOfficer
        '
        resources.ApplyResources(Me.txtOfficer, "txtOfficer")
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtOfficer, 2)
        Me.txtOfficer.Name = "txtOfficer"
        Me.txtOfficer.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtexamdatetime
        '
        resources.ApplyResources(Me.txtexamdatetime, "txtexamdatetime")
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtexamdatetime, 2)
        Me.txtexamdatetime.Name = "txtexamdatetime"
        Me.txtexamdatetime.ReadOnly = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtcost
        '
        resources.ApplyResources(Me.txtcost, "txtcost")
        Me.txtcost.Name = "txtcost"
        Me.txtcost.ReadOnly = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'dlgOpen
        '
        Me.dlgOpen.FileName = "OpenFileDialog2"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'rbtCash
        '
        resources.ApplyResources(Me.rbtCash, "rbtCash")
        Me.rbtCash.Name = "rbtCash"
        Me.rbtCash.UseVisualStyleBackColor = True
        '
        'rbtdeposit
        '
        resources.ApplyResources(Me.rbtdeposit, "rbtdeposit")
        Me.rbtdeposit.Name = "rbtdeposit"
        Me.rbtdeposit.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel4.SetColumnSpan(Me.TableLayoutPanel2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.rbtCash, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rbtdeposit, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btnEvidence
        '
        resources.ApplyResources(Me.btnEvidence, "btnEvidence")
        Me.btnEvidence.Image = My.Resources.Resources.FormSearch20
        Me.btnEvidence.Name = "btnEvidence"
        Me.ttEvidence.SetToolTip(Me.btnEvidence, resources.GetString("btnEvidence.ToolTip"))
        Me.btnEvidence.UseVisualStyleBackColor = True
        '
        'btnSelectfile
        '
        resources.ApplyResources(Me.btnSelectfile, "btnSelectfile")
        Me.btnSelectfile.Image = My.Resources.Resources.OpenFile16
        Me.btnSelectfile.Name = "btnSelectfile"
        Me.ttEvidence.SetToolTip(Me.btnSelectfile, resources.GetString("btnSelectfile.ToolTip"))
        Me.btnSelectfile.UseVisualStyleBackColor = True
        '
        'btnSearchRespOfficer
        '
        resources.ApplyResources(Me.btnSearchRespOfficer, "btnSearchRespOfficer")
        Me.btnSearchRespOfficer.Image = My.Resources.Resources.FormSearch20
        Me.btnSearchRespOfficer.Name = "btnSearchRespOfficer"
        Me.ttEvidence.SetToolTip(Me.btnSearchRespOfficer, resources.GetString("btnSearchRespOfficer.ToolTip"))
        Me.btnSearchRespOfficer.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Image = My.Resources.Resources.FormClear20
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Name = "btnClear"
        Me.ttEvidence.SetToolTip(Me.btnClear, resources.GetString("btnClear.ToolTip"))
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtsenddate
        '
        resources.ApplyResources(Me.txtsenddate, "txtsenddate")
        Me.txtsenddate.Name = "txtsenddate"
        Me.txtsenddate.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtresponseofficer
        '
        resources.ApplyResources(Me.txtresponseofficer, "txtresponseofficer")
        Me.txtresponseofficer.Name = "txtresponseofficer"
        Me.txtresponseofficer.ReadOnly = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'gbpayment
        '
        Me.gbpayment.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.gbpayment, "gbpayment")
        Me.gbpayment.Name = "gbpayment"
        Me.gbpayment.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.txtpayStatus, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnPay, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtcost, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label12, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'txtpayStatus
        '
        resources.ApplyResources(Me.txtpayStatus, "txtpayStatus")
        Me.txtpayStatus.Name = "txtpayStatus"
        Me.txtpayStatus.ReadOnly = True
        Me.txtpayStatus.Tag = "0"
        '
        'btnPay
        '
        resources.ApplyResources(Me.btnPay, "btnPay")
        Me.btnPay.Name = "btnPay"
        Me.btnPay.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtexamdatetime, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtOfficer, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.btnSearchRespOfficer, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtresponseofficer, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.gbpayment)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtEvidence
        '
        resources.ApplyResources(Me.txtEvidence, "txtEvidence")
        Me.txtEvidence.Name = "txtEvidence"
        '
        'rtbnote
        '
        resources.ApplyResources(Me.rtbnote, "rtbnote")
        Me.rtbnote.Name = "rtbnote"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'dgvDDGRPItemSend
        '
        Me.dgvDDGRPItemSend.AllowUserToAddRows = False
        Me.dgvDDGRPItemSend.AllowUserToDeleteRows = False
        Me.dgvDDGRPItemSend.AllowUserToResizeRows = False
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDDGRPItemSend.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1
        resources.ApplyResources(Me.dgvDDGRPItemSend, "dgvDDGRPItemSend")
        Me.dgvDDGRPItemSend.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDDGRPItemSend.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDDGRPItemSend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDDGRPItemSend.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSendBarcode, Me.colSendTitle, Me.colSendItemID})
        Me.dgvDDGRPItemSend.MultiSelect = False
        Me.dgvDDGRPItemSend.Name = "dgvDDGRPItemSend"
        Me.dgvDDGRPItemSend.ReadOnly = True
        Me.dgvDDGRPItemSend.RowHeadersVisible = False
        Me.dgvDDGRPItemSend.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colSendBarcode
        '
        resources.ApplyResources(Me.colSendBarcode, "colSendBarcode")
        Me.colSendBarcode.Name = "colSendBarcode"
        Me.colSendBarcode.ReadOnly = True
        '
        'colSendTitle
        '
        Me.colSendTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colSendTitle, "colSendTitle")
        Me.colSendTitle.Name = "colSendTitle"
        Me.colSendTitle.ReadOnly = True
        '
        'colSendItemID
        '
        resources.ApplyResources(Me.colSendItemID, "colSendItemID")
        Me.colSendItemID.Name = "colSendItemID"
        Me.colSendItemID.ReadOnly = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Name = "Label15"
        '
        'dgvDDGRPItem
        '
        Me.dgvDDGRPItem.AllowUserToAddRows = False
        Me.dgvDDGRPItem.AllowUserToDeleteRows = False
        Me.dgvDDGRPItem.AllowUserToResizeRows = False
        dataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDDGRPItem.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle2
        resources.ApplyResources(Me.dgvDDGRPItem, "dgvDDGRPItem")
        Me.dgvDDGRPItem.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDDGRPItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDDGRPItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDDGRPItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBarcode, Me.colTitle, Me.colItemID})
        Me.dgvDDGRPItem.MultiSelect = False
        Me.dgvDDGRPItem.Name = "dgvDDGRPItem"
        Me.dgvDDGRPItem.ReadOnly = True
        Me.dgvDDGRPItem.RowHeadersVisible = False
        Me.dgvDDGRPItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colBarcode
        '
        resources.ApplyResources(Me.colBarcode, "colBarcode")
        Me.colBarcode.Name = "colBarcode"
        Me.colBarcode.ReadOnly = True
        '
        'colTitle
        '
        Me.colTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colTitle, "colTitle")
        Me.colTitle.Name = "colTitle"
        Me.colTitle.ReadOnly = True
        '
        'colItemID
        '
        resources.ApplyResources(Me.colItemID, "colItemID")
        Me.colItemID.Name = "colItemID"
        Me.colItemID.ReadOnly = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btnOut, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.btnOutAll, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.btnInAll, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnIn, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'btnOut
        '
        resources.ApplyResources(Me.btnOut, "btnOut")
        Me.btnOut.Name = "btnOut"
        Me.btnOut.UseVisualStyleBackColor = True
        '
        'btnOutAll
        '
        Me.btnOutAll.BackgroundImage = My.Resources.Resources.FastPrevious
        resources.ApplyResources(Me.btnOutAll, "btnOutAll")
        Me.btnOutAll.Name = "btnOutAll"
        Me.btnOutAll.UseVisualStyleBackColor = True
        '
        'btnInAll
        '
        Me.btnInAll.BackgroundImage = My.Resources.Resources.FastNext
        resources.ApplyResources(Me.btnInAll, "btnInAll")
        Me.btnInAll.Name = "btnInAll"
        Me.btnInAll.UseVisualStyleBackColor = True
        '
        'btnIn
        '
        resources.ApplyResources(Me.btnIn, "btnIn")
        Me.btnIn.Name = "btnIn"
        Me.btnIn.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pbUploadComplete)
        Me.Panel2.Controls.Add(Me.btnSelectfile)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel2.Controls.Add(Me.dgvDDGRPItem)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.ptbHelpItems)
        Me.Panel2.Controls.Add(Me.dgvDDGRPItemSend)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.rtbnote)
        Me.Panel2.Controls.Add(Me.btnEvidence)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.txtEvidence)
        Me.Panel2.Controls.Add(Me.ptbHelpEvidence)
        Me.Panel2.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'pbUploadComplete
        '
        resources.ApplyResources(Me.pbUploadComplete, "pbUploadComplete")
        Me.pbUploadComplete.BackColor = System.Drawing.Color.Transparent
        Me.pbUploadComplete.BackgroundImage = My.Resources.Resources.Complete16
        Me.pbUploadComplete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbUploadComplete.Name = "pbUploadComplete"
        Me.pbUploadComplete.TabStop = False
        '
        'ptbHelpItems
        '
        Me.ptbHelpItems.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ptbHelpItems, "ptbHelpItems")
        Me.ptbHelpItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ptbHelpItems.Image = My.Resources.Resources.Help16
        Me.ptbHelpItems.Name = "ptbHelpItems"
        Me.ptbHelpItems.TabStop = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Name = "Label17"
        '
        'ptbHelpEvidence
        '
        resources.ApplyResources(Me.ptbHelpEvidence, "ptbHelpEvidence")
        Me.ptbHelpEvidence.BackColor = System.Drawing.Color.Transparent
        Me.ptbHelpEvidence.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ptbHelpEvidence.Image = My.Resources.Resources.Help16
        Me.ptbHelpEvidence.Name = "ptbHelpEvidence"
        Me.ptbHelpEvidence.TabStop = False
        '
        'Panel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Controls.Add(Me.txtGRPCODE)
        Me.Panel3.Controls.Add(Me.btnClear)
        Me.Panel3.Controls.Add(Me.btnGRPCODE)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtsenddate, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUsercode, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtddLocationname, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPatronName, 2, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'FrmCirDDSendResult
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmCirDDSendResult"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.gbpayment.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvDDGRPItemSend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDDGRPItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pbUploadComplete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbHelpItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbHelpEvidence, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnGRPCODE As System.Windows.Forms.Button
    Friend WithEvents txtGRPCODE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtPatronName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUsercode As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtddLocationname As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtOfficer As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtexamdatetime As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtcost As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbtdeposit As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCash As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ttEvidence As System.Windows.Forms.ToolTip
    Friend WithEvents txtsenddate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtresponseofficer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSearchRespOfficer As System.Windows.Forms.Button
    Friend WithEvents gbpayment As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ttItems As System.Windows.Forms.ToolTip
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSelectfile As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOut As System.Windows.Forms.Button
    Friend WithEvents btnOutAll As System.Windows.Forms.Button
    Friend WithEvents btnInAll As System.Windows.Forms.Button
    Friend WithEvents btnIn As System.Windows.Forms.Button
    Friend WithEvents dgvDDGRPItem As System.Windows.Forms.DataGridView
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ptbHelpItems As System.Windows.Forms.PictureBox
    Friend WithEvents dgvDDGRPItemSend As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rtbnote As System.Windows.Forms.RichTextBox
    Friend WithEvents btnEvidence As System.Windows.Forms.Button
    Friend WithEvents txtEvidence As System.Windows.Forms.TextBox
    Friend WithEvents ptbHelpEvidence As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pbUploadComplete As System.Windows.Forms.PictureBox
    Friend WithEvents btnPay As System.Windows.Forms.Button
    Friend WithEvents txtpayStatus As System.Windows.Forms.TextBox
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSendBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSendTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSendItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
