<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirInhouse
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirInhouse))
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.gbxPatron = New System.Windows.Forms.GroupBox()
        Me.gbxSearchPatron = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.btnPatronOk = New System.Windows.Forms.Button()
        Me.txtPatroncode = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tpBorrow = New System.Windows.Forms.TabPage()
        Me.dgvBorrow = New System.Windows.Forms.DataGridView()
        Me.colBorrowCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBorrowno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCallNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowItemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowBibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnkSearchItem = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblItemResult = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.chkCHOSelectAll = New System.Windows.Forms.CheckBox()
        Me.tpHistory = New System.Windows.Forms.TabPage()
        Me.dgvReturn = New System.Windows.Forms.DataGridView()
        Me.colhischeck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColHistoryno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHistoryCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReturnBibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.btnclearreturn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtbarcodecheckin = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvStatBorrow = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnclearstat = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtStatBarcode = New System.Windows.Forms.TextBox()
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
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbxSearchPatron.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tpBorrow.SuspendLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tpHistory.SuspendLayout()
        CType(Me.dgvReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvStatBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel4)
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
        Me.gbxPatron.BackColor = System.Drawing.Color.Transparent
        Me.gbxPatron.Name = "gbxPatron"
        Me.gbxPatron.TabStop = False
        Me.ToolTip1.SetToolTip(Me.gbxPatron, resources.GetString("gbxPatron.ToolTip"))
        '
        'gbxSearchPatron
        '
        resources.ApplyResources(Me.gbxSearchPatron, "gbxSearchPatron")
        Me.gbxSearchPatron.Controls.Add(Me.btnRefresh)
        Me.gbxSearchPatron.Controls.Add(Me.lnkSearchPatron)
        Me.gbxSearchPatron.Controls.Add(Me.btnClear)
        Me.gbxSearchPatron.Controls.Add(Me.lblresult)
        Me.gbxSearchPatron.Controls.Add(Me.btnPatronOk)
        Me.gbxSearchPatron.Controls.Add(Me.txtPatroncode)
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
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Image = Global.Circulation.My.Resources.Resources.FormClear20
        Me.btnClear.Name = "btnClear"
        Me.ToolTip1.SetToolTip(Me.btnClear, resources.GetString("btnClear.ToolTip"))
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'lblresult
        '
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.BackColor = System.Drawing.Color.Transparent
        Me.lblresult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblresult.ForeColor = System.Drawing.Color.Red
        Me.lblresult.Name = "lblresult"
        Me.ToolTip1.SetToolTip(Me.lblresult, resources.GetString("lblresult.ToolTip"))
        '
        'btnPatronOk
        '
        resources.ApplyResources(Me.btnPatronOk, "btnPatronOk")
        Me.btnPatronOk.Image = Global.Circulation.My.Resources.Resources.FormSearch20
        Me.btnPatronOk.Name = "btnPatronOk"
        Me.ToolTip1.SetToolTip(Me.btnPatronOk, resources.GetString("btnPatronOk.ToolTip"))
        Me.btnPatronOk.UseVisualStyleBackColor = True
        '
        'txtPatroncode
        '
        resources.ApplyResources(Me.txtPatroncode, "txtPatroncode")
        Me.txtPatroncode.Name = "txtPatroncode"
        Me.ToolTip1.SetToolTip(Me.txtPatroncode, resources.GetString("txtPatroncode.ToolTip"))
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.TabControl2)
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'TabControl2
        '
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Controls.Add(Me.tpBorrow)
        Me.TabControl2.Controls.Add(Me.tpHistory)
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.ToolTip1.SetToolTip(Me.TabControl2, resources.GetString("TabControl2.ToolTip"))
        '
        'tpBorrow
        '
        resources.ApplyResources(Me.tpBorrow, "tpBorrow")
        Me.tpBorrow.BackColor = System.Drawing.Color.Transparent
        Me.tpBorrow.Controls.Add(Me.dgvBorrow)
        Me.tpBorrow.Controls.Add(Me.Panel1)
        Me.tpBorrow.Controls.Add(Me.Panel3)
        Me.tpBorrow.Controls.Add(Me.chkCHOSelectAll)
        Me.tpBorrow.Name = "tpBorrow"
        Me.ToolTip1.SetToolTip(Me.tpBorrow, resources.GetString("tpBorrow.ToolTip"))
        '
        'dgvBorrow
        '
        resources.ApplyResources(Me.dgvBorrow, "dgvBorrow")
        Me.dgvBorrow.AllowUserToAddRows = False
        Me.dgvBorrow.AllowUserToDeleteRows = False
        Me.dgvBorrow.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBorrow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBorrowCheck, Me.ColBorrowno, Me.ColBorrowItemID, Me.ColBorrowBarcode, Me.ColBorrowCallNo, Me.ColBorrowTitle, Me.ColBorrowItemclass, Me.ColBorrowCheckoutdate, Me.ColBorrowNote, Me.ColBorrowBibid})
        Me.dgvBorrow.MultiSelect = False
        Me.dgvBorrow.Name = "dgvBorrow"
        Me.dgvBorrow.RowHeadersVisible = False
        Me.dgvBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTip1.SetToolTip(Me.dgvBorrow, resources.GetString("dgvBorrow.ToolTip"))
        '
        'colBorrowCheck
        '
        resources.ApplyResources(Me.colBorrowCheck, "colBorrowCheck")
        Me.colBorrowCheck.Name = "colBorrowCheck"
        Me.colBorrowCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colBorrowCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColBorrowno
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColBorrowno.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColBorrowno, "ColBorrowno")
        Me.ColBorrowno.Name = "ColBorrowno"
        Me.ColBorrowno.ReadOnly = True
        '
        'ColBorrowItemID
        '
        resources.ApplyResources(Me.ColBorrowItemID, "ColBorrowItemID")
        Me.ColBorrowItemID.Name = "ColBorrowItemID"
        '
        'ColBorrowBarcode
        '
        resources.ApplyResources(Me.ColBorrowBarcode, "ColBorrowBarcode")
        Me.ColBorrowBarcode.Name = "ColBorrowBarcode"
        Me.ColBorrowBarcode.ReadOnly = True
        '
        'ColBorrowCallNo
        '
        resources.ApplyResources(Me.ColBorrowCallNo, "ColBorrowCallNo")
        Me.ColBorrowCallNo.Name = "ColBorrowCallNo"
        Me.ColBorrowCallNo.ReadOnly = True
        '
        'ColBorrowTitle
        '
        resources.ApplyResources(Me.ColBorrowTitle, "ColBorrowTitle")
        Me.ColBorrowTitle.Name = "ColBorrowTitle"
        Me.ColBorrowTitle.ReadOnly = True
        '
        'ColBorrowItemclass
        '
        resources.ApplyResources(Me.ColBorrowItemclass, "ColBorrowItemclass")
        Me.ColBorrowItemclass.Name = "ColBorrowItemclass"
        Me.ColBorrowItemclass.ReadOnly = True
        '
        'ColBorrowCheckoutdate
        '
        resources.ApplyResources(Me.ColBorrowCheckoutdate, "ColBorrowCheckoutdate")
        Me.ColBorrowCheckoutdate.Name = "ColBorrowCheckoutdate"
        Me.ColBorrowCheckoutdate.ReadOnly = True
        '
        'ColBorrowNote
        '
        Me.ColBorrowNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBorrowNote, "ColBorrowNote")
        Me.ColBorrowNote.Name = "ColBorrowNote"
        '
        'ColBorrowBibid
        '
        resources.ApplyResources(Me.ColBorrowBibid, "ColBorrowBibid")
        Me.ColBorrowBibid.Name = "ColBorrowBibid"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lnkSearchItem)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblItemResult)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtBarcode)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'lnkSearchItem
        '
        resources.ApplyResources(Me.lnkSearchItem, "lnkSearchItem")
        Me.lnkSearchItem.Name = "lnkSearchItem"
        Me.lnkSearchItem.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkSearchItem, resources.GetString("lnkSearchItem.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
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
        'chkCHOSelectAll
        '
        resources.ApplyResources(Me.chkCHOSelectAll, "chkCHOSelectAll")
        Me.chkCHOSelectAll.Name = "chkCHOSelectAll"
        Me.ToolTip1.SetToolTip(Me.chkCHOSelectAll, resources.GetString("chkCHOSelectAll.ToolTip"))
        Me.chkCHOSelectAll.UseVisualStyleBackColor = True
        '
        'tpHistory
        '
        resources.ApplyResources(Me.tpHistory, "tpHistory")
        Me.tpHistory.Controls.Add(Me.dgvReturn)
        Me.tpHistory.Controls.Add(Me.Panel17)
        Me.tpHistory.Name = "tpHistory"
        Me.ToolTip1.SetToolTip(Me.tpHistory, resources.GetString("tpHistory.ToolTip"))
        Me.tpHistory.UseVisualStyleBackColor = True
        '
        'dgvReturn
        '
        resources.ApplyResources(Me.dgvReturn, "dgvReturn")
        Me.dgvReturn.AllowUserToAddRows = False
        Me.dgvReturn.AllowUserToDeleteRows = False
        Me.dgvReturn.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvReturn.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvReturn.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReturn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvReturn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReturn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colhischeck, Me.ColHistoryno, Me.ColReturnitemid, Me.ColHistoryBarcode, Me.ColHistoryCallno, Me.ColHistoryTitle, Me.ColHistoryitemclass, Me.ColHistoryCheckoutdate, Me.ColReturnBibid})
        Me.dgvReturn.MultiSelect = False
        Me.dgvReturn.Name = "dgvReturn"
        Me.dgvReturn.RowHeadersVisible = False
        Me.dgvReturn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTip1.SetToolTip(Me.dgvReturn, resources.GetString("dgvReturn.ToolTip"))
        '
        'colhischeck
        '
        resources.ApplyResources(Me.colhischeck, "colhischeck")
        Me.colhischeck.Name = "colhischeck"
        '
        'ColHistoryno
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColHistoryno.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColHistoryno, "ColHistoryno")
        Me.ColHistoryno.Name = "ColHistoryno"
        '
        'ColReturnitemid
        '
        resources.ApplyResources(Me.ColReturnitemid, "ColReturnitemid")
        Me.ColReturnitemid.Name = "ColReturnitemid"
        '
        'ColHistoryBarcode
        '
        resources.ApplyResources(Me.ColHistoryBarcode, "ColHistoryBarcode")
        Me.ColHistoryBarcode.Name = "ColHistoryBarcode"
        '
        'ColHistoryCallno
        '
        resources.ApplyResources(Me.ColHistoryCallno, "ColHistoryCallno")
        Me.ColHistoryCallno.Name = "ColHistoryCallno"
        '
        'ColHistoryTitle
        '
        Me.ColHistoryTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColHistoryTitle, "ColHistoryTitle")
        Me.ColHistoryTitle.Name = "ColHistoryTitle"
        '
        'ColHistoryitemclass
        '
        resources.ApplyResources(Me.ColHistoryitemclass, "ColHistoryitemclass")
        Me.ColHistoryitemclass.Name = "ColHistoryitemclass"
        '
        'ColHistoryCheckoutdate
        '
        resources.ApplyResources(Me.ColHistoryCheckoutdate, "ColHistoryCheckoutdate")
        Me.ColHistoryCheckoutdate.Name = "ColHistoryCheckoutdate"
        '
        'ColReturnBibid
        '
        resources.ApplyResources(Me.ColReturnBibid, "ColReturnBibid")
        Me.ColReturnBibid.Name = "ColReturnBibid"
        '
        'Panel17
        '
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel17.Controls.Add(Me.btnclearreturn)
        Me.Panel17.Controls.Add(Me.Label3)
        Me.Panel17.Controls.Add(Me.txtbarcodecheckin)
        Me.Panel17.Name = "Panel17"
        Me.ToolTip1.SetToolTip(Me.Panel17, resources.GetString("Panel17.ToolTip"))
        '
        'btnclearreturn
        '
        resources.ApplyResources(Me.btnclearreturn, "btnclearreturn")
        Me.btnclearreturn.Image = Global.Circulation.My.Resources.Resources.FormClear20
        Me.btnclearreturn.Name = "btnclearreturn"
        Me.ToolTip1.SetToolTip(Me.btnclearreturn, resources.GetString("btnclearreturn.ToolTip"))
        Me.btnclearreturn.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'txtbarcodecheckin
        '
        resources.ApplyResources(Me.txtbarcodecheckin, "txtbarcodecheckin")
        Me.txtbarcodecheckin.Name = "txtbarcodecheckin"
        Me.ToolTip1.SetToolTip(Me.txtbarcodecheckin, resources.GetString("txtbarcodecheckin.ToolTip"))
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.dgvStatBorrow)
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Name = "TabPage1"
        Me.ToolTip1.SetToolTip(Me.TabPage1, resources.GetString("TabPage1.ToolTip"))
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvStatBorrow
        '
        resources.ApplyResources(Me.dgvStatBorrow, "dgvStatBorrow")
        Me.dgvStatBorrow.AllowUserToAddRows = False
        Me.dgvStatBorrow.AllowUserToDeleteRows = False
        Me.dgvStatBorrow.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvStatBorrow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvStatBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStatBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvStatBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9})
        Me.dgvStatBorrow.MultiSelect = False
        Me.dgvStatBorrow.Name = "dgvStatBorrow"
        Me.dgvStatBorrow.RowHeadersVisible = False
        Me.dgvStatBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTip1.SetToolTip(Me.dgvStatBorrow, resources.GetString("dgvStatBorrow.ToolTip"))
        '
        'DataGridViewCheckBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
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
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.btnclearstat)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.TxtStatBarcode)
        Me.Panel5.Name = "Panel5"
        Me.ToolTip1.SetToolTip(Me.Panel5, resources.GetString("Panel5.ToolTip"))
        '
        'btnclearstat
        '
        resources.ApplyResources(Me.btnclearstat, "btnclearstat")
        Me.btnclearstat.Image = Global.Circulation.My.Resources.Resources.FormClear20
        Me.btnclearstat.Name = "btnclearstat"
        Me.ToolTip1.SetToolTip(Me.btnclearstat, resources.GetString("btnclearstat.ToolTip"))
        Me.btnclearstat.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'TxtStatBarcode
        '
        resources.ApplyResources(Me.TxtStatBarcode, "TxtStatBarcode")
        Me.TxtStatBarcode.Name = "TxtStatBarcode"
        Me.ToolTip1.SetToolTip(Me.TxtStatBarcode, resources.GetString("TxtStatBarcode.ToolTip"))
        '
        'DataGridViewTextBoxColumn10
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle10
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
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn19
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'DataGridViewTextBoxColumn20
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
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
        Me.DataGridViewTextBoxColumn24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn25, "DataGridViewTextBoxColumn25")
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn26, "DataGridViewTextBoxColumn26")
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn27, "DataGridViewTextBoxColumn27")
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'DataGridViewTextBoxColumn28
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'FrmCirInhouse
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirInhouse"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.gbxSearchPatron.ResumeLayout(False)
        Me.gbxSearchPatron.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tpBorrow.ResumeLayout(False)
        Me.tpBorrow.PerformLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpHistory.ResumeLayout(False)
        CType(Me.dgvReturn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvStatBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents gbxPatron As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSearchPatron As System.Windows.Forms.GroupBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblresult As System.Windows.Forms.Label
    Friend WithEvents btnPatronOk As System.Windows.Forms.Button
    Friend WithEvents txtPatroncode As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tpBorrow As System.Windows.Forms.TabPage
    Friend WithEvents dgvBorrow As System.Windows.Forms.DataGridView
    Friend WithEvents chkCHOSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblItemResult As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents tpHistory As System.Windows.Forms.TabPage
    Friend WithEvents dgvReturn As System.Windows.Forms.DataGridView
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtbarcodecheckin As System.Windows.Forms.TextBox
    Friend WithEvents dgvStatBorrow As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtStatBarcode As System.Windows.Forms.TextBox
    Friend WithEvents btnclearreturn As System.Windows.Forms.Button
    Friend WithEvents btnclearstat As System.Windows.Forms.Button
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
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colhischeck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColHistoryno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHistoryCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReturnBibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lnkSearchPatron As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSearchItem As System.Windows.Forms.LinkLabel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents colBorrowCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColBorrowno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowCallNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowItemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowBibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
