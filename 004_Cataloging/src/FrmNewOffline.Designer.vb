Partial Class FrmNewOffline
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNewOffline))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBibID = New System.Windows.Forms.TextBox()
        Me.cmbLeader06 = New System.Windows.Forms.ComboBox()
        Me.cmbLeader07 = New System.Windows.Forms.ComboBox()
        Me.txtLeader = New System.Windows.Forms.TextBox()
        Me.myContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiAddTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiRemTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiRepTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvMistake = New System.Windows.Forms.DataGridView()
        Me.ColMistake = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvWorkSheet = New System.Windows.Forms.DataGridView()
        Me.ColTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tspMainMenu = New System.Windows.Forms.ToolStrip()
        Me.tlpMenu4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSetting = New BelsaVik.SplitButton()
        Me.btnCopy = New BelsaVik.SplitButton()
        Me.btnPaste = New BelsaVik.SplitButton()
        Me.btnOpenFile = New BelsaVik.SplitButton()
        Me.tlpMenu2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnRemTag = New BelsaVik.SplitButton()
        Me.btnAddTag = New BelsaVik.SplitButton()
        Me.btnRepTag = New BelsaVik.SplitButton()
        Me.btnSymbol = New BelsaVik.SplitButton()
        Me.tlpMenu3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSort = New BelsaVik.SplitButton()
        Me.btnMoveUp = New BelsaVik.SplitButton()
        Me.btnMoveDown = New BelsaVik.SplitButton()
        Me.tlpMenu1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnDelete = New BelsaVik.SplitButton()
        Me.btnNew = New BelsaVik.SplitButton()
        Me.cmsTemplate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnSaveMarc = New BelsaVik.SplitButton()
        Me.btnSave = New BelsaVik.SplitButton()
        Me.imlIconL = New System.Windows.Forms.ImageList(Me.components)
        Me.imlIconM = New System.Windows.Forms.ImageList(Me.components)
        Me.imlIconS = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.myContextMenuStrip.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvMistake, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.tlpMenu4.SuspendLayout()
        Me.tlpMenu2.SuspendLayout()
        Me.tlpMenu3.SuspendLayout()
        Me.tlpMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvWorkSheet)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtBibID)
        Me.Panel1.Controls.Add(Me.cmbLeader06)
        Me.Panel1.Controls.Add(Me.cmbLeader07)
        Me.Panel1.Controls.Add(Me.txtLeader)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        '
        'txtBibID
        '
        Me.txtBibID.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtBibID, "txtBibID")
        Me.txtBibID.Name = "txtBibID"
        Me.txtBibID.ReadOnly = True
        '
        'cmbLeader06
        '
        Me.cmbLeader06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLeader06, "cmbLeader06")
        Me.cmbLeader06.FormattingEnabled = True
        Me.cmbLeader06.Items.AddRange(New Object() {resources.GetString("cmbLeader06.Items"), resources.GetString("cmbLeader06.Items1"), resources.GetString("cmbLeader06.Items2"), resources.GetString("cmbLeader06.Items3"), resources.GetString("cmbLeader06.Items4"), resources.GetString("cmbLeader06.Items5"), resources.GetString("cmbLeader06.Items6"), resources.GetString("cmbLeader06.Items7"), resources.GetString("cmbLeader06.Items8"), resources.GetString("cmbLeader06.Items9"), resources.GetString("cmbLeader06.Items10"), resources.GetString("cmbLeader06.Items11"), resources.GetString("cmbLeader06.Items12"), resources.GetString("cmbLeader06.Items13")})
        Me.cmbLeader06.Name = "cmbLeader06"
        '
        'cmbLeader07
        '
        Me.cmbLeader07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLeader07, "cmbLeader07")
        Me.cmbLeader07.FormattingEnabled = True
        Me.cmbLeader07.Items.AddRange(New Object() {resources.GetString("cmbLeader07.Items"), resources.GetString("cmbLeader07.Items1"), resources.GetString("cmbLeader07.Items2"), resources.GetString("cmbLeader07.Items3"), resources.GetString("cmbLeader07.Items4"), resources.GetString("cmbLeader07.Items5"), resources.GetString("cmbLeader07.Items6")})
        Me.cmbLeader07.Name = "cmbLeader07"
        '
        'txtLeader
        '
        Me.txtLeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLeader.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.txtLeader, "txtLeader")
        Me.txtLeader.Name = "txtLeader"
        Me.txtLeader.ReadOnly = True
        '
        'myContextMenuStrip
        '
        resources.ApplyResources(Me.myContextMenuStrip, "myContextMenuStrip")
        Me.myContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiAddTag, Me.cmiRemTag, Me.cmiRepTag})
        Me.myContextMenuStrip.Name = "myContextMenuStrip"
        '
        'cmiAddTag
        '
        resources.ApplyResources(Me.cmiAddTag, "cmiAddTag")
        Me.cmiAddTag.Name = "cmiAddTag"
        '
        'cmiRemTag
        '
        resources.ApplyResources(Me.cmiRemTag, "cmiRemTag")
        Me.cmiRemTag.Name = "cmiRemTag"
        '
        'cmiRepTag
        '
        resources.ApplyResources(Me.cmiRepTag, "cmiRepTag")
        Me.cmiRepTag.Name = "cmiRepTag"
        '
        'mnuInd
        '
        resources.ApplyResources(Me.mnuInd, "mnuInd")
        Me.mnuInd.Name = "MenuStripInd"
        Me.mnuInd.ShowImageMargin = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvMistake)
        Me.Panel2.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvMistake
        '
        Me.dgvMistake.AllowUserToAddRows = False
        Me.dgvMistake.AllowUserToDeleteRows = False
        Me.dgvMistake.AllowUserToResizeColumns = False
        Me.dgvMistake.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvMistake.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMistake.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvMistake.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvMistake.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMistake.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMistake.ColumnHeadersVisible = False
        Me.dgvMistake.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMistake})
        resources.ApplyResources(Me.dgvMistake, "dgvMistake")
        Me.dgvMistake.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMistake.Name = "dgvMistake"
        Me.dgvMistake.RowHeadersVisible = False
        Me.dgvMistake.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColMistake
        '
        Me.ColMistake.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMistake.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColMistake, "ColMistake")
        Me.ColMistake.Name = "ColMistake"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dgvWorkSheet
        '
        Me.dgvWorkSheet.AllowUserToAddRows = False
        Me.dgvWorkSheet.AllowUserToDeleteRows = False
        Me.dgvWorkSheet.AllowUserToResizeColumns = False
        Me.dgvWorkSheet.AllowUserToResizeRows = False
        Me.dgvWorkSheet.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvWorkSheet.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvWorkSheet.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvWorkSheet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWorkSheet.ColumnHeadersVisible = False
        Me.dgvWorkSheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTag, Me.ColInd1, Me.ColInd2, Me.ColData})
        resources.ApplyResources(Me.dgvWorkSheet, "dgvWorkSheet")
        Me.dgvWorkSheet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvWorkSheet.Name = "dgvWorkSheet"
        Me.dgvWorkSheet.RowHeadersVisible = False
        Me.dgvWorkSheet.StandardTab = True
        '
        'ColTag
        '
        resources.ApplyResources(Me.ColTag, "ColTag")
        Me.ColTag.Name = "ColTag"
        Me.ColTag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColInd1
        '
        resources.ApplyResources(Me.ColInd1, "ColInd1")
        Me.ColInd1.Name = "ColInd1"
        Me.ColInd1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColInd2
        '
        resources.ApplyResources(Me.ColInd2, "ColInd2")
        Me.ColInd2.Name = "ColInd2"
        Me.ColInd2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColData
        '
        Me.ColData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(0, 0, 4, 0)
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColData.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColData, "ColData")
        Me.ColData.Name = "ColData"
        Me.ColData.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.tspMainMenu)
        Me.Panel3.Controls.Add(Me.tlpMenu4)
        Me.Panel3.Controls.Add(Me.tlpMenu2)
        Me.Panel3.Controls.Add(Me.tlpMenu3)
        Me.Panel3.Controls.Add(Me.tlpMenu1)
        Me.Panel3.Name = "Panel3"
        '
        'tspMainMenu
        '
        resources.ApplyResources(Me.tspMainMenu, "tspMainMenu")
        Me.tspMainMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspMainMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspMainMenu.Name = "tspMainMenu"
        '
        'tlpMenu4
        '
        resources.ApplyResources(Me.tlpMenu4, "tlpMenu4")
        Me.tlpMenu4.Controls.Add(Me.btnSetting, 1, 0)
        Me.tlpMenu4.Controls.Add(Me.btnCopy, 1, 2)
        Me.tlpMenu4.Controls.Add(Me.btnPaste, 2, 2)
        Me.tlpMenu4.Controls.Add(Me.btnOpenFile, 0, 0)
        Me.tlpMenu4.Name = "tlpMenu4"
        '
        'btnSetting
        '
        Me.tlpMenu4.SetColumnSpan(Me.btnSetting, 2)
        resources.ApplyResources(Me.btnSetting, "btnSetting")
        Me.btnSetting.Name = "btnSetting"
        Me.tlpMenu4.SetRowSpan(Me.btnSetting, 2)
        Me.btnSetting.ShowSplitButton = False
        Me.btnSetting.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        resources.ApplyResources(Me.btnCopy, "btnCopy")
        Me.btnCopy.Name = "btnCopy"
        Me.tlpMenu4.SetRowSpan(Me.btnCopy, 4)
        Me.btnCopy.ShowSplitButton = False
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnPaste
        '
        resources.ApplyResources(Me.btnPaste, "btnPaste")
        Me.btnPaste.Name = "btnPaste"
        Me.tlpMenu4.SetRowSpan(Me.btnPaste, 4)
        Me.btnPaste.ShowSplitButton = False
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'btnOpenFile
        '
        resources.ApplyResources(Me.btnOpenFile, "btnOpenFile")
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.tlpMenu4.SetRowSpan(Me.btnOpenFile, 6)
        Me.btnOpenFile.ShowSplitButton = False
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'tlpMenu2
        '
        resources.ApplyResources(Me.tlpMenu2, "tlpMenu2")
        Me.tlpMenu2.Controls.Add(Me.btnRemTag, 1, 1)
        Me.tlpMenu2.Controls.Add(Me.btnAddTag, 0, 1)
        Me.tlpMenu2.Controls.Add(Me.btnRepTag, 2, 1)
        Me.tlpMenu2.Controls.Add(Me.btnSymbol, 0, 0)
        Me.tlpMenu2.Name = "tlpMenu2"
        '
        'btnRemTag
        '
        resources.ApplyResources(Me.btnRemTag, "btnRemTag")
        Me.btnRemTag.Name = "btnRemTag"
        Me.btnRemTag.ShowSplitButton = False
        Me.btnRemTag.UseVisualStyleBackColor = True
        '
        'btnAddTag
        '
        resources.ApplyResources(Me.btnAddTag, "btnAddTag")
        Me.btnAddTag.Name = "btnAddTag"
        Me.btnAddTag.ShowSplitButton = False
        Me.btnAddTag.UseVisualStyleBackColor = True
        '
        'btnRepTag
        '
        resources.ApplyResources(Me.btnRepTag, "btnRepTag")
        Me.btnRepTag.Name = "btnRepTag"
        Me.btnRepTag.ShowSplitButton = False
        Me.btnRepTag.UseVisualStyleBackColor = True
        '
        'btnSymbol
        '
        Me.tlpMenu2.SetColumnSpan(Me.btnSymbol, 3)
        resources.ApplyResources(Me.btnSymbol, "btnSymbol")
        Me.btnSymbol.Name = "btnSymbol"
        Me.btnSymbol.ShowSplitButton = False
        Me.btnSymbol.UseVisualStyleBackColor = True
        '
        'tlpMenu3
        '
        resources.ApplyResources(Me.tlpMenu3, "tlpMenu3")
        Me.tlpMenu3.Controls.Add(Me.btnSort, 0, 0)
        Me.tlpMenu3.Controls.Add(Me.btnMoveUp, 0, 1)
        Me.tlpMenu3.Controls.Add(Me.btnMoveDown, 0, 2)
        Me.tlpMenu3.Name = "tlpMenu3"
        '
        'btnSort
        '
        resources.ApplyResources(Me.btnSort, "btnSort")
        Me.btnSort.Name = "btnSort"
        Me.btnSort.ShowSplitButton = False
        Me.btnSort.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        resources.ApplyResources(Me.btnMoveUp, "btnMoveUp")
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.ShowSplitButton = False
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'btnMoveDown
        '
        resources.ApplyResources(Me.btnMoveDown, "btnMoveDown")
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.ShowSplitButton = False
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'tlpMenu1
        '
        resources.ApplyResources(Me.tlpMenu1, "tlpMenu1")
        Me.tlpMenu1.Controls.Add(Me.btnDelete, 1, 2)
        Me.tlpMenu1.Controls.Add(Me.btnNew, 1, 1)
        Me.tlpMenu1.Controls.Add(Me.btnSaveMarc, 1, 0)
        Me.tlpMenu1.Controls.Add(Me.btnSave, 0, 0)
        Me.tlpMenu1.Name = "tlpMenu1"
        '
        'btnDelete
        '
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.ShowSplitButton = False
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.ContextMenuStrip = Me.cmsTemplate
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.Name = "btnNew"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'cmsTemplate
        '
        resources.ApplyResources(Me.cmsTemplate, "cmsTemplate")
        Me.cmsTemplate.Name = "MenuStripInd"
        Me.cmsTemplate.ShowImageMargin = False
        '
        'btnSaveMarc
        '
        resources.ApplyResources(Me.btnSaveMarc, "btnSaveMarc")
        Me.btnSaveMarc.Name = "btnSaveMarc"
        Me.btnSaveMarc.ShowSplitButton = False
        Me.btnSaveMarc.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.tlpMenu1.SetRowSpan(Me.btnSave, 3)
        Me.btnSave.ShowSplitButton = False
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'imlIconL
        '
        Me.imlIconL.ImageStream = CType(resources.GetObject("imlIconL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIconL.TransparentColor = System.Drawing.Color.Transparent
        Me.imlIconL.Images.SetKeyName(0, "856Upload64.png")
        Me.imlIconL.Images.SetKeyName(1, "Add64.png")
        Me.imlIconL.Images.SetKeyName(2, "AddMember64.png")
        Me.imlIconL.Images.SetKeyName(3, "AddMemCardTemplate64.png")
        Me.imlIconL.Images.SetKeyName(4, "AddTag64.png")
        Me.imlIconL.Images.SetKeyName(5, "AddTemplate64.png")
        Me.imlIconL.Images.SetKeyName(6, "Authority64.png")
        Me.imlIconL.Images.SetKeyName(7, "Background64.png")
        Me.imlIconL.Images.SetKeyName(8, "Barcode64.png")
        Me.imlIconL.Images.SetKeyName(9, "BgColor64.png")
        Me.imlIconL.Images.SetKeyName(10, "Bibliographic64.png")
        Me.imlIconL.Images.SetKeyName(11, "CardView64.png")
        Me.imlIconL.Images.SetKeyName(12, "CheckOut64.png")
        Me.imlIconL.Images.SetKeyName(13, "Clear64.png")
        Me.imlIconL.Images.SetKeyName(14, "Config64.png")
        Me.imlIconL.Images.SetKeyName(15, "Connection64.png")
        Me.imlIconL.Images.SetKeyName(16, "Copy64.png")
        Me.imlIconL.Images.SetKeyName(17, "CopyMemCardTemplate64.png")
        Me.imlIconL.Images.SetKeyName(18, "CopyTemplate64.png")
        Me.imlIconL.Images.SetKeyName(19, "Cut64.png")
        Me.imlIconL.Images.SetKeyName(20, "DD64.png")
        Me.imlIconL.Images.SetKeyName(21, "Delete64.png")
        Me.imlIconL.Images.SetKeyName(22, "DeleteAll64.png")
        Me.imlIconL.Images.SetKeyName(23, "DeleteCheck64.png")
        Me.imlIconL.Images.SetKeyName(24, "DeleteMember64.png")
        Me.imlIconL.Images.SetKeyName(25, "DeleteTemplate64.png")
        Me.imlIconL.Images.SetKeyName(26, "DelMemCardTemplate64.png")
        Me.imlIconL.Images.SetKeyName(27, "Download64.png")
        Me.imlIconL.Images.SetKeyName(28, "Dublincore64.png")
        Me.imlIconL.Images.SetKeyName(29, "DuplicateTag64.png")
        Me.imlIconL.Images.SetKeyName(30, "Edit64.png")
        Me.imlIconL.Images.SetKeyName(31, "EditDueDate64.png")
        Me.imlIconL.Images.SetKeyName(32, "EditMemCardTemplate64.png")
        Me.imlIconL.Images.SetKeyName(33, "EditTemplate64.png")
        Me.imlIconL.Images.SetKeyName(34, "ExamineGroup64.png")
        Me.imlIconL.Images.SetKeyName(35, "Exchange64.png")
        Me.imlIconL.Images.SetKeyName(36, "Export64.png")
        Me.imlIconL.Images.SetKeyName(37, "Filter64.png")
        Me.imlIconL.Images.SetKeyName(38, "Font64.png")
        Me.imlIconL.Images.SetKeyName(39, "Help64.png")
        Me.imlIconL.Images.SetKeyName(40, "Hide64.png")
        Me.imlIconL.Images.SetKeyName(41, "HideLine64.png")
        Me.imlIconL.Images.SetKeyName(42, "History64.png")
        Me.imlIconL.Images.SetKeyName(43, "Holding64.png")
        Me.imlIconL.Images.SetKeyName(44, "Import64.png")
        Me.imlIconL.Images.SetKeyName(45, "Item64.png")
        Me.imlIconL.Images.SetKeyName(46, "ItemRec64.png")
        Me.imlIconL.Images.SetKeyName(47, "JournalIndex64.png")
        Me.imlIconL.Images.SetKeyName(48, "Label64.png")
        Me.imlIconL.Images.SetKeyName(49, "LoadDefaultData64.png")
        Me.imlIconL.Images.SetKeyName(50, "Lock64.png")
        Me.imlIconL.Images.SetKeyName(51, "ManageHoldQ64.png")
        Me.imlIconL.Images.SetKeyName(52, "Member64.png")
        Me.imlIconL.Images.SetKeyName(53, "MemberCard64.png")
        Me.imlIconL.Images.SetKeyName(54, "MoveTagDown64.png")
        Me.imlIconL.Images.SetKeyName(55, "MoveTagUp64.png")
        Me.imlIconL.Images.SetKeyName(56, "NewFolder64.png")
        Me.imlIconL.Images.SetKeyName(57, "NonMARC64.png")
        Me.imlIconL.Images.SetKeyName(58, "NotEntrance64.png")
        Me.imlIconL.Images.SetKeyName(59, "OpenDC64.png")
        Me.imlIconL.Images.SetKeyName(60, "OpenFile64.png")
        Me.imlIconL.Images.SetKeyName(61, "OpenLens64.png")
        Me.imlIconL.Images.SetKeyName(62, "OpenMedia64.png")
        Me.imlIconL.Images.SetKeyName(63, "OrderASC64.png")
        Me.imlIconL.Images.SetKeyName(64, "OrderColumn64.png")
        Me.imlIconL.Images.SetKeyName(65, "OrderDESC64.png")
        Me.imlIconL.Images.SetKeyName(66, "OrderTag64.png")
        Me.imlIconL.Images.SetKeyName(67, "Paste64.png")
        Me.imlIconL.Images.SetKeyName(68, "Print64.png")
        Me.imlIconL.Images.SetKeyName(69, "QR64.png")
        Me.imlIconL.Images.SetKeyName(70, "RDA64.png")
        Me.imlIconL.Images.SetKeyName(71, "RecoverUser64.png")
        Me.imlIconL.Images.SetKeyName(72, "Redo64.png")
        Me.imlIconL.Images.SetKeyName(73, "Refresh64.png")
        Me.imlIconL.Images.SetKeyName(74, "RemoveTag64.png")
        Me.imlIconL.Images.SetKeyName(75, "Rename64.png")
        Me.imlIconL.Images.SetKeyName(76, "Renew64.png")
        Me.imlIconL.Images.SetKeyName(77, "Replace64.png")
        Me.imlIconL.Images.SetKeyName(78, "Restore64.png")
        Me.imlIconL.Images.SetKeyName(79, "Return64.png")
        Me.imlIconL.Images.SetKeyName(80, "Save64.png")
        Me.imlIconL.Images.SetKeyName(81, "SaveAs64.png")
        Me.imlIconL.Images.SetKeyName(82, "Search64.png")
        Me.imlIconL.Images.SetKeyName(83, "SendMail64.png")
        Me.imlIconL.Images.SetKeyName(84, "SetDefaultData64.png")
        Me.imlIconL.Images.SetKeyName(85, "SetDefaultMemCardTemplate64.png")
        Me.imlIconL.Images.SetKeyName(86, "SetDefaultTemplate16.png")
        Me.imlIconL.Images.SetKeyName(87, "SetDefaultTemplate64.png")
        Me.imlIconL.Images.SetKeyName(88, "SetLabelTab64.png")
        Me.imlIconL.Images.SetKeyName(89, "ShareTemplate64.png")
        Me.imlIconL.Images.SetKeyName(90, "ShowLine64.png")
        Me.imlIconL.Images.SetKeyName(91, "ShowSimRec64.png")
        Me.imlIconL.Images.SetKeyName(92, "Subscrip64.png")
        Me.imlIconL.Images.SetKeyName(93, "Symbol64.png")
        Me.imlIconL.Images.SetKeyName(94, "TakePhoto1_64.png")
        Me.imlIconL.Images.SetKeyName(95, "TakePhoto64.png")
        Me.imlIconL.Images.SetKeyName(96, "Template64.png")
        Me.imlIconL.Images.SetKeyName(97, "UC-TALDownload64.png")
        Me.imlIconL.Images.SetKeyName(98, "UC-TALUpload64.png")
        Me.imlIconL.Images.SetKeyName(99, "Undo64.png")
        Me.imlIconL.Images.SetKeyName(100, "Unlock64.png")
        Me.imlIconL.Images.SetKeyName(101, "Upload64.png")
        Me.imlIconL.Images.SetKeyName(102, "UploadFolder64.png")
        Me.imlIconL.Images.SetKeyName(103, "VerifyClient64.png")
        Me.imlIconL.Images.SetKeyName(104, "ViewDefaultData64.png")
        Me.imlIconL.Images.SetKeyName(105, "ViewInvoiceSlip64.png")
        Me.imlIconL.Images.SetKeyName(106, "ViewInvoiceStructure64.png")
        Me.imlIconL.Images.SetKeyName(107, "ViewOPAC64.png")
        Me.imlIconL.Images.SetKeyName(108, "VirwCard64.png")
        Me.imlIconL.Images.SetKeyName(109, "Warning64.png")
        '
        'imlIconM
        '
        Me.imlIconM.ImageStream = CType(resources.GetObject("imlIconM.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIconM.TransparentColor = System.Drawing.Color.Transparent
        Me.imlIconM.Images.SetKeyName(0, "856Upload64.png")
        Me.imlIconM.Images.SetKeyName(1, "Add64.png")
        Me.imlIconM.Images.SetKeyName(2, "AddMember64.png")
        Me.imlIconM.Images.SetKeyName(3, "AddMemCardTemplate64.png")
        Me.imlIconM.Images.SetKeyName(4, "AddTag64.png")
        Me.imlIconM.Images.SetKeyName(5, "AddTemplate64.png")
        Me.imlIconM.Images.SetKeyName(6, "Authority64.png")
        Me.imlIconM.Images.SetKeyName(7, "Background64.png")
        Me.imlIconM.Images.SetKeyName(8, "Barcode64.png")
        Me.imlIconM.Images.SetKeyName(9, "BgColor64.png")
        Me.imlIconM.Images.SetKeyName(10, "Bibliographic64.png")
        Me.imlIconM.Images.SetKeyName(11, "CardView64.png")
        Me.imlIconM.Images.SetKeyName(12, "CheckOut64.png")
        Me.imlIconM.Images.SetKeyName(13, "Clear64.png")
        Me.imlIconM.Images.SetKeyName(14, "Config64.png")
        Me.imlIconM.Images.SetKeyName(15, "Connection64.png")
        Me.imlIconM.Images.SetKeyName(16, "Copy64.png")
        Me.imlIconM.Images.SetKeyName(17, "CopyMemCardTemplate64.png")
        Me.imlIconM.Images.SetKeyName(18, "CopyTemplate64.png")
        Me.imlIconM.Images.SetKeyName(19, "Cut64.png")
        Me.imlIconM.Images.SetKeyName(20, "DD64.png")
        Me.imlIconM.Images.SetKeyName(21, "Delete64.png")
        Me.imlIconM.Images.SetKeyName(22, "DeleteAll64.png")
        Me.imlIconM.Images.SetKeyName(23, "DeleteCheck64.png")
        Me.imlIconM.Images.SetKeyName(24, "DeleteMember64.png")
        Me.imlIconM.Images.SetKeyName(25, "DeleteTemplate64.png")
        Me.imlIconM.Images.SetKeyName(26, "DelMemCardTemplate64.png")
        Me.imlIconM.Images.SetKeyName(27, "Download64.png")
        Me.imlIconM.Images.SetKeyName(28, "Dublincore64.png")
        Me.imlIconM.Images.SetKeyName(29, "DuplicateTag64.png")
        Me.imlIconM.Images.SetKeyName(30, "Edit64.png")
        Me.imlIconM.Images.SetKeyName(31, "EditDueDate64.png")
        Me.imlIconM.Images.SetKeyName(32, "EditMemCardTemplate64.png")
        Me.imlIconM.Images.SetKeyName(33, "EditTemplate64.png")
        Me.imlIconM.Images.SetKeyName(34, "ExamineGroup64.png")
        Me.imlIconM.Images.SetKeyName(35, "Exchange64.png")
        Me.imlIconM.Images.SetKeyName(36, "Export64.png")
        Me.imlIconM.Images.SetKeyName(37, "Filter64.png")
        Me.imlIconM.Images.SetKeyName(38, "Font64.png")
        Me.imlIconM.Images.SetKeyName(39, "Help64.png")
        Me.imlIconM.Images.SetKeyName(40, "Hide64.png")
        Me.imlIconM.Images.SetKeyName(41, "HideLine64.png")
        Me.imlIconM.Images.SetKeyName(42, "History64.png")
        Me.imlIconM.Images.SetKeyName(43, "Holding64.png")
        Me.imlIconM.Images.SetKeyName(44, "Import64.png")
        Me.imlIconM.Images.SetKeyName(45, "Item64.png")
        Me.imlIconM.Images.SetKeyName(46, "ItemRec64.png")
        Me.imlIconM.Images.SetKeyName(47, "JournalIndex64.png")
        Me.imlIconM.Images.SetKeyName(48, "Label64.png")
        Me.imlIconM.Images.SetKeyName(49, "LoadDefaultData64.png")
        Me.imlIconM.Images.SetKeyName(50, "Lock64.png")
        Me.imlIconM.Images.SetKeyName(51, "ManageHoldQ64.png")
        Me.imlIconM.Images.SetKeyName(52, "Member64.png")
        Me.imlIconM.Images.SetKeyName(53, "MemberCard64.png")
        Me.imlIconM.Images.SetKeyName(54, "MoveTagDown64.png")
        Me.imlIconM.Images.SetKeyName(55, "MoveTagUp64.png")
        Me.imlIconM.Images.SetKeyName(56, "NewFolder64.png")
        Me.imlIconM.Images.SetKeyName(57, "NonMARC64.png")
        Me.imlIconM.Images.SetKeyName(58, "NotEntrance64.png")
        Me.imlIconM.Images.SetKeyName(59, "OpenDC64.png")
        Me.imlIconM.Images.SetKeyName(60, "OpenFile64.png")
        Me.imlIconM.Images.SetKeyName(61, "OpenLens64.png")
        Me.imlIconM.Images.SetKeyName(62, "OpenMedia64.png")
        Me.imlIconM.Images.SetKeyName(63, "OrderASC64.png")
        Me.imlIconM.Images.SetKeyName(64, "OrderColumn64.png")
        Me.imlIconM.Images.SetKeyName(65, "OrderDESC64.png")
        Me.imlIconM.Images.SetKeyName(66, "OrderTag64.png")
        Me.imlIconM.Images.SetKeyName(67, "Paste64.png")
        Me.imlIconM.Images.SetKeyName(68, "Print64.png")
        Me.imlIconM.Images.SetKeyName(69, "QR64.png")
        Me.imlIconM.Images.SetKeyName(70, "RDA64.png")
        Me.imlIconM.Images.SetKeyName(71, "RecoverUser64.png")
        Me.imlIconM.Images.SetKeyName(72, "Redo64.png")
        Me.imlIconM.Images.SetKeyName(73, "Refresh64.png")
        Me.imlIconM.Images.SetKeyName(74, "RemoveTag64.png")
        Me.imlIconM.Images.SetKeyName(75, "Rename64.png")
        Me.imlIconM.Images.SetKeyName(76, "Renew64.png")
        Me.imlIconM.Images.SetKeyName(77, "Replace64.png")
        Me.imlIconM.Images.SetKeyName(78, "Restore64.png")
        Me.imlIconM.Images.SetKeyName(79, "Return64.png")
        Me.imlIconM.Images.SetKeyName(80, "Save64.png")
        Me.imlIconM.Images.SetKeyName(81, "SaveAs64.png")
        Me.imlIconM.Images.SetKeyName(82, "Search64.png")
        Me.imlIconM.Images.SetKeyName(83, "SendMail64.png")
        Me.imlIconM.Images.SetKeyName(84, "SetDefaultData64.png")
        Me.imlIconM.Images.SetKeyName(85, "SetDefaultMemCardTemplate64.png")
        Me.imlIconM.Images.SetKeyName(86, "SetDefaultTemplate16.png")
        Me.imlIconM.Images.SetKeyName(87, "SetDefaultTemplate64.png")
        Me.imlIconM.Images.SetKeyName(88, "SetLabelTab64.png")
        Me.imlIconM.Images.SetKeyName(89, "ShareTemplate64.png")
        Me.imlIconM.Images.SetKeyName(90, "ShowLine64.png")
        Me.imlIconM.Images.SetKeyName(91, "ShowSimRec64.png")
        Me.imlIconM.Images.SetKeyName(92, "Subscrip64.png")
        Me.imlIconM.Images.SetKeyName(93, "Symbol64.png")
        Me.imlIconM.Images.SetKeyName(94, "TakePhoto1_64.png")
        Me.imlIconM.Images.SetKeyName(95, "TakePhoto64.png")
        Me.imlIconM.Images.SetKeyName(96, "Template64.png")
        Me.imlIconM.Images.SetKeyName(97, "UC-TALDownload64.png")
        Me.imlIconM.Images.SetKeyName(98, "UC-TALUpload64.png")
        Me.imlIconM.Images.SetKeyName(99, "Undo64.png")
        Me.imlIconM.Images.SetKeyName(100, "Unlock64.png")
        Me.imlIconM.Images.SetKeyName(101, "Upload64.png")
        Me.imlIconM.Images.SetKeyName(102, "UploadFolder64.png")
        Me.imlIconM.Images.SetKeyName(103, "VerifyClient64.png")
        Me.imlIconM.Images.SetKeyName(104, "ViewDefaultData64.png")
        Me.imlIconM.Images.SetKeyName(105, "ViewInvoiceSlip64.png")
        Me.imlIconM.Images.SetKeyName(106, "ViewInvoiceStructure64.png")
        Me.imlIconM.Images.SetKeyName(107, "ViewOPAC64.png")
        Me.imlIconM.Images.SetKeyName(108, "VirwCard64.png")
        Me.imlIconM.Images.SetKeyName(109, "Warning64.png")
        '
        'imlIconS
        '
        Me.imlIconS.ImageStream = CType(resources.GetObject("imlIconS.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIconS.TransparentColor = System.Drawing.Color.Transparent
        Me.imlIconS.Images.SetKeyName(0, "856Upload64.png")
        Me.imlIconS.Images.SetKeyName(1, "Add64.png")
        Me.imlIconS.Images.SetKeyName(2, "AddMember64.png")
        Me.imlIconS.Images.SetKeyName(3, "AddMemCardTemplate64.png")
        Me.imlIconS.Images.SetKeyName(4, "AddTag64.png")
        Me.imlIconS.Images.SetKeyName(5, "AddTemplate64.png")
        Me.imlIconS.Images.SetKeyName(6, "Authority64.png")
        Me.imlIconS.Images.SetKeyName(7, "Background64.png")
        Me.imlIconS.Images.SetKeyName(8, "Barcode64.png")
        Me.imlIconS.Images.SetKeyName(9, "BgColor64.png")
        Me.imlIconS.Images.SetKeyName(10, "Bibliographic64.png")
        Me.imlIconS.Images.SetKeyName(11, "CardView64.png")
        Me.imlIconS.Images.SetKeyName(12, "CheckOut64.png")
        Me.imlIconS.Images.SetKeyName(13, "Clear64.png")
        Me.imlIconS.Images.SetKeyName(14, "Config64.png")
        Me.imlIconS.Images.SetKeyName(15, "Connection64.png")
        Me.imlIconS.Images.SetKeyName(16, "Copy64.png")
        Me.imlIconS.Images.SetKeyName(17, "CopyMemCardTemplate64.png")
        Me.imlIconS.Images.SetKeyName(18, "CopyTemplate64.png")
        Me.imlIconS.Images.SetKeyName(19, "Cut64.png")
        Me.imlIconS.Images.SetKeyName(20, "DD64.png")
        Me.imlIconS.Images.SetKeyName(21, "Delete64.png")
        Me.imlIconS.Images.SetKeyName(22, "DeleteAll64.png")
        Me.imlIconS.Images.SetKeyName(23, "DeleteCheck64.png")
        Me.imlIconS.Images.SetKeyName(24, "DeleteMember64.png")
        Me.imlIconS.Images.SetKeyName(25, "DeleteTemplate64.png")
        Me.imlIconS.Images.SetKeyName(26, "DelMemCardTemplate64.png")
        Me.imlIconS.Images.SetKeyName(27, "Download64.png")
        Me.imlIconS.Images.SetKeyName(28, "Dublincore64.png")
        Me.imlIconS.Images.SetKeyName(29, "DuplicateTag64.png")
        Me.imlIconS.Images.SetKeyName(30, "Edit64.png")
        Me.imlIconS.Images.SetKeyName(31, "EditDueDate64.png")
        Me.imlIconS.Images.SetKeyName(32, "EditMemCardTemplate64.png")
        Me.imlIconS.Images.SetKeyName(33, "EditTemplate64.png")
        Me.imlIconS.Images.SetKeyName(34, "ExamineGroup64.png")
        Me.imlIconS.Images.SetKeyName(35, "Exchange64.png")
        Me.imlIconS.Images.SetKeyName(36, "Export64.png")
        Me.imlIconS.Images.SetKeyName(37, "Filter64.png")
        Me.imlIconS.Images.SetKeyName(38, "Font64.png")
        Me.imlIconS.Images.SetKeyName(39, "Help64.png")
        Me.imlIconS.Images.SetKeyName(40, "Hide64.png")
        Me.imlIconS.Images.SetKeyName(41, "HideLine64.png")
        Me.imlIconS.Images.SetKeyName(42, "History64.png")
        Me.imlIconS.Images.SetKeyName(43, "Holding64.png")
        Me.imlIconS.Images.SetKeyName(44, "Import64.png")
        Me.imlIconS.Images.SetKeyName(45, "Item64.png")
        Me.imlIconS.Images.SetKeyName(46, "ItemRec64.png")
        Me.imlIconS.Images.SetKeyName(47, "JournalIndex64.png")
        Me.imlIconS.Images.SetKeyName(48, "Label64.png")
        Me.imlIconS.Images.SetKeyName(49, "LoadDefaultData64.png")
        Me.imlIconS.Images.SetKeyName(50, "Lock64.png")
        Me.imlIconS.Images.SetKeyName(51, "ManageHoldQ64.png")
        Me.imlIconS.Images.SetKeyName(52, "Member64.png")
        Me.imlIconS.Images.SetKeyName(53, "MemberCard64.png")
        Me.imlIconS.Images.SetKeyName(54, "MoveTagDown64.png")
        Me.imlIconS.Images.SetKeyName(55, "MoveTagUp64.png")
        Me.imlIconS.Images.SetKeyName(56, "NewFolder64.png")
        Me.imlIconS.Images.SetKeyName(57, "NonMARC64.png")
        Me.imlIconS.Images.SetKeyName(58, "NotEntrance64.png")
        Me.imlIconS.Images.SetKeyName(59, "OpenDC64.png")
        Me.imlIconS.Images.SetKeyName(60, "OpenFile64.png")
        Me.imlIconS.Images.SetKeyName(61, "OpenLens64.png")
        Me.imlIconS.Images.SetKeyName(62, "OpenMedia64.png")
        Me.imlIconS.Images.SetKeyName(63, "OrderASC64.png")
        Me.imlIconS.Images.SetKeyName(64, "OrderColumn64.png")
        Me.imlIconS.Images.SetKeyName(65, "OrderDESC64.png")
        Me.imlIconS.Images.SetKeyName(66, "OrderTag64.png")
        Me.imlIconS.Images.SetKeyName(67, "Paste64.png")
        Me.imlIconS.Images.SetKeyName(68, "Print64.png")
        Me.imlIconS.Images.SetKeyName(69, "QR64.png")
        Me.imlIconS.Images.SetKeyName(70, "RDA64.png")
        Me.imlIconS.Images.SetKeyName(71, "RecoverUser64.png")
        Me.imlIconS.Images.SetKeyName(72, "Redo64.png")
        Me.imlIconS.Images.SetKeyName(73, "Refresh64.png")
        Me.imlIconS.Images.SetKeyName(74, "RemoveTag64.png")
        Me.imlIconS.Images.SetKeyName(75, "Rename64.png")
        Me.imlIconS.Images.SetKeyName(76, "Renew64.png")
        Me.imlIconS.Images.SetKeyName(77, "Replace64.png")
        Me.imlIconS.Images.SetKeyName(78, "Restore64.png")
        Me.imlIconS.Images.SetKeyName(79, "Return64.png")
        Me.imlIconS.Images.SetKeyName(80, "Save64.png")
        Me.imlIconS.Images.SetKeyName(81, "SaveAs64.png")
        Me.imlIconS.Images.SetKeyName(82, "Search64.png")
        Me.imlIconS.Images.SetKeyName(83, "SendMail64.png")
        Me.imlIconS.Images.SetKeyName(84, "SetDefaultData64.png")
        Me.imlIconS.Images.SetKeyName(85, "SetDefaultMemCardTemplate64.png")
        Me.imlIconS.Images.SetKeyName(86, "SetDefaultTemplate16.png")
        Me.imlIconS.Images.SetKeyName(87, "SetDefaultTemplate64.png")
        Me.imlIconS.Images.SetKeyName(88, "SetLabelTab64.png")
        Me.imlIconS.Images.SetKeyName(89, "ShareTemplate64.png")
        Me.imlIconS.Images.SetKeyName(90, "ShowLine64.png")
        Me.imlIconS.Images.SetKeyName(91, "ShowSimRec64.png")
        Me.imlIconS.Images.SetKeyName(92, "Subscrip64.png")
        Me.imlIconS.Images.SetKeyName(93, "Symbol64.png")
        Me.imlIconS.Images.SetKeyName(94, "TakePhoto1_64.png")
        Me.imlIconS.Images.SetKeyName(95, "TakePhoto64.png")
        Me.imlIconS.Images.SetKeyName(96, "Template64.png")
        Me.imlIconS.Images.SetKeyName(97, "UC-TALDownload64.png")
        Me.imlIconS.Images.SetKeyName(98, "UC-TALUpload64.png")
        Me.imlIconS.Images.SetKeyName(99, "Undo64.png")
        Me.imlIconS.Images.SetKeyName(100, "Unlock64.png")
        Me.imlIconS.Images.SetKeyName(101, "Upload64.png")
        Me.imlIconS.Images.SetKeyName(102, "UploadFolder64.png")
        Me.imlIconS.Images.SetKeyName(103, "VerifyClient64.png")
        Me.imlIconS.Images.SetKeyName(104, "ViewDefaultData64.png")
        Me.imlIconS.Images.SetKeyName(105, "ViewInvoiceSlip64.png")
        Me.imlIconS.Images.SetKeyName(106, "ViewInvoiceStructure64.png")
        Me.imlIconS.Images.SetKeyName(107, "ViewOPAC64.png")
        Me.imlIconS.Images.SetKeyName(108, "VirwCard64.png")
        Me.imlIconS.Images.SetKeyName(109, "Warning64.png")
        '
        'FrmNewOffline
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmNewOffline"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.myContextMenuStrip.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvMistake, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tlpMenu4.ResumeLayout(False)
        Me.tlpMenu2.ResumeLayout(False)
        Me.tlpMenu3.ResumeLayout(False)
        Me.tlpMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
