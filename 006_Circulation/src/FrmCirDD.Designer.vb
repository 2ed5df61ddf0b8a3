<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirDD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirDD))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.gbxPatron = New System.Windows.Forms.GroupBox()
        Me.gbxSearchPatron = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.txtPatroncode = New System.Windows.Forms.TextBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.btnPatronOk = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvDDList = New System.Windows.Forms.DataGridView()
        Me.colcheckreq = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbarcodereq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitlereq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemclassreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ddreqdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collocationnamereq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsenddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckout = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpatronidreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemidreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lnkSearchItem = New System.Windows.Forms.LinkLabel()
        Me.lblres = New System.Windows.Forms.Label()
        Me.lblItemResult = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpDD = New System.Windows.Forms.TabPage()
        Me.tpHistory = New System.Windows.Forms.TabPage()
        Me.dgvHistory = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cboRowPerPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.btnLastPage = New System.Windows.Forms.ToolStripButton()
        Me.lblallpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtpage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrv = New System.Windows.Forms.ToolStripButton()
        Me.btnFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.imglist16 = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuSelectDDlocation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.แกไขสถานทจดสงToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbxSearchPatron.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvDDList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpDD.SuspendLayout()
        Me.tpHistory.SuspendLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.mnuSelectDDlocation.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.ToolTip1.SetToolTip(Me.pnlBackground, resources.GetString("pnlBackground.ToolTip"))
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.ToolTip1.SetToolTip(Me.lblTitle, resources.GetString("lblTitle.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.gbxPatron)
        Me.Panel3.Controls.Add(Me.gbxSearchPatron)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'gbxPatron
        '
        resources.ApplyResources(Me.gbxPatron, "gbxPatron")
        Me.gbxPatron.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbxPatron.Name = "gbxPatron"
        Me.gbxPatron.TabStop = False
        Me.ToolTip1.SetToolTip(Me.gbxPatron, resources.GetString("gbxPatron.ToolTip"))
        '
        'gbxSearchPatron
        '
        resources.ApplyResources(Me.gbxSearchPatron, "gbxSearchPatron")
        Me.gbxSearchPatron.Controls.Add(Me.btnRefresh)
        Me.gbxSearchPatron.Controls.Add(Me.lnkSearchPatron)
        Me.gbxSearchPatron.Controls.Add(Me.txtPatroncode)
        Me.gbxSearchPatron.Controls.Add(Me.btnClear)
        Me.gbxSearchPatron.Controls.Add(Me.lblresult)
        Me.gbxSearchPatron.Controls.Add(Me.btnPatronOk)
        Me.gbxSearchPatron.Name = "gbxSearchPatron"
        Me.gbxSearchPatron.TabStop = False
        Me.ToolTip1.SetToolTip(Me.gbxSearchPatron, resources.GetString("gbxSearchPatron.ToolTip"))
        '
        'btnRefresh
        '
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.Name = "btnRefresh"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, resources.GetString("btnRefresh.ToolTip"))
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lnkSearchPatron
        '
        resources.ApplyResources(Me.lnkSearchPatron, "lnkSearchPatron")
        Me.lnkSearchPatron.Name = "lnkSearchPatron"
        Me.lnkSearchPatron.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkSearchPatron, resources.GetString("lnkSearchPatron.ToolTip"))
        '
        'txtPatroncode
        '
        resources.ApplyResources(Me.txtPatroncode, "txtPatroncode")
        Me.txtPatroncode.BackColor = System.Drawing.Color.White
        Me.txtPatroncode.Name = "txtPatroncode"
        Me.ToolTip1.SetToolTip(Me.txtPatroncode, resources.GetString("txtPatroncode.ToolTip"))
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Image = My.Resources.Resources.FormClear20
        Me.btnClear.Name = "btnClear"
        Me.ToolTip1.SetToolTip(Me.btnClear, resources.GetString("btnClear.ToolTip"))
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'lblresult
        '
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblresult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblresult.ForeColor = System.Drawing.Color.Red
        Me.lblresult.Name = "lblresult"
        Me.ToolTip1.SetToolTip(Me.lblresult, resources.GetString("lblresult.ToolTip"))
        '
        'btnPatronOk
        '
        resources.ApplyResources(Me.btnPatronOk, "btnPatronOk")
        Me.btnPatronOk.Image = My.Resources.Resources.FormSearch20
        Me.btnPatronOk.Name = "btnPatronOk"
        Me.ToolTip1.SetToolTip(Me.btnPatronOk, resources.GetString("btnPatronOk.ToolTip"))
        Me.btnPatronOk.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.dgvDDList)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'dgvDDList
        '
        resources.ApplyResources(Me.dgvDDList, "dgvDDList")
        Me.dgvDDList.AllowUserToAddRows = False
        Me.dgvDDList.AllowUserToDeleteRows = False
        Me.dgvDDList.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDDList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDDList.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDDList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDDList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDDList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colcheckreq, Me.DataGridViewTextBoxColumn2, Me.colbarcodereq, Me.coltitlereq, Me.colitemclassreq, Me.ddreqdate, Me.collocationnamereq, Me.colsenddate, Me.colCheckout, Me.colDelete, Me.DataGridViewTextBoxColumn9, Me.colddlocationid, Me.colpatronidreq, Me.colitemidreq, Me.colddid})
        Me.dgvDDList.MultiSelect = False
        Me.dgvDDList.Name = "dgvDDList"
        Me.dgvDDList.ReadOnly = True
        Me.dgvDDList.RowHeadersVisible = False
        Me.dgvDDList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTip1.SetToolTip(Me.dgvDDList, resources.GetString("dgvDDList.ToolTip"))
        '
        'colcheckreq
        '
        resources.ApplyResources(Me.colcheckreq, "colcheckreq")
        Me.colcheckreq.Name = "colcheckreq"
        Me.colcheckreq.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'colbarcodereq
        '
        resources.ApplyResources(Me.colbarcodereq, "colbarcodereq")
        Me.colbarcodereq.Name = "colbarcodereq"
        Me.colbarcodereq.ReadOnly = True
        '
        'coltitlereq
        '
        Me.coltitlereq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.coltitlereq, "coltitlereq")
        Me.coltitlereq.Name = "coltitlereq"
        Me.coltitlereq.ReadOnly = True
        '
        'colitemclassreq
        '
        resources.ApplyResources(Me.colitemclassreq, "colitemclassreq")
        Me.colitemclassreq.Name = "colitemclassreq"
        Me.colitemclassreq.ReadOnly = True
        '
        'ddreqdate
        '
        resources.ApplyResources(Me.ddreqdate, "ddreqdate")
        Me.ddreqdate.Name = "ddreqdate"
        Me.ddreqdate.ReadOnly = True
        '
        'collocationnamereq
        '
        resources.ApplyResources(Me.collocationnamereq, "collocationnamereq")
        Me.collocationnamereq.Name = "collocationnamereq"
        Me.collocationnamereq.ReadOnly = True
        '
        'colsenddate
        '
        resources.ApplyResources(Me.colsenddate, "colsenddate")
        Me.colsenddate.Name = "colsenddate"
        Me.colsenddate.ReadOnly = True
        '
        'colCheckout
        '
        resources.ApplyResources(Me.colCheckout, "colCheckout")
        Me.colCheckout.Image = My.Resources.Resources.CheckOut16
        Me.colCheckout.Name = "colCheckout"
        Me.colCheckout.ReadOnly = True
        '
        'colDelete
        '
        resources.ApplyResources(Me.colDelete, "colDelete")
        Me.colDelete.Image = My.Resources.Resources.GridDelete16
        Me.colDelete.Name = "colDelete"
        Me.colDelete.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'colddlocationid
        '
        resources.ApplyResources(Me.colddlocationid, "colddlocationid")
        Me.colddlocationid.Name = "colddlocationid"
        Me.colddlocationid.ReadOnly = True
        '
        'colpatronidreq
        '
        resources.ApplyResources(Me.colpatronidreq, "colpatronidreq")
        Me.colpatronidreq.Name = "colpatronidreq"
        Me.colpatronidreq.ReadOnly = True
        '
        'colitemidreq
        '
        resources.ApplyResources(Me.colitemidreq, "colitemidreq")
        Me.colitemidreq.Name = "colitemidreq"
        Me.colitemidreq.ReadOnly = True
        '
        'colddid
        '
        resources.ApplyResources(Me.colddid, "colddid")
        Me.colddid.Name = "colddid"
        Me.colddid.ReadOnly = True
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.lnkSearchItem)
        Me.Panel2.Controls.Add(Me.lblres)
        Me.Panel2.Controls.Add(Me.lblItemResult)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtBarcode)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'lnkSearchItem
        '
        resources.ApplyResources(Me.lnkSearchItem, "lnkSearchItem")
        Me.lnkSearchItem.Name = "lnkSearchItem"
        Me.lnkSearchItem.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkSearchItem, resources.GetString("lnkSearchItem.ToolTip"))
        '
        'lblres
        '
        resources.ApplyResources(Me.lblres, "lblres")
        Me.lblres.ForeColor = System.Drawing.Color.Red
        Me.lblres.Name = "lblres"
        Me.ToolTip1.SetToolTip(Me.lblres, resources.GetString("lblres.ToolTip"))
        '
        'lblItemResult
        '
        resources.ApplyResources(Me.lblItemResult, "lblItemResult")
        Me.lblItemResult.Name = "lblItemResult"
        Me.ToolTip1.SetToolTip(Me.lblItemResult, resources.GetString("lblItemResult.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'txtBarcode
        '
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.Name = "txtBarcode"
        Me.ToolTip1.SetToolTip(Me.txtBarcode, resources.GetString("txtBarcode.ToolTip"))
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tpDD)
        Me.TabControl1.Controls.Add(Me.tpHistory)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.ToolTip1.SetToolTip(Me.TabControl1, resources.GetString("TabControl1.ToolTip"))
        '
        'tpDD
        '
        resources.ApplyResources(Me.tpDD, "tpDD")
        Me.tpDD.Controls.Add(Me.Panel1)
        Me.tpDD.Name = "tpDD"
        Me.ToolTip1.SetToolTip(Me.tpDD, resources.GetString("tpDD.ToolTip"))
        Me.tpDD.UseVisualStyleBackColor = True
        '
        'tpHistory
        '
        resources.ApplyResources(Me.tpHistory, "tpHistory")
        Me.tpHistory.Controls.Add(Me.dgvHistory)
        Me.tpHistory.Controls.Add(Me.ToolStrip5)
        Me.tpHistory.Name = "tpHistory"
        Me.ToolTip1.SetToolTip(Me.tpHistory, resources.GetString("tpHistory.ToolTip"))
        Me.tpHistory.UseVisualStyleBackColor = True
        '
        'dgvHistory
        '
        resources.ApplyResources(Me.dgvHistory, "dgvHistory")
        Me.dgvHistory.AllowUserToAddRows = False
        Me.dgvHistory.AllowUserToDeleteRows = False
        Me.dgvHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHistory.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn10, Me.Column1, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        Me.dgvHistory.MultiSelect = False
        Me.dgvHistory.Name = "dgvHistory"
        Me.dgvHistory.ReadOnly = True
        Me.dgvHistory.RowHeadersVisible = False
        Me.dgvHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTip1.SetToolTip(Me.dgvHistory, resources.GetString("dgvHistory.ToolTip"))
        '
        'DataGridViewCheckBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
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
        'ToolStrip5
        '
        resources.ApplyResources(Me.ToolStrip5, "ToolStrip5")
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cboRowPerPage, Me.ToolStripLabel3, Me.btnNext, Me.btnLastPage, Me.lblallpage, Me.txtpage, Me.btnPrv, Me.btnFirstPage})
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolTip1.SetToolTip(Me.ToolStrip5, resources.GetString("ToolStrip5.ToolTip"))
        '
        'ToolStripLabel2
        '
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'cboRowPerPage
        '
        resources.ApplyResources(Me.cboRowPerPage, "cboRowPerPage")
        Me.cboRowPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRowPerPage.Items.AddRange(New Object() {resources.GetString("cboRowPerPage.Items"), resources.GetString("cboRowPerPage.Items1"), resources.GetString("cboRowPerPage.Items2"), resources.GetString("cboRowPerPage.Items3")})
        Me.cboRowPerPage.Name = "cboRowPerPage"
        '
        'ToolStripLabel3
        '
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNext.Name = "btnNext"
        '
        'btnLastPage
        '
        resources.ApplyResources(Me.btnLastPage, "btnLastPage")
        Me.btnLastPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLastPage.Image = My.Resources.Resources.LastPage
        Me.btnLastPage.Name = "btnLastPage"
        '
        'lblallpage
        '
        resources.ApplyResources(Me.lblallpage, "lblallpage")
        Me.lblallpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblallpage.Name = "lblallpage"
        '
        'txtpage
        '
        resources.ApplyResources(Me.txtpage, "txtpage")
        Me.txtpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtpage.Name = "txtpage"
        '
        'btnPrv
        '
        resources.ApplyResources(Me.btnPrv, "btnPrv")
        Me.btnPrv.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPrv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrv.Name = "btnPrv"
        '
        'btnFirstPage
        '
        resources.ApplyResources(Me.btnFirstPage, "btnFirstPage")
        Me.btnFirstPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirstPage.Image = My.Resources.Resources.FirstPage
        Me.btnFirstPage.Name = "btnFirstPage"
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
        'mnuSelectDDlocation
        '
        resources.ApplyResources(Me.mnuSelectDDlocation, "mnuSelectDDlocation")
        Me.mnuSelectDDlocation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.แกไขสถานทจดสงToolStripMenuItem})
        Me.mnuSelectDDlocation.Name = "mnuSelectDDlocation"
        Me.ToolTip1.SetToolTip(Me.mnuSelectDDlocation, resources.GetString("mnuSelectDDlocation.ToolTip"))
        '
        'แกไขสถานทจดสงToolStripMenuItem
        '
        resources.ApplyResources(Me.แกไขสถานทจดสงToolStripMenuItem, "แกไขสถานทจดสงToolStripMenuItem")
        Me.แกไขสถานทจดสงToolStripMenuItem.Image = My.Resources.Resources.Edit16
        Me.แกไขสถานทจดสงToolStripMenuItem.Name = "แกไขสถานทจดสงToolStripMenuItem"
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.CheckOut16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'DataGridViewImageColumn2
        '
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        '
        'FrmCirDD
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "FrmCirDD"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.gbxSearchPatron.ResumeLayout(False)
        Me.gbxSearchPatron.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvDDList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpDD.ResumeLayout(False)
        Me.tpHistory.ResumeLayout(False)
        Me.tpHistory.PerformLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.mnuSelectDDlocation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents gbxPatron As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSearchPatron As System.Windows.Forms.GroupBox
    Friend WithEvents txtPatroncode As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblresult As System.Windows.Forms.Label
    Friend WithEvents btnPatronOk As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblres As System.Windows.Forms.Label
    Friend WithEvents lblItemResult As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpDD As System.Windows.Forms.TabPage
    Friend WithEvents tpHistory As System.Windows.Forms.TabPage
    Friend WithEvents dgvHistory As System.Windows.Forms.DataGridView
    Friend WithEvents dgvDDList As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents mnuSelectDDlocation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents แกไขสถานทจดสงToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnkSearchPatron As System.Windows.Forms.LinkLabel
    Friend WithEvents imglist16 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cboRowPerPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnLastPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtpage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrv As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirstPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents lnkSearchItem As System.Windows.Forms.LinkLabel
    Friend WithEvents lblallpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents colcheckreq As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbarcodereq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitlereq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemclassreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ddreqdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collocationnamereq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckout As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatronidreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemidreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
