<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBudgetManagement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBudgetManagement))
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlTree = New System.Windows.Forms.Panel()
        Me.grbBudget = New System.Windows.Forms.GroupBox()
        Me.trvBudget = New System.Windows.Forms.TreeView()
        Me.pnlNote = New System.Windows.Forms.Panel()
        Me.trvNote = New System.Windows.Forms.TreeView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlCopy = New System.Windows.Forms.Panel()
        Me.btnCopyStruct = New System.Windows.Forms.Button()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBudgetStatus = New System.Windows.Forms.Label()
        Me.lblSplit = New System.Windows.Forms.Label()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.grbSubbudget = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvSubbudget = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitnamethai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitnameeng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colparentunit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBUDGETID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstartdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colenddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collastupdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colyear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coluserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colresponsibilityunit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collendflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltransferflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsbSubbudget = New System.Windows.Forms.ToolStrip()
        Me.tsbAddSubBudget = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblMoney = New System.Windows.Forms.Label()
        Me.grbMainBudget = New System.Windows.Forms.GroupBox()
        Me.tableBudget = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblApprover = New System.Windows.Forms.Label()
        Me.txtApprover = New System.Windows.Forms.TextBox()
        Me.btnSearchPatron = New System.Windows.Forms.Button()
        Me.txtBalanceTemp = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblLend = New System.Windows.Forms.Label()
        Me.ckbTransfer = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPatron = New System.Windows.Forms.TextBox()
        Me.btnSearchPatron2 = New System.Windows.Forms.Button()
        Me.grbBudgetSource = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvBudgetSource = New System.Windows.Forms.DataGridView()
        Me.ColsNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBGSOURCEID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBGSOURCENAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSAMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tsp = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveSource = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.lblPath = New System.Windows.Forms.Label()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ckbUseFlag = New System.Windows.Forms.CheckBox()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblNameTh = New System.Windows.Forms.Label()
        Me.lblNameEng = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.txtNameENG = New System.Windows.Forms.TextBox()
        Me.txtNameTH = New System.Windows.Forms.TextBox()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.dtpLastuse = New System.Windows.Forms.DateTimePicker()
        Me.tsbControl = New System.Windows.Forms.ToolStrip()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.imgIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.msBudget = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.msAddSubBudget = New System.Windows.Forms.ToolStripMenuItem()
        Me.msDelBudget = New System.Windows.Forms.ToolStripMenuItem()
        Me.msDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.msBorrowing = New System.Windows.Forms.ToolStripMenuItem()
        Me.msPayBorrowing = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlTree.SuspendLayout()
        Me.grbBudget.SuspendLayout()
        Me.pnlNote.SuspendLayout()
        Me.pnlCopy.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.grbSubbudget.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvSubbudget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsbSubbudget.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.grbMainBudget.SuspendLayout()
        Me.tableBudget.SuspendLayout()
        Me.grbBudgetSource.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvBudgetSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsp.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tsbControl.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.msBudget.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlTree)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlNote)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlCopy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlSearch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblSplit)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlDetail)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlSave)
        '
        'pnlTree
        '
        Me.pnlTree.Controls.Add(Me.grbBudget)
        resources.ApplyResources(Me.pnlTree, "pnlTree")
        Me.pnlTree.Name = "pnlTree"
        '
        'grbBudget
        '
        Me.grbBudget.Controls.Add(Me.trvBudget)
        resources.ApplyResources(Me.grbBudget, "grbBudget")
        Me.grbBudget.Name = "grbBudget"
        Me.grbBudget.TabStop = False
        '
        'trvBudget
        '
        resources.ApplyResources(Me.trvBudget, "trvBudget")
        Me.trvBudget.Name = "trvBudget"
        '
        'pnlNote
        '
        Me.pnlNote.BackColor = System.Drawing.SystemColors.Window
        Me.pnlNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNote.Controls.Add(Me.trvNote)
        Me.pnlNote.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.pnlNote, "pnlNote")
        Me.pnlNote.Name = "pnlNote"
        '
        'trvNote
        '
        Me.trvNote.BackColor = System.Drawing.SystemColors.Window
        Me.trvNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.trvNote, "trvNote")
        Me.trvNote.Name = "trvNote"
        Me.trvNote.ShowLines = False
        Me.trvNote.ShowPlusMinus = False
        Me.trvNote.ShowRootLines = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.ScrollBar
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'pnlCopy
        '
        Me.pnlCopy.Controls.Add(Me.btnCopyStruct)
        resources.ApplyResources(Me.pnlCopy, "pnlCopy")
        Me.pnlCopy.Name = "pnlCopy"
        '
        'btnCopyStruct
        '
        resources.ApplyResources(Me.btnCopyStruct, "btnCopyStruct")
        Me.btnCopyStruct.Name = "btnCopyStruct"
        Me.btnCopyStruct.UseVisualStyleBackColor = True
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlSearch, "pnlSearch")
        Me.pnlSearch.Name = "pnlSearch"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.cmbYear, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBudgetStatus, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'cmbYear
        '
        Me.cmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYear.FormattingEnabled = True
        resources.ApplyResources(Me.cmbYear, "cmbYear")
        Me.cmbYear.Name = "cmbYear"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblBudgetStatus
        '
        resources.ApplyResources(Me.lblBudgetStatus, "lblBudgetStatus")
        Me.lblBudgetStatus.Name = "lblBudgetStatus"
        '
        'lblSplit
        '
        resources.ApplyResources(Me.lblSplit, "lblSplit")
        Me.lblSplit.ImageList = Me.imgLst
        Me.lblSplit.Name = "lblSplit"
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLst.Images.SetKeyName(0, "Hidden32.png")
        Me.imgLst.Images.SetKeyName(1, "Show32.png")
        '
        'pnlDetail
        '
        resources.ApplyResources(Me.pnlDetail, "pnlDetail")
        Me.pnlDetail.Controls.Add(Me.grbSubbudget)
        Me.pnlDetail.Controls.Add(Me.grbMainBudget)
        Me.pnlDetail.Name = "pnlDetail"
        '
        'grbSubbudget
        '
        Me.grbSubbudget.Controls.Add(Me.Panel2)
        Me.grbSubbudget.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.grbSubbudget, "grbSubbudget")
        Me.grbSubbudget.ForeColor = System.Drawing.Color.Black
        Me.grbSubbudget.Name = "grbSubbudget"
        Me.grbSubbudget.TabStop = False
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.dgvSubbudget)
        Me.Panel2.Controls.Add(Me.tsbSubbudget)
        Me.Panel2.Name = "Panel2"
        '
        'dgvSubbudget
        '
        Me.dgvSubbudget.AllowUserToAddRows = False
        Me.dgvSubbudget.AllowUserToDeleteRows = False
        Me.dgvSubbudget.AllowUserToOrderColumns = True
        Me.dgvSubbudget.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSubbudget.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSubbudget.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubbudget.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSubbudget.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubbudget.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.Colunitnamethai, Me.Colunitcode, Me.ColAmount, Me.Colunitnameeng, Me.Colparentunit, Me.ColBUDGETID, Me.Colstartdate, Me.Colenddate, Me.Colbalance, Me.Collastupdate, Me.Colyear, Me.Colstatus, Me.Colcode, Me.Coluserid, Me.Colresponsibilityunit, Me.Colunitid, Me.Collendflag, Me.Coltransferflag})
        resources.ApplyResources(Me.dgvSubbudget, "dgvSubbudget")
        Me.dgvSubbudget.Name = "dgvSubbudget"
        Me.dgvSubbudget.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubbudget.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSubbudget.RowHeadersVisible = False
        Me.dgvSubbudget.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'Colunitnamethai
        '
        Me.Colunitnamethai.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Colunitnamethai.DataPropertyName = "unitnamethai"
        resources.ApplyResources(Me.Colunitnamethai, "Colunitnamethai")
        Me.Colunitnamethai.Name = "Colunitnamethai"
        Me.Colunitnamethai.ReadOnly = True
        '
        'Colunitcode
        '
        Me.Colunitcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Colunitcode.DataPropertyName = "unitcode"
        resources.ApplyResources(Me.Colunitcode, "Colunitcode")
        Me.Colunitcode.Name = "Colunitcode"
        Me.Colunitcode.ReadOnly = True
        '
        'ColAmount
        '
        Me.ColAmount.DataPropertyName = "amount"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.ColAmount.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColAmount, "ColAmount")
        Me.ColAmount.Name = "ColAmount"
        Me.ColAmount.ReadOnly = True
        '
        'Colunitnameeng
        '
        Me.Colunitnameeng.DataPropertyName = "unitnameeng"
        resources.ApplyResources(Me.Colunitnameeng, "Colunitnameeng")
        Me.Colunitnameeng.Name = "Colunitnameeng"
        Me.Colunitnameeng.ReadOnly = True
        '
        'Colparentunit
        '
        Me.Colparentunit.DataPropertyName = "parentunit"
        resources.ApplyResources(Me.Colparentunit, "Colparentunit")
        Me.Colparentunit.Name = "Colparentunit"
        Me.Colparentunit.ReadOnly = True
        '
        'ColBUDGETID
        '
        Me.ColBUDGETID.DataPropertyName = "BUDGETID"
        resources.ApplyResources(Me.ColBUDGETID, "ColBUDGETID")
        Me.ColBUDGETID.Name = "ColBUDGETID"
        Me.ColBUDGETID.ReadOnly = True
        '
        'Colstartdate
        '
        Me.Colstartdate.DataPropertyName = "startdate"
        resources.ApplyResources(Me.Colstartdate, "Colstartdate")
        Me.Colstartdate.Name = "Colstartdate"
        Me.Colstartdate.ReadOnly = True
        '
        'Colenddate
        '
        Me.Colenddate.DataPropertyName = "enddate"
        resources.ApplyResources(Me.Colenddate, "Colenddate")
        Me.Colenddate.Name = "Colenddate"
        Me.Colenddate.ReadOnly = True
        '
        'Colbalance
        '
        Me.Colbalance.DataPropertyName = "balance"
        resources.ApplyResources(Me.Colbalance, "Colbalance")
        Me.Colbalance.Name = "Colbalance"
        Me.Colbalance.ReadOnly = True
        '
        'Collastupdate
        '
        Me.Collastupdate.DataPropertyName = "lastupdate"
        resources.ApplyResources(Me.Collastupdate, "Collastupdate")
        Me.Collastupdate.Name = "Collastupdate"
        Me.Collastupdate.ReadOnly = True
        '
        'Colyear
        '
        Me.Colyear.DataPropertyName = "year"
        resources.ApplyResources(Me.Colyear, "Colyear")
        Me.Colyear.Name = "Colyear"
        Me.Colyear.ReadOnly = True
        '
        'Colstatus
        '
        Me.Colstatus.DataPropertyName = "status"
        resources.ApplyResources(Me.Colstatus, "Colstatus")
        Me.Colstatus.Name = "Colstatus"
        Me.Colstatus.ReadOnly = True
        '
        'Colcode
        '
        Me.Colcode.DataPropertyName = "code"
        resources.ApplyResources(Me.Colcode, "Colcode")
        Me.Colcode.Name = "Colcode"
        Me.Colcode.ReadOnly = True
        '
        'Coluserid
        '
        Me.Coluserid.DataPropertyName = "userid"
        resources.ApplyResources(Me.Coluserid, "Coluserid")
        Me.Coluserid.Name = "Coluserid"
        Me.Coluserid.ReadOnly = True
        '
        'Colresponsibilityunit
        '
        Me.Colresponsibilityunit.DataPropertyName = "responsibilityunit"
        resources.ApplyResources(Me.Colresponsibilityunit, "Colresponsibilityunit")
        Me.Colresponsibilityunit.Name = "Colresponsibilityunit"
        Me.Colresponsibilityunit.ReadOnly = True
        '
        'Colunitid
        '
        Me.Colunitid.DataPropertyName = "unitid"
        resources.ApplyResources(Me.Colunitid, "Colunitid")
        Me.Colunitid.Name = "Colunitid"
        Me.Colunitid.ReadOnly = True
        '
        'Collendflag
        '
        Me.Collendflag.DataPropertyName = "lendflag"
        resources.ApplyResources(Me.Collendflag, "Collendflag")
        Me.Collendflag.Name = "Collendflag"
        Me.Collendflag.ReadOnly = True
        '
        'Coltransferflag
        '
        Me.Coltransferflag.DataPropertyName = "transferflag"
        resources.ApplyResources(Me.Coltransferflag, "Coltransferflag")
        Me.Coltransferflag.Name = "Coltransferflag"
        Me.Coltransferflag.ReadOnly = True
        '
        'tsbSubbudget
        '
        Me.tsbSubbudget.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbSubbudget.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsbSubbudget.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddSubBudget})
        resources.ApplyResources(Me.tsbSubbudget, "tsbSubbudget")
        Me.tsbSubbudget.Name = "tsbSubbudget"
        '
        'tsbAddSubBudget
        '
        Me.tsbAddSubBudget.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddSubBudget.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.tsbAddSubBudget, "tsbAddSubBudget")
        Me.tsbAddSubBudget.Name = "tsbAddSubBudget"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblMoney, 1, 0)
        Me.TableLayoutPanel6.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblMoney
        '
        resources.ApplyResources(Me.lblMoney, "lblMoney")
        Me.lblMoney.Name = "lblMoney"
        '
        'grbMainBudget
        '
        resources.ApplyResources(Me.grbMainBudget, "grbMainBudget")
        Me.grbMainBudget.Controls.Add(Me.tableBudget)
        Me.grbMainBudget.Controls.Add(Me.grbBudgetSource)
        Me.grbMainBudget.Controls.Add(Me.TableLayoutPanel3)
        Me.grbMainBudget.Controls.Add(Me.tsbControl)
        Me.grbMainBudget.Name = "grbMainBudget"
        Me.grbMainBudget.TabStop = False
        '
        'tableBudget
        '
        resources.ApplyResources(Me.tableBudget, "tableBudget")
        Me.tableBudget.Controls.Add(Me.Label4, 0, 4)
        Me.tableBudget.Controls.Add(Me.lblAmount, 0, 0)
        Me.tableBudget.Controls.Add(Me.txtBalance, 1, 1)
        Me.tableBudget.Controls.Add(Me.txtAmount, 1, 0)
        Me.tableBudget.Controls.Add(Me.lblBalance, 0, 1)
        Me.tableBudget.Controls.Add(Me.Label5, 0, 2)
        Me.tableBudget.Controls.Add(Me.lblApprover, 0, 3)
        Me.tableBudget.Controls.Add(Me.txtApprover, 1, 3)
        Me.tableBudget.Controls.Add(Me.btnSearchPatron, 4, 3)
        Me.tableBudget.Controls.Add(Me.txtBalanceTemp, 1, 2)
        Me.tableBudget.Controls.Add(Me.Label6, 2, 0)
        Me.tableBudget.Controls.Add(Me.Label7, 2, 1)
        Me.tableBudget.Controls.Add(Me.Label8, 4, 2)
        Me.tableBudget.Controls.Add(Me.lblLend, 4, 0)
        Me.tableBudget.Controls.Add(Me.ckbTransfer, 4, 1)
        Me.tableBudget.Controls.Add(Me.Label9, 2, 2)
        Me.tableBudget.Controls.Add(Me.txtPatron, 1, 4)
        Me.tableBudget.Controls.Add(Me.btnSearchPatron2, 4, 4)
        Me.tableBudget.Name = "tableBudget"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.lblAmount.Name = "lblAmount"
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBalance, "txtBalance")
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Control
        Me.txtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
        '
        'lblBalance
        '
        resources.ApplyResources(Me.lblBalance, "lblBalance")
        Me.lblBalance.Name = "lblBalance"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblApprover
        '
        resources.ApplyResources(Me.lblApprover, "lblApprover")
        Me.lblApprover.Name = "lblApprover"
        '
        'txtApprover
        '
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.BackColor = System.Drawing.SystemColors.Control
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tableBudget.SetColumnSpan(Me.txtApprover, 3)
        Me.txtApprover.Name = "txtApprover"
        Me.txtApprover.ReadOnly = True
        '
        'btnSearchPatron
        '
        resources.ApplyResources(Me.btnSearchPatron, "btnSearchPatron")
        Me.btnSearchPatron.Name = "btnSearchPatron"
        Me.btnSearchPatron.UseVisualStyleBackColor = True
        '
        'txtBalanceTemp
        '
        Me.txtBalanceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBalanceTemp, "txtBalanceTemp")
        Me.txtBalanceTemp.Name = "txtBalanceTemp"
        Me.txtBalanceTemp.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblLend
        '
        resources.ApplyResources(Me.lblLend, "lblLend")
        Me.lblLend.Name = "lblLend"
        '
        'ckbTransfer
        '
        resources.ApplyResources(Me.ckbTransfer, "ckbTransfer")
        Me.ckbTransfer.Checked = True
        Me.ckbTransfer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbTransfer.Name = "ckbTransfer"
        Me.ckbTransfer.UseVisualStyleBackColor = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtPatron
        '
        resources.ApplyResources(Me.txtPatron, "txtPatron")
        Me.txtPatron.BackColor = System.Drawing.SystemColors.Control
        Me.txtPatron.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tableBudget.SetColumnSpan(Me.txtPatron, 3)
        Me.txtPatron.Name = "txtPatron"
        Me.txtPatron.ReadOnly = True
        '
        'btnSearchPatron2
        '
        resources.ApplyResources(Me.btnSearchPatron2, "btnSearchPatron2")
        Me.btnSearchPatron2.Name = "btnSearchPatron2"
        Me.btnSearchPatron2.UseVisualStyleBackColor = True
        '
        'grbBudgetSource
        '
        Me.grbBudgetSource.Controls.Add(Me.Panel1)
        Me.grbBudgetSource.Controls.Add(Me.tsp)
        resources.ApplyResources(Me.grbBudgetSource, "grbBudgetSource")
        Me.grbBudgetSource.ForeColor = System.Drawing.Color.Black
        Me.grbBudgetSource.Name = "grbBudgetSource"
        Me.grbBudgetSource.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvBudgetSource)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvBudgetSource
        '
        Me.dgvBudgetSource.AllowUserToAddRows = False
        Me.dgvBudgetSource.AllowUserToDeleteRows = False
        Me.dgvBudgetSource.AllowUserToOrderColumns = True
        Me.dgvBudgetSource.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBudgetSource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvBudgetSource.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBudgetSource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvBudgetSource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBudgetSource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColsNo, Me.ColBGSOURCEID, Me.ColBGSOURCENAME, Me.ColSAMOUNT, Me.ColEdit, Me.ColDelete})
        resources.ApplyResources(Me.dgvBudgetSource, "dgvBudgetSource")
        Me.dgvBudgetSource.Name = "dgvBudgetSource"
        Me.dgvBudgetSource.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBudgetSource.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvBudgetSource.RowHeadersVisible = False
        Me.dgvBudgetSource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColsNo
        '
        Me.ColsNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColsNo.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColsNo, "ColsNo")
        Me.ColsNo.Name = "ColsNo"
        Me.ColsNo.ReadOnly = True
        '
        'ColBGSOURCEID
        '
        Me.ColBGSOURCEID.DataPropertyName = "BGSOURCEID"
        resources.ApplyResources(Me.ColBGSOURCEID, "ColBGSOURCEID")
        Me.ColBGSOURCEID.Name = "ColBGSOURCEID"
        Me.ColBGSOURCEID.ReadOnly = True
        '
        'ColBGSOURCENAME
        '
        Me.ColBGSOURCENAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColBGSOURCENAME.DataPropertyName = "BGSOURCENAME"
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        Me.ColBGSOURCENAME.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColBGSOURCENAME, "ColBGSOURCENAME")
        Me.ColBGSOURCENAME.Name = "ColBGSOURCENAME"
        Me.ColBGSOURCENAME.ReadOnly = True
        '
        'ColSAMOUNT
        '
        Me.ColSAMOUNT.DataPropertyName = "AMOUNT"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0.0"
        Me.ColSAMOUNT.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ColSAMOUNT, "ColSAMOUNT")
        Me.ColSAMOUNT.Name = "ColSAMOUNT"
        Me.ColSAMOUNT.ReadOnly = True
        '
        'ColEdit
        '
        Me.ColEdit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = My.Resources.Resources.Edit16x16
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.ReadOnly = True
        '
        'ColDelete
        '
        Me.ColDelete.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColDelete, "ColDelete")
        Me.ColDelete.Image = My.Resources.Resources.Delete16x16
        Me.ColDelete.Name = "ColDelete"
        Me.ColDelete.ReadOnly = True
        '
        'tsp
        '
        resources.ApplyResources(Me.tsp, "tsp")
        Me.tsp.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsp.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbSaveSource})
        Me.tsp.Name = "tsp"
        '
        'tsbAdd
        '
        Me.tsbAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAdd.Image = My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbAdd, "tsbAdd")
        Me.tsbAdd.Name = "tsbAdd"
        '
        'tsbSaveSource
        '
        Me.tsbSaveSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveSource.Image = My.Resources.Resources.Save24x24
        resources.ApplyResources(Me.tsbSaveSource, "tsbSaveSource")
        Me.tsbSaveSource.Name = "tsbSaveSource"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.dtpStart, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtYear, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPath, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblEndDate, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpEnd, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblYear, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ckbUseFlag, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblStartDate, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblNameTh, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblNameEng, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCode, 1, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNameENG, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNameTH, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblCode, 0, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpLastuse, 1, 4)
        Me.TableLayoutPanel3.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'dtpStart
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpStart, 2)
        resources.ApplyResources(Me.dtpStart, "dtpStart")
        Me.dtpStart.Name = "dtpStart"
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.SystemColors.Control
        Me.txtYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtYear, "txtYear")
        Me.txtYear.Name = "txtYear"
        Me.txtYear.ReadOnly = True
        '
        'lblPath
        '
        resources.ApplyResources(Me.lblPath, "lblPath")
        Me.TableLayoutPanel3.SetColumnSpan(Me.lblPath, 6)
        Me.lblPath.ForeColor = System.Drawing.Color.Blue
        Me.lblPath.Name = "lblPath"
        '
        'lblEndDate
        '
        resources.ApplyResources(Me.lblEndDate, "lblEndDate")
        Me.lblEndDate.Name = "lblEndDate"
        '
        'dtpEnd
        '
        resources.ApplyResources(Me.dtpEnd, "dtpEnd")
        Me.dtpEnd.Name = "dtpEnd"
        '
        'lblYear
        '
        resources.ApplyResources(Me.lblYear, "lblYear")
        Me.lblYear.Name = "lblYear"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ckbUseFlag
        '
        resources.ApplyResources(Me.ckbUseFlag, "ckbUseFlag")
        Me.TableLayoutPanel3.SetColumnSpan(Me.ckbUseFlag, 3)
        Me.ckbUseFlag.Name = "ckbUseFlag"
        Me.ckbUseFlag.UseVisualStyleBackColor = True
        '
        'lblStartDate
        '
        resources.ApplyResources(Me.lblStartDate, "lblStartDate")
        Me.lblStartDate.Name = "lblStartDate"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lblNameTh
        '
        resources.ApplyResources(Me.lblNameTh, "lblNameTh")
        Me.lblNameTh.Name = "lblNameTh"
        '
        'lblNameEng
        '
        resources.ApplyResources(Me.lblNameEng, "lblNameEng")
        Me.lblNameEng.Name = "lblNameEng"
        '
        'txtCode
        '
        resources.ApplyResources(Me.txtCode, "txtCode")
        Me.txtCode.BackColor = System.Drawing.SystemColors.Control
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtCode, 5)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ReadOnly = True
        '
        'txtNameENG
        '
        resources.ApplyResources(Me.txtNameENG, "txtNameENG")
        Me.txtNameENG.BackColor = System.Drawing.SystemColors.Control
        Me.txtNameENG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtNameENG, 5)
        Me.txtNameENG.Name = "txtNameENG"
        Me.txtNameENG.ReadOnly = True
        '
        'txtNameTH
        '
        resources.ApplyResources(Me.txtNameTH, "txtNameTH")
        Me.txtNameTH.BackColor = System.Drawing.SystemColors.Control
        Me.txtNameTH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtNameTH, 5)
        Me.txtNameTH.Name = "txtNameTH"
        Me.txtNameTH.ReadOnly = True
        '
        'lblCode
        '
        resources.ApplyResources(Me.lblCode, "lblCode")
        Me.lblCode.Name = "lblCode"
        '
        'dtpLastuse
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpLastuse, 3)
        resources.ApplyResources(Me.dtpLastuse, "dtpLastuse")
        Me.dtpLastuse.Name = "dtpLastuse"
        '
        'tsbControl
        '
        resources.ApplyResources(Me.tsbControl, "tsbControl")
        Me.tsbControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsbControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEdit, Me.tsbSave, Me.tsbCancel})
        Me.tsbControl.Name = "tsbControl"
        '
        'tsbEdit
        '
        Me.tsbEdit.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEdit.Image = My.Resources.Resources.Edit32
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.Name = "tsbEdit"
        '
        'tsbSave
        '
        resources.ApplyResources(Me.tsbSave, "tsbSave")
        Me.tsbSave.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSave.Image = My.Resources.Resources.Save32
        Me.tsbSave.Name = "tsbSave"
        '
        'tsbCancel
        '
        Me.tsbCancel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbCancel.Image = My.Resources.Resources.Undo32
        resources.ApplyResources(Me.tsbCancel, "tsbCancel")
        Me.tsbCancel.Name = "tsbCancel"
        '
        'pnlSave
        '
        Me.pnlSave.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.pnlSave, "pnlSave")
        Me.pnlSave.Name = "pnlSave"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblWarning, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 3, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        resources.ApplyResources(Me.lblWarning, "lblWarning")
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Name = "lblWarning"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'imgIcon
        '
        Me.imgIcon.ImageStream = CType(resources.GetObject("imgIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcon.Images.SetKeyName(0, "circle-green.ico")
        Me.imgIcon.Images.SetKeyName(1, "circle-red.ico")
        Me.imgIcon.Images.SetKeyName(2, "circle-orange.ico")
        Me.imgIcon.Images.SetKeyName(3, "circle-grey.ico")
        Me.imgIcon.Images.SetKeyName(4, "circle-blue.ico")
        Me.imgIcon.Images.SetKeyName(5, "circle-lightgreen.ico")
        '
        'msBudget
        '
        Me.msBudget.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.msBudget.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msAddSubBudget, Me.msDelBudget, Me.msDetail, Me.msBorrowing, Me.msPayBorrowing})
        Me.msBudget.Name = "msBudget"
        resources.ApplyResources(Me.msBudget, "msBudget")
        '
        'msAddSubBudget
        '
        resources.ApplyResources(Me.msAddSubBudget, "msAddSubBudget")
        Me.msAddSubBudget.Image = My.Resources.Resources.Add32
        Me.msAddSubBudget.Name = "msAddSubBudget"
        '
        'msDelBudget
        '
        resources.ApplyResources(Me.msDelBudget, "msDelBudget")
        Me.msDelBudget.Image = My.Resources.Resources.Delete32
        Me.msDelBudget.Name = "msDelBudget"
        '
        'msDetail
        '
        resources.ApplyResources(Me.msDetail, "msDetail")
        Me.msDetail.Image = My.Resources.Resources.CardView32
        Me.msDetail.Name = "msDetail"
        '
        'msBorrowing
        '
        resources.ApplyResources(Me.msBorrowing, "msBorrowing")
        Me.msBorrowing.Image = My.Resources.Resources.GridBorrowBudget24
        Me.msBorrowing.Name = "msBorrowing"
        '
        'msPayBorrowing
        '
        resources.ApplyResources(Me.msPayBorrowing, "msPayBorrowing")
        Me.msPayBorrowing.Image = My.Resources.Resources.GridTransferBudget24
        Me.msPayBorrowing.Name = "msPayBorrowing"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        '
        'FrmBudgetManagement
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmBudgetManagement"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlTree.ResumeLayout(False)
        Me.grbBudget.ResumeLayout(False)
        Me.pnlNote.ResumeLayout(False)
        Me.pnlCopy.ResumeLayout(False)
        Me.pnlCopy.PerformLayout()
        Me.pnlSearch.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlDetail.PerformLayout()
        Me.grbSubbudget.ResumeLayout(False)
        Me.grbSubbudget.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvSubbudget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsbSubbudget.ResumeLayout(False)
        Me.tsbSubbudget.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.grbMainBudget.ResumeLayout(False)
        Me.grbMainBudget.PerformLayout()
        Me.tableBudget.ResumeLayout(False)
        Me.tableBudget.PerformLayout()
        Me.grbBudgetSource.ResumeLayout(False)
        Me.grbBudgetSource.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvBudgetSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsp.ResumeLayout(False)
        Me.tsp.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tsbControl.ResumeLayout(False)
        Me.tsbControl.PerformLayout()
        Me.pnlSave.ResumeLayout(False)
        Me.pnlSave.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.msBudget.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents pnlTree As System.Windows.Forms.Panel
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents lblSplit As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents trvBudget As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents msBudget As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents msAddSubBudget As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msDelBudget As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msBorrowing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msPayBorrowing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlCopy As System.Windows.Forms.Panel
    Friend WithEvents grbBudget As System.Windows.Forms.GroupBox
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grbMainBudget As System.Windows.Forms.GroupBox
    Friend WithEvents grbSubbudget As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvSubbudget As System.Windows.Forms.DataGridView
    Friend WithEvents tsbSubbudget As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddSubBudget As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tsbControl As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents txtNameENG As System.Windows.Forms.TextBox
    Friend WithEvents txtNameTH As System.Windows.Forms.TextBox
    Friend WithEvents lblNameEng As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblNameTh As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents ckbUseFlag As System.Windows.Forms.CheckBox
    Friend WithEvents grbBudgetSource As System.Windows.Forms.GroupBox
    Friend WithEvents dgvBudgetSource As System.Windows.Forms.DataGridView
    Friend WithEvents tsp As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents tableBudget As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblApprover As System.Windows.Forms.Label
    Friend WithEvents txtApprover As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchPatron As System.Windows.Forms.Button
    Friend WithEvents txtBalanceTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblLend As System.Windows.Forms.Label
    Friend WithEvents ckbTransfer As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents imgIcon As System.Windows.Forms.ImageList
    Friend WithEvents lblBudgetStatus As System.Windows.Forms.Label
    Friend WithEvents btnCopyStruct As System.Windows.Forms.Button
    Friend WithEvents lblMoney As System.Windows.Forms.Label
    Friend WithEvents pnlNote As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents trvNote As System.Windows.Forms.TreeView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitnamethai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitnameeng As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colparentunit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBUDGETID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colstartdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collastupdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colyear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coluserid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colresponsibilityunit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collendflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltransferflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPatron As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchPatron2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpLastuse As System.Windows.Forms.DateTimePicker
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ColsNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBGSOURCEID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBGSOURCENAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSAMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDelete As System.Windows.Forms.DataGridViewImageColumn

End Class
