Partial Class FrmCirHold
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle155 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirHold))
        Dim DataGridViewCellStyle156 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle157 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle158 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle159 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle160 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle161 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle162 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle163 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle164 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbxSearchPatron = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblres = New System.Windows.Forms.Label()
        Me.btnPatronOk = New System.Windows.Forms.Button()
        Me.txtPatroncode = New System.Windows.Forms.TextBox()
        Me.gbxPatron = New System.Windows.Forms.GroupBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tpItemHold = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvItemHold = New System.Windows.Forms.DataGridView()
        Me.colItemHoldCheckbox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colItemHoldOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHoldpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHoldPatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemholdPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colqno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbolocation = New System.Windows.Forms.ComboBox()
        Me.ChkCancelAfterdate = New System.Windows.Forms.CheckBox()
        Me.DTPAfterDate = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnSaveItem = New System.Windows.Forms.Button()
        Me.txtItemClassHold = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.txtDateToday = New System.Windows.Forms.TextBox()
        Me.txtDateGetBook = New System.Windows.Forms.TextBox()
        Me.btnClearItem = New System.Windows.Forms.Button()
        Me.BtCopy = New System.Windows.Forms.Button()
        Me.lnkSearchItem = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.tpBibHold = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.dgvBibHold = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbqno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtItemClassBib = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCountBibBook = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtItemNameBib = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDateTodayBib = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtBibID = New System.Windows.Forms.TextBox()
        Me.btnBibCopy = New System.Windows.Forms.Button()
        Me.lnkSearchBib = New System.Windows.Forms.LinkLabel()
        Me.btnSaveBib = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClearBib = New System.Windows.Forms.Button()
        Me.cbolocationbib = New System.Windows.Forms.ComboBox()
        Me.txtDateGetbookBib = New System.Windows.Forms.TextBox()
        Me.chkBibCancelafterdate = New System.Windows.Forms.CheckBox()
        Me.DTPAfterDatebib = New System.Windows.Forms.DateTimePicker()
        Me.tpHoldList = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.tplstitemhold = New System.Windows.Forms.TabPage()
        Me.dgvItemHoldLst = New System.Windows.Forms.DataGridView()
        Me.ColitemholdCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColitemholdLstdno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstHolddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstHoldflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstHoldExpiredate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstpickuplocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstpickuplocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstQueueno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdLstEditQueue = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColitemholdLstDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColitemholdLstHoldid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbItemholdEditQ = New System.Windows.Forms.ToolStripButton()
        Me.tsbItemholdDelQ = New System.Windows.Forms.ToolStripButton()
        Me.tplstbibhold = New System.Windows.Forms.TabPage()
        Me.dgvBibHoldLst = New System.Windows.Forms.DataGridView()
        Me.ColBibholdLstCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBibholdLstno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdLstBib = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdLstTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdLstHolddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdLstHoldflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdLstHoldExpiredate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdLstHoldpickuplocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdLstHoldpickuplocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdLstQueueno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibholdLstEditQueue = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBibholdLstDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBibholdLstHoldid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbBibholdDelQ = New System.Windows.Forms.ToolStripButton()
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
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSaveBib = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.gbxSearchPatron.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tpItemHold.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tpBibHold.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.dgvBibHold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tpHoldList.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.tplstitemhold.SuspendLayout()
        CType(Me.dgvItemHoldLst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.tplstbibhold.SuspendLayout()
        CType(Me.dgvBibHoldLst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl2)
        Me.pnlBackground.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'gbxSearchPatron
        '
        Me.gbxSearchPatron.Controls.Add(Me.btnRefresh)
        Me.gbxSearchPatron.Controls.Add(Me.lnkSearchPatron)
        Me.gbxSearchPatron.Controls.Add(Me.lblresult)
        Me.gbxSearchPatron.Controls.Add(Me.btnClear)
        Me.gbxSearchPatron.Controls.Add(Me.lblres)
        Me.gbxSearchPatron.Controls.Add(Me.btnPatronOk)
        Me.gbxSearchPatron.Controls.Add(Me.txtPatroncode)
        resources.ApplyResources(Me.gbxSearchPatron, "gbxSearchPatron")
        Me.gbxSearchPatron.Name = "gbxSearchPatron"
        Me.gbxSearchPatron.TabStop = False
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
        '
        'lblresult
        '
        Me.lblresult.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblresult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.ForeColor = System.Drawing.Color.Red
        Me.lblresult.Name = "lblresult"
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Image = My.Resources.Resources.FormClear20
        Me.btnClear.Name = "btnClear"
        Me.ToolTip1.SetToolTip(Me.btnClear, resources.GetString("btnClear.ToolTip"))
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'lblres
        '
        resources.ApplyResources(Me.lblres, "lblres")
        Me.lblres.Name = "lblres"
        '
        'btnPatronOk
        '
        resources.ApplyResources(Me.btnPatronOk, "btnPatronOk")
        Me.btnPatronOk.Image = My.Resources.Resources.FormSearch20
        Me.btnPatronOk.Name = "btnPatronOk"
        Me.ToolTip1.SetToolTip(Me.btnPatronOk, resources.GetString("btnPatronOk.ToolTip"))
        Me.btnPatronOk.UseVisualStyleBackColor = True
        '
        'txtPatroncode
        '
        Me.txtPatroncode.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtPatroncode, "txtPatroncode")
        Me.txtPatroncode.Name = "txtPatroncode"
        '
        'gbxPatron
        '
        resources.ApplyResources(Me.gbxPatron, "gbxPatron")
        Me.gbxPatron.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbxPatron.Name = "gbxPatron"
        Me.gbxPatron.TabStop = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tpItemHold)
        Me.TabControl2.Controls.Add(Me.tpBibHold)
        Me.TabControl2.Controls.Add(Me.tpHoldList)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'tpItemHold
        '
        Me.tpItemHold.Controls.Add(Me.Panel3)
        Me.tpItemHold.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.tpItemHold, "tpItemHold")
        Me.tpItemHold.Name = "tpItemHold"
        Me.tpItemHold.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.dgvItemHold)
        Me.Panel3.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgvItemHold
        '
        Me.dgvItemHold.AllowUserToAddRows = False
        Me.dgvItemHold.AllowUserToDeleteRows = False
        Me.dgvItemHold.AllowUserToResizeRows = False
        Me.dgvItemHold.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle155.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle155.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle155.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle155.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle155.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle155.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle155.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemHold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle155
        Me.dgvItemHold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemHoldCheckbox, Me.colItemHoldOrder, Me.colItemHoldpatronid, Me.colItemHoldPatroncode, Me.colItemholdPatronname, Me.colqno})
        resources.ApplyResources(Me.dgvItemHold, "dgvItemHold")
        Me.dgvItemHold.MultiSelect = False
        Me.dgvItemHold.Name = "dgvItemHold"
        Me.dgvItemHold.RowHeadersVisible = False
        Me.dgvItemHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colItemHoldCheckbox
        '
        Me.colItemHoldCheckbox.FalseValue = "False"
        resources.ApplyResources(Me.colItemHoldCheckbox, "colItemHoldCheckbox")
        Me.colItemHoldCheckbox.Name = "colItemHoldCheckbox"
        Me.colItemHoldCheckbox.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemHoldCheckbox.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colItemHoldCheckbox.TrueValue = "True"
        '
        'colItemHoldOrder
        '
        DataGridViewCellStyle156.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemHoldOrder.DefaultCellStyle = DataGridViewCellStyle156
        resources.ApplyResources(Me.colItemHoldOrder, "colItemHoldOrder")
        Me.colItemHoldOrder.Name = "colItemHoldOrder"
        Me.colItemHoldOrder.ReadOnly = True
        '
        'colItemHoldpatronid
        '
        resources.ApplyResources(Me.colItemHoldpatronid, "colItemHoldpatronid")
        Me.colItemHoldpatronid.Name = "colItemHoldpatronid"
        '
        'colItemHoldPatroncode
        '
        Me.colItemHoldPatroncode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colItemHoldPatroncode.FillWeight = 30.0!
        resources.ApplyResources(Me.colItemHoldPatroncode, "colItemHoldPatroncode")
        Me.colItemHoldPatroncode.Name = "colItemHoldPatroncode"
        Me.colItemHoldPatroncode.ReadOnly = True
        '
        'colItemholdPatronname
        '
        Me.colItemholdPatronname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colItemholdPatronname.FillWeight = 70.0!
        resources.ApplyResources(Me.colItemholdPatronname, "colItemholdPatronname")
        Me.colItemholdPatronname.Name = "colItemholdPatronname"
        Me.colItemholdPatronname.ReadOnly = True
        '
        'colqno
        '
        resources.ApplyResources(Me.colqno, "colqno")
        Me.colqno.Name = "colqno"
        Me.colqno.ReadOnly = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cbolocation, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkCancelAfterdate, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.DTPAfterDate, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSaveItem, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtItemClassHold, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBarcode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDateToday, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDateGetBook, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClearItem, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.BtCopy, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkSearchItem, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtItemName, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'cbolocation
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cbolocation, 3)
        Me.cbolocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbolocation.FormattingEnabled = True
        resources.ApplyResources(Me.cbolocation, "cbolocation")
        Me.cbolocation.Name = "cbolocation"
        '
        'ChkCancelAfterdate
        '
        resources.ApplyResources(Me.ChkCancelAfterdate, "ChkCancelAfterdate")
        Me.TableLayoutPanel1.SetColumnSpan(Me.ChkCancelAfterdate, 2)
        Me.ChkCancelAfterdate.Name = "ChkCancelAfterdate"
        Me.ChkCancelAfterdate.UseVisualStyleBackColor = True
        '
        'DTPAfterDate
        '
        Me.DTPAfterDate.CalendarMonthBackground = System.Drawing.Color.GhostWhite
        resources.ApplyResources(Me.DTPAfterDate, "DTPAfterDate")
        Me.DTPAfterDate.Name = "DTPAfterDate"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'btnSaveItem
        '
        Me.btnSaveItem.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveItem.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSaveItem, "btnSaveItem")
        Me.btnSaveItem.ForeColor = System.Drawing.Color.Black
        Me.btnSaveItem.Name = "btnSaveItem"
        Me.btnSaveItem.UseVisualStyleBackColor = False
        '
        'txtItemClassHold
        '
        Me.txtItemClassHold.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtItemClassHold, 3)
        resources.ApplyResources(Me.txtItemClassHold, "txtItemClassHold")
        Me.txtItemClassHold.Name = "txtItemClassHold"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtBarcode, 2)
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.Name = "txtBarcode"
        '
        'txtDateToday
        '
        Me.txtDateToday.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtDateToday, 2)
        resources.ApplyResources(Me.txtDateToday, "txtDateToday")
        Me.txtDateToday.Name = "txtDateToday"
        '
        'txtDateGetBook
        '
        Me.txtDateGetBook.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtDateGetBook, 2)
        resources.ApplyResources(Me.txtDateGetBook, "txtDateGetBook")
        Me.txtDateGetBook.Name = "txtDateGetBook"
        '
        'btnClearItem
        '
        Me.btnClearItem.BackColor = System.Drawing.SystemColors.Control
        Me.btnClearItem.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnClearItem, "btnClearItem")
        Me.btnClearItem.ForeColor = System.Drawing.Color.Black
        Me.btnClearItem.Name = "btnClearItem"
        Me.btnClearItem.UseVisualStyleBackColor = False
        '
        'BtCopy
        '
        Me.BtCopy.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.BtCopy, 3)
        Me.BtCopy.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.BtCopy, "BtCopy")
        Me.BtCopy.ForeColor = System.Drawing.Color.Black
        Me.BtCopy.Name = "BtCopy"
        Me.BtCopy.UseVisualStyleBackColor = False
        '
        'lnkSearchItem
        '
        resources.ApplyResources(Me.lnkSearchItem, "lnkSearchItem")
        Me.lnkSearchItem.Name = "lnkSearchItem"
        Me.lnkSearchItem.TabStop = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtItemName
        '
        Me.txtItemName.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtItemName, 5)
        resources.ApplyResources(Me.txtItemName, "txtItemName")
        Me.txtItemName.Name = "txtItemName"
        '
        'tpBibHold
        '
        Me.tpBibHold.Controls.Add(Me.Panel10)
        Me.tpBibHold.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.tpBibHold, "tpBibHold")
        Me.tpBibHold.Name = "tpBibHold"
        Me.tpBibHold.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel10.Controls.Add(Me.dgvBibHold)
        Me.Panel10.Controls.Add(Me.Panel11)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'dgvBibHold
        '
        Me.dgvBibHold.AllowUserToAddRows = False
        Me.dgvBibHold.AllowUserToDeleteRows = False
        Me.dgvBibHold.AllowUserToResizeRows = False
        Me.dgvBibHold.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle157.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle157.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle157.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle157.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle157.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle157.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle157.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBibHold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle157
        Me.dgvBibHold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBibHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.colbqno})
        resources.ApplyResources(Me.dgvBibHold, "dgvBibHold")
        Me.dgvBibHold.MultiSelect = False
        Me.dgvBibHold.Name = "dgvBibHold"
        Me.dgvBibHold.RowHeadersVisible = False
        Me.dgvBibHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle158.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle158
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
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.FillWeight = 30.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.FillWeight = 70.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'colbqno
        '
        resources.ApplyResources(Me.colbqno, "colbqno")
        Me.colbqno.Name = "colbqno"
        Me.colbqno.ReadOnly = True
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel11.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.txtItemClassBib, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCountBibBook, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtItemNameBib, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtDateTodayBib, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBibID, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnBibCopy, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lnkSearchBib, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSaveBib, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClearBib, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.cbolocationbib, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtDateGetbookBib, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.chkBibCancelafterdate, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.DTPAfterDatebib, 5, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtItemClassBib
        '
        Me.txtItemClassBib.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtItemClassBib, 4)
        resources.ApplyResources(Me.txtItemClassBib, "txtItemClassBib")
        Me.txtItemClassBib.Name = "txtItemClassBib"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtCountBibBook
        '
        Me.txtCountBibBook.BackColor = System.Drawing.SystemColors.Window
        Me.txtCountBibBook.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.txtCountBibBook, "txtCountBibBook")
        Me.txtCountBibBook.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCountBibBook.Name = "txtCountBibBook"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'txtItemNameBib
        '
        Me.txtItemNameBib.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtItemNameBib, 5)
        resources.ApplyResources(Me.txtItemNameBib, "txtItemNameBib")
        Me.txtItemNameBib.Name = "txtItemNameBib"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'txtDateTodayBib
        '
        Me.txtDateTodayBib.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtDateTodayBib, 2)
        resources.ApplyResources(Me.txtDateTodayBib, "txtDateTodayBib")
        Me.txtDateTodayBib.Name = "txtDateTodayBib"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'txtBibID
        '
        Me.txtBibID.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtBibID, 2)
        resources.ApplyResources(Me.txtBibID, "txtBibID")
        Me.txtBibID.Name = "txtBibID"
        '
        'btnBibCopy
        '
        Me.btnBibCopy.BackColor = System.Drawing.SystemColors.Control
        Me.btnBibCopy.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBibCopy, "btnBibCopy")
        Me.btnBibCopy.ForeColor = System.Drawing.Color.Black
        Me.btnBibCopy.Name = "btnBibCopy"
        Me.btnBibCopy.UseVisualStyleBackColor = False
        '
        'lnkSearchBib
        '
        resources.ApplyResources(Me.lnkSearchBib, "lnkSearchBib")
        Me.lnkSearchBib.Name = "lnkSearchBib"
        Me.lnkSearchBib.TabStop = True
        '
        'btnSaveBib
        '
        Me.btnSaveBib.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveBib.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSaveBib, "btnSaveBib")
        Me.btnSaveBib.ForeColor = System.Drawing.Color.Black
        Me.btnSaveBib.Name = "btnSaveBib"
        Me.btnSaveBib.UseVisualStyleBackColor = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnClearBib
        '
        Me.btnClearBib.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel2.SetColumnSpan(Me.btnClearBib, 2)
        Me.btnClearBib.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnClearBib, "btnClearBib")
        Me.btnClearBib.ForeColor = System.Drawing.Color.Black
        Me.btnClearBib.Name = "btnClearBib"
        Me.btnClearBib.UseVisualStyleBackColor = False
        '
        'cbolocationbib
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cbolocationbib, 4)
        Me.cbolocationbib.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbolocationbib.FormattingEnabled = True
        resources.ApplyResources(Me.cbolocationbib, "cbolocationbib")
        Me.cbolocationbib.Name = "cbolocationbib"
        '
        'txtDateGetbookBib
        '
        Me.txtDateGetbookBib.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtDateGetbookBib, 2)
        resources.ApplyResources(Me.txtDateGetbookBib, "txtDateGetbookBib")
        Me.txtDateGetbookBib.Name = "txtDateGetbookBib"
        '
        'chkBibCancelafterdate
        '
        resources.ApplyResources(Me.chkBibCancelafterdate, "chkBibCancelafterdate")
        Me.TableLayoutPanel2.SetColumnSpan(Me.chkBibCancelafterdate, 2)
        Me.chkBibCancelafterdate.Name = "chkBibCancelafterdate"
        Me.chkBibCancelafterdate.UseVisualStyleBackColor = True
        '
        'DTPAfterDatebib
        '
        Me.DTPAfterDatebib.CalendarMonthBackground = System.Drawing.Color.GhostWhite
        Me.TableLayoutPanel2.SetColumnSpan(Me.DTPAfterDatebib, 2)
        resources.ApplyResources(Me.DTPAfterDatebib, "DTPAfterDatebib")
        Me.DTPAfterDatebib.Name = "DTPAfterDatebib"
        '
        'tpHoldList
        '
        Me.tpHoldList.Controls.Add(Me.TabControl3)
        resources.ApplyResources(Me.tpHoldList, "tpHoldList")
        Me.tpHoldList.Name = "tpHoldList"
        Me.tpHoldList.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.tplstitemhold)
        Me.TabControl3.Controls.Add(Me.tplstbibhold)
        resources.ApplyResources(Me.TabControl3, "TabControl3")
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        '
        'tplstitemhold
        '
        Me.tplstitemhold.Controls.Add(Me.dgvItemHoldLst)
        Me.tplstitemhold.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.tplstitemhold, "tplstitemhold")
        Me.tplstitemhold.Name = "tplstitemhold"
        Me.tplstitemhold.UseVisualStyleBackColor = True
        '
        'dgvItemHoldLst
        '
        Me.dgvItemHoldLst.AllowUserToAddRows = False
        Me.dgvItemHoldLst.AllowUserToDeleteRows = False
        Me.dgvItemHoldLst.AllowUserToResizeRows = False
        Me.dgvItemHoldLst.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle159.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle159.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle159.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle159.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle159.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle159.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle159.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemHoldLst.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle159
        Me.dgvItemHoldLst.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemHoldLst.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColitemholdCheck, Me.ColitemholdLstdno, Me.ColitemholdLstitemid, Me.ColitemholdLstBarcode, Me.ColitemholdLstCallno, Me.ColitemholdLstTitle, Me.ColitemholdLstitemclass, Me.ColitemholdLstHolddate, Me.ColitemholdLstHoldflag, Me.ColitemholdLstHoldExpiredate, Me.ColitemholdLstpickuplocation, Me.ColitemholdLstpickuplocationid, Me.ColitemholdLstQueueno, Me.ColitemholdLstEditQueue, Me.ColitemholdLstDelete, Me.ColitemholdLstHoldid, Me.Column1})
        resources.ApplyResources(Me.dgvItemHoldLst, "dgvItemHoldLst")
        Me.dgvItemHoldLst.MultiSelect = False
        Me.dgvItemHoldLst.Name = "dgvItemHoldLst"
        Me.dgvItemHoldLst.RowHeadersVisible = False
        Me.dgvItemHoldLst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColitemholdCheck
        '
        resources.ApplyResources(Me.ColitemholdCheck, "ColitemholdCheck")
        Me.ColitemholdCheck.Name = "ColitemholdCheck"
        Me.ColitemholdCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColitemholdCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColitemholdLstdno
        '
        DataGridViewCellStyle160.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColitemholdLstdno.DefaultCellStyle = DataGridViewCellStyle160
        resources.ApplyResources(Me.ColitemholdLstdno, "ColitemholdLstdno")
        Me.ColitemholdLstdno.Name = "ColitemholdLstdno"
        Me.ColitemholdLstdno.ReadOnly = True
        '
        'ColitemholdLstitemid
        '
        resources.ApplyResources(Me.ColitemholdLstitemid, "ColitemholdLstitemid")
        Me.ColitemholdLstitemid.Name = "ColitemholdLstitemid"
        '
        'ColitemholdLstBarcode
        '
        resources.ApplyResources(Me.ColitemholdLstBarcode, "ColitemholdLstBarcode")
        Me.ColitemholdLstBarcode.Name = "ColitemholdLstBarcode"
        Me.ColitemholdLstBarcode.ReadOnly = True
        '
        'ColitemholdLstCallno
        '
        resources.ApplyResources(Me.ColitemholdLstCallno, "ColitemholdLstCallno")
        Me.ColitemholdLstCallno.Name = "ColitemholdLstCallno"
        Me.ColitemholdLstCallno.ReadOnly = True
        '
        'ColitemholdLstTitle
        '
        resources.ApplyResources(Me.ColitemholdLstTitle, "ColitemholdLstTitle")
        Me.ColitemholdLstTitle.Name = "ColitemholdLstTitle"
        Me.ColitemholdLstTitle.ReadOnly = True
        '
        'ColitemholdLstitemclass
        '
        resources.ApplyResources(Me.ColitemholdLstitemclass, "ColitemholdLstitemclass")
        Me.ColitemholdLstitemclass.Name = "ColitemholdLstitemclass"
        Me.ColitemholdLstitemclass.ReadOnly = True
        '
        'ColitemholdLstHolddate
        '
        resources.ApplyResources(Me.ColitemholdLstHolddate, "ColitemholdLstHolddate")
        Me.ColitemholdLstHolddate.Name = "ColitemholdLstHolddate"
        Me.ColitemholdLstHolddate.ReadOnly = True
        '
        'ColitemholdLstHoldflag
        '
        resources.ApplyResources(Me.ColitemholdLstHoldflag, "ColitemholdLstHoldflag")
        Me.ColitemholdLstHoldflag.Name = "ColitemholdLstHoldflag"
        Me.ColitemholdLstHoldflag.ReadOnly = True
        '
        'ColitemholdLstHoldExpiredate
        '
        resources.ApplyResources(Me.ColitemholdLstHoldExpiredate, "ColitemholdLstHoldExpiredate")
        Me.ColitemholdLstHoldExpiredate.Name = "ColitemholdLstHoldExpiredate"
        Me.ColitemholdLstHoldExpiredate.ReadOnly = True
        '
        'ColitemholdLstpickuplocation
        '
        resources.ApplyResources(Me.ColitemholdLstpickuplocation, "ColitemholdLstpickuplocation")
        Me.ColitemholdLstpickuplocation.Name = "ColitemholdLstpickuplocation"
        Me.ColitemholdLstpickuplocation.ReadOnly = True
        '
        'ColitemholdLstpickuplocationid
        '
        resources.ApplyResources(Me.ColitemholdLstpickuplocationid, "ColitemholdLstpickuplocationid")
        Me.ColitemholdLstpickuplocationid.Name = "ColitemholdLstpickuplocationid"
        '
        'ColitemholdLstQueueno
        '
        Me.ColitemholdLstQueueno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle161.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColitemholdLstQueueno.DefaultCellStyle = DataGridViewCellStyle161
        resources.ApplyResources(Me.ColitemholdLstQueueno, "ColitemholdLstQueueno")
        Me.ColitemholdLstQueueno.Name = "ColitemholdLstQueueno"
        Me.ColitemholdLstQueueno.ReadOnly = True
        '
        'ColitemholdLstEditQueue
        '
        resources.ApplyResources(Me.ColitemholdLstEditQueue, "ColitemholdLstEditQueue")
        Me.ColitemholdLstEditQueue.Name = "ColitemholdLstEditQueue"
        Me.ColitemholdLstEditQueue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColitemholdLstEditQueue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColitemholdLstDelete
        '
        resources.ApplyResources(Me.ColitemholdLstDelete, "ColitemholdLstDelete")
        Me.ColitemholdLstDelete.Name = "ColitemholdLstDelete"
        '
        'ColitemholdLstHoldid
        '
        resources.ApplyResources(Me.ColitemholdLstHoldid, "ColitemholdLstHoldid")
        Me.ColitemholdLstHoldid.Name = "ColitemholdLstHoldid"
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbItemholdEditQ, Me.tsbItemholdDelQ})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbItemholdEditQ
        '
        resources.ApplyResources(Me.tsbItemholdEditQ, "tsbItemholdEditQ")
        Me.tsbItemholdEditQ.ForeColor = System.Drawing.Color.DimGray
        Me.tsbItemholdEditQ.Image = My.Resources.Resources.Edit32
        Me.tsbItemholdEditQ.Name = "tsbItemholdEditQ"
        '
        'tsbItemholdDelQ
        '
        resources.ApplyResources(Me.tsbItemholdDelQ, "tsbItemholdDelQ")
        Me.tsbItemholdDelQ.ForeColor = System.Drawing.Color.DimGray
        Me.tsbItemholdDelQ.Image = My.Resources.Resources.Delete32
        Me.tsbItemholdDelQ.Name = "tsbItemholdDelQ"
        '
        'tplstbibhold
        '
        Me.tplstbibhold.Controls.Add(Me.dgvBibHoldLst)
        Me.tplstbibhold.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.tplstbibhold, "tplstbibhold")
        Me.tplstbibhold.Name = "tplstbibhold"
        Me.tplstbibhold.UseVisualStyleBackColor = True
        '
        'dgvBibHoldLst
        '
        Me.dgvBibHoldLst.AllowUserToAddRows = False
        Me.dgvBibHoldLst.AllowUserToDeleteRows = False
        Me.dgvBibHoldLst.AllowUserToResizeRows = False
        Me.dgvBibHoldLst.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle162.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle162.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle162.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle162.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle162.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle162.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle162.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBibHoldLst.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle162
        Me.dgvBibHoldLst.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBibHoldLst.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBibholdLstCheck, Me.ColBibholdLstno, Me.ColBibholdLstBib, Me.ColBibholdLstTitle, Me.ColBibholdLstHolddate, Me.ColBibholdLstHoldflag, Me.ColBibholdLstHoldExpiredate, Me.ColBibholdLstHoldpickuplocation, Me.ColBibholdLstHoldpickuplocationid, Me.ColBibholdLstQueueno, Me.ColBibholdLstEditQueue, Me.ColBibholdLstDelete, Me.ColBibholdLstHoldid, Me.Column2})
        resources.ApplyResources(Me.dgvBibHoldLst, "dgvBibHoldLst")
        Me.dgvBibHoldLst.MultiSelect = False
        Me.dgvBibHoldLst.Name = "dgvBibHoldLst"
        Me.dgvBibHoldLst.RowHeadersVisible = False
        Me.dgvBibHoldLst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColBibholdLstCheck
        '
        resources.ApplyResources(Me.ColBibholdLstCheck, "ColBibholdLstCheck")
        Me.ColBibholdLstCheck.Name = "ColBibholdLstCheck"
        Me.ColBibholdLstCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColBibholdLstCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColBibholdLstno
        '
        DataGridViewCellStyle163.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColBibholdLstno.DefaultCellStyle = DataGridViewCellStyle163
        resources.ApplyResources(Me.ColBibholdLstno, "ColBibholdLstno")
        Me.ColBibholdLstno.Name = "ColBibholdLstno"
        Me.ColBibholdLstno.ReadOnly = True
        '
        'ColBibholdLstBib
        '
        resources.ApplyResources(Me.ColBibholdLstBib, "ColBibholdLstBib")
        Me.ColBibholdLstBib.Name = "ColBibholdLstBib"
        Me.ColBibholdLstBib.ReadOnly = True
        '
        'ColBibholdLstTitle
        '
        Me.ColBibholdLstTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBibholdLstTitle, "ColBibholdLstTitle")
        Me.ColBibholdLstTitle.Name = "ColBibholdLstTitle"
        Me.ColBibholdLstTitle.ReadOnly = True
        '
        'ColBibholdLstHolddate
        '
        resources.ApplyResources(Me.ColBibholdLstHolddate, "ColBibholdLstHolddate")
        Me.ColBibholdLstHolddate.Name = "ColBibholdLstHolddate"
        Me.ColBibholdLstHolddate.ReadOnly = True
        '
        'ColBibholdLstHoldflag
        '
        resources.ApplyResources(Me.ColBibholdLstHoldflag, "ColBibholdLstHoldflag")
        Me.ColBibholdLstHoldflag.Name = "ColBibholdLstHoldflag"
        Me.ColBibholdLstHoldflag.ReadOnly = True
        '
        'ColBibholdLstHoldExpiredate
        '
        resources.ApplyResources(Me.ColBibholdLstHoldExpiredate, "ColBibholdLstHoldExpiredate")
        Me.ColBibholdLstHoldExpiredate.Name = "ColBibholdLstHoldExpiredate"
        Me.ColBibholdLstHoldExpiredate.ReadOnly = True
        '
        'ColBibholdLstHoldpickuplocation
        '
        resources.ApplyResources(Me.ColBibholdLstHoldpickuplocation, "ColBibholdLstHoldpickuplocation")
        Me.ColBibholdLstHoldpickuplocation.Name = "ColBibholdLstHoldpickuplocation"
        Me.ColBibholdLstHoldpickuplocation.ReadOnly = True
        '
        'ColBibholdLstHoldpickuplocationid
        '
        resources.ApplyResources(Me.ColBibholdLstHoldpickuplocationid, "ColBibholdLstHoldpickuplocationid")
        Me.ColBibholdLstHoldpickuplocationid.Name = "ColBibholdLstHoldpickuplocationid"
        '
        'ColBibholdLstQueueno
        '
        DataGridViewCellStyle164.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColBibholdLstQueueno.DefaultCellStyle = DataGridViewCellStyle164
        resources.ApplyResources(Me.ColBibholdLstQueueno, "ColBibholdLstQueueno")
        Me.ColBibholdLstQueueno.Name = "ColBibholdLstQueueno"
        Me.ColBibholdLstQueueno.ReadOnly = True
        '
        'ColBibholdLstEditQueue
        '
        resources.ApplyResources(Me.ColBibholdLstEditQueue, "ColBibholdLstEditQueue")
        Me.ColBibholdLstEditQueue.Name = "ColBibholdLstEditQueue"
        '
        'ColBibholdLstDelete
        '
        resources.ApplyResources(Me.ColBibholdLstDelete, "ColBibholdLstDelete")
        Me.ColBibholdLstDelete.Name = "ColBibholdLstDelete"
        '
        'ColBibholdLstHoldid
        '
        resources.ApplyResources(Me.ColBibholdLstHoldid, "ColBibholdLstHoldid")
        Me.ColBibholdLstHoldid.Name = "ColBibholdLstHoldid"
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbBibholdDelQ})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbBibholdDelQ
        '
        resources.ApplyResources(Me.tsbBibholdDelQ, "tsbBibholdDelQ")
        Me.tsbBibholdDelQ.ForeColor = System.Drawing.Color.DimGray
        Me.tsbBibholdDelQ.Image = My.Resources.Resources.Delete32
        Me.tsbBibholdDelQ.Name = "tsbBibholdDelQ"
        '
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        'DataGridViewTextBoxColumn29
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn29, "DataGridViewTextBoxColumn29")
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        '
        'cmdSaveBib
        '
        Me.cmdSaveBib.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveBib.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.cmdSaveBib, "cmdSaveBib")
        Me.cmdSaveBib.ForeColor = System.Drawing.Color.Black
        Me.cmdSaveBib.Name = "cmdSaveBib"
        Me.cmdSaveBib.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.gbxPatron)
        Me.Panel5.Controls.Add(Me.gbxSearchPatron)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'FrmCirHold
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirHold"
        Me.pnlBackground.ResumeLayout(False)
        Me.gbxSearchPatron.ResumeLayout(False)
        Me.gbxSearchPatron.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.tpItemHold.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tpBibHold.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        CType(Me.dgvBibHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tpHoldList.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.tplstitemhold.ResumeLayout(False)
        Me.tplstitemhold.PerformLayout()
        CType(Me.dgvItemHoldLst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tplstbibhold.ResumeLayout(False)
        Me.tplstbibhold.PerformLayout()
        CType(Me.dgvBibHoldLst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
