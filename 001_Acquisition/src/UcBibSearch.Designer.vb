<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcBibSearch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcBibSearch))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.grbCondition = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtKeyword = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.cmbPatron = New System.Windows.Forms.ComboBox()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.grbBib = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckbAll = New System.Windows.Forms.CheckBox()
        Me.dgvSearch = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColList = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colisbn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coledition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colyear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcopy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBiBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsbControl = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.pnNav = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnLast = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.lblAllpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtPage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrev = New System.Windows.Forms.ToolStripButton()
        Me.btnFirst = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbListNum = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.pnlSearch.SuspendLayout()
        Me.grbCondition.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.grbBib.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsbControl.SuspendLayout()
        Me.pnNav.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearch
        '
        resources.ApplyResources(Me.pnlSearch, "pnlSearch")
        Me.pnlSearch.Controls.Add(Me.grbCondition)
        Me.pnlSearch.Name = "pnlSearch"
        '
        'grbCondition
        '
        resources.ApplyResources(Me.grbCondition, "grbCondition")
        Me.grbCondition.Controls.Add(Me.TableLayoutPanel1)
        Me.grbCondition.Name = "grbCondition"
        Me.grbCondition.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbLocation, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbType, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtKeyword, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearch, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPatron, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbLocation
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbLocation, 2)
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.Name = "cmbLocation"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbType
        '
        Me.cmbType.AutoCompleteCustomSource.AddRange(New String() {resources.GetString("cmbType.AutoCompleteCustomSource"), resources.GetString("cmbType.AutoCompleteCustomSource1"), resources.GetString("cmbType.AutoCompleteCustomSource2"), resources.GetString("cmbType.AutoCompleteCustomSource3"), resources.GetString("cmbType.AutoCompleteCustomSource4"), resources.GetString("cmbType.AutoCompleteCustomSource5"), resources.GetString("cmbType.AutoCompleteCustomSource6"), resources.GetString("cmbType.AutoCompleteCustomSource7"), resources.GetString("cmbType.AutoCompleteCustomSource8"), resources.GetString("cmbType.AutoCompleteCustomSource9"), resources.GetString("cmbType.AutoCompleteCustomSource10"), resources.GetString("cmbType.AutoCompleteCustomSource11"), resources.GetString("cmbType.AutoCompleteCustomSource12")})
        Me.cmbType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {resources.GetString("cmbType.Items"), resources.GetString("cmbType.Items1"), resources.GetString("cmbType.Items2")})
        resources.ApplyResources(Me.cmbType, "cmbType")
        Me.cmbType.Name = "cmbType"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtKeyword
        '
        Me.txtKeyword.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtKeyword, "txtKeyword")
        Me.txtKeyword.Name = "txtKeyword"
        '
        'btnSearch
        '
        Me.btnSearch.Image = Global.Acquisition.My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'cmbPatron
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbPatron, 2)
        Me.cmbPatron.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbPatron, "cmbPatron")
        Me.cmbPatron.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPatron.FormattingEnabled = True
        Me.cmbPatron.Name = "cmbPatron"
        Me.cmbPatron.TabStop = False
        '
        'pnlSave
        '
        Me.pnlSave.Controls.Add(Me.btnCreate)
        resources.ApplyResources(Me.pnlSave, "pnlSave")
        Me.pnlSave.Name = "pnlSave"
        '
        'btnCreate
        '
        resources.ApplyResources(Me.btnCreate, "btnCreate")
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'grbBib
        '
        Me.grbBib.Controls.Add(Me.Panel1)
        Me.grbBib.Controls.Add(Me.tsbControl)
        resources.ApplyResources(Me.grbBib, "grbBib")
        Me.grbBib.Name = "grbBib"
        Me.grbBib.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ckbAll)
        Me.Panel1.Controls.Add(Me.dgvSearch)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ckbAll
        '
        resources.ApplyResources(Me.ckbAll, "ckbAll")
        Me.ckbAll.Name = "ckbAll"
        Me.ckbAll.UseVisualStyleBackColor = True
        '
        'dgvSearch
        '
        Me.dgvSearch.AllowDrop = True
        Me.dgvSearch.AllowUserToAddRows = False
        Me.dgvSearch.AllowUserToDeleteRows = False
        Me.dgvSearch.AllowUserToResizeColumns = False
        Me.dgvSearch.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSearch.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvSearch.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.ColList, Me.Colisbn, Me.Coledition, Me.Colyear, Me.Colcopy, Me.Colcallno, Me.Colbarcode, Me.ColBiBID, Me.Colitemid, Me.Colpatronid, Me.Colacqitemid, Me.Colstatus})
        resources.ApplyResources(Me.dgvSearch, "dgvSearch")
        Me.dgvSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSearch.MultiSelect = False
        Me.dgvSearch.Name = "dgvSearch"
        Me.dgvSearch.ReadOnly = True
        Me.dgvSearch.RowHeadersVisible = False
        Me.dgvSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck
        '
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColList
        '
        Me.ColList.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColList.DataPropertyName = "itemlist"
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColList.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColList, "ColList")
        Me.ColList.Name = "ColList"
        Me.ColList.ReadOnly = True
        Me.ColList.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colisbn
        '
        Me.Colisbn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colisbn, "Colisbn")
        Me.Colisbn.Name = "Colisbn"
        Me.Colisbn.ReadOnly = True
        '
        'Coledition
        '
        Me.Coledition.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Coledition, "Coledition")
        Me.Coledition.Name = "Coledition"
        Me.Coledition.ReadOnly = True
        '
        'Colyear
        '
        Me.Colyear.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colyear, "Colyear")
        Me.Colyear.Name = "Colyear"
        Me.Colyear.ReadOnly = True
        '
        'Colcopy
        '
        Me.Colcopy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colcopy, "Colcopy")
        Me.Colcopy.Name = "Colcopy"
        Me.Colcopy.ReadOnly = True
        '
        'Colcallno
        '
        Me.Colcallno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colcallno, "Colcallno")
        Me.Colcallno.Name = "Colcallno"
        Me.Colcallno.ReadOnly = True
        '
        'Colbarcode
        '
        Me.Colbarcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colbarcode, "Colbarcode")
        Me.Colbarcode.Name = "Colbarcode"
        Me.Colbarcode.ReadOnly = True
        '
        'ColBiBID
        '
        Me.ColBiBID.DataPropertyName = "bibid"
        resources.ApplyResources(Me.ColBiBID, "ColBiBID")
        Me.ColBiBID.Name = "ColBiBID"
        Me.ColBiBID.ReadOnly = True
        Me.ColBiBID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colitemid
        '
        resources.ApplyResources(Me.Colitemid, "Colitemid")
        Me.Colitemid.Name = "Colitemid"
        Me.Colitemid.ReadOnly = True
        '
        'Colpatronid
        '
        resources.ApplyResources(Me.Colpatronid, "Colpatronid")
        Me.Colpatronid.Name = "Colpatronid"
        Me.Colpatronid.ReadOnly = True
        '
        'Colacqitemid
        '
        resources.ApplyResources(Me.Colacqitemid, "Colacqitemid")
        Me.Colacqitemid.Name = "Colacqitemid"
        Me.Colacqitemid.ReadOnly = True
        '
        'Colstatus
        '
        resources.ApplyResources(Me.Colstatus, "Colstatus")
        Me.Colstatus.Name = "Colstatus"
        Me.Colstatus.ReadOnly = True
        '
        'tsbControl
        '
        resources.ApplyResources(Me.tsbControl, "tsbControl")
        Me.tsbControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsbControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbPrint, Me.tsbEmail, Me.tsbRefresh})
        Me.tsbControl.Name = "tsbControl"
        '
        'tsbSearch
        '
        Me.tsbSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSearch.Image = Global.Acquisition.My.Resources.Resources.Search32
        resources.ApplyResources(Me.tsbSearch, "tsbSearch")
        Me.tsbSearch.Name = "tsbSearch"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = Global.Acquisition.My.Resources.Resources.Print24x24
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.Name = "tsbPrint"
        '
        'tsbEmail
        '
        Me.tsbEmail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEmail.Image = Global.Acquisition.My.Resources.Resources.Send_Mail24x24
        resources.ApplyResources(Me.tsbEmail, "tsbEmail")
        Me.tsbEmail.Name = "tsbEmail"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = Global.Acquisition.My.Resources.Resources.Refresh32
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLst.Images.SetKeyName(0, "_right.png")
        Me.imgLst.Images.SetKeyName(1, "_left.png")
        '
        'pnNav
        '
        Me.pnNav.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.pnNav, "pnNav")
        Me.pnNav.Name = "pnNav"
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLast, Me.btnNext, Me.lblAllpage, Me.txtPage, Me.btnPrev, Me.btnFirst, Me.ToolStripLabel2, Me.cmbListNum, Me.ToolStripLabel3})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'btnLast
        '
        Me.btnLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLast.Image = Global.Acquisition.My.Resources.Resources.Arrow6
        resources.ApplyResources(Me.btnLast, "btnLast")
        Me.btnLast.Name = "btnLast"
        '
        'btnNext
        '
        Me.btnNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNext.Image = Global.Acquisition.My.Resources.Resources.Arrow4
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        '
        'lblAllpage
        '
        Me.lblAllpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.lblAllpage, "lblAllpage")
        Me.lblAllpage.Name = "lblAllpage"
        '
        'txtPage
        '
        Me.txtPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.txtPage, "txtPage")
        Me.txtPage.Name = "txtPage"
        '
        'btnPrev
        '
        Me.btnPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrev.Image = Global.Acquisition.My.Resources.Resources.Arrow3
        resources.ApplyResources(Me.btnPrev, "btnPrev")
        Me.btnPrev.Name = "btnPrev"
        '
        'btnFirst
        '
        Me.btnFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirst.Image = Global.Acquisition.My.Resources.Resources.Arrow1
        resources.ApplyResources(Me.btnFirst, "btnFirst")
        Me.btnFirst.Name = "btnFirst"
        '
        'ToolStripLabel2
        '
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'cmbListNum
        '
        resources.ApplyResources(Me.cmbListNum, "cmbListNum")
        Me.cmbListNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListNum.Items.AddRange(New Object() {resources.GetString("cmbListNum.Items"), resources.GetString("cmbListNum.Items1"), resources.GetString("cmbListNum.Items2"), resources.GetString("cmbListNum.Items3")})
        Me.cmbListNum.Name = "cmbListNum"
        '
        'ToolStripLabel3
        '
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'UcBibSearch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.grbBib)
        Me.Controls.Add(Me.pnNav)
        Me.Controls.Add(Me.pnlSave)
        Me.Controls.Add(Me.pnlSearch)
        resources.ApplyResources(Me, "$this")
        Me.Name = "UcBibSearch"
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.grbCondition.ResumeLayout(False)
        Me.grbCondition.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pnlSave.ResumeLayout(False)
        Me.grbBib.ResumeLayout(False)
        Me.grbBib.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsbControl.ResumeLayout(False)
        Me.tsbControl.PerformLayout()
        Me.pnNav.ResumeLayout(False)
        Me.pnNav.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents grbCondition As System.Windows.Forms.GroupBox
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents grbBib As System.Windows.Forms.GroupBox
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents pnNav As System.Windows.Forms.Panel
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvSearch As System.Windows.Forms.DataGridView
    Friend WithEvents tsbControl As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents ckbAll As System.Windows.Forms.CheckBox
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColList As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colisbn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coledition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colyear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcopy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBiBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAllpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbListNum As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbPatron As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
