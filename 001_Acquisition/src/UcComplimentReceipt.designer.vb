<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UcComplimentReceipt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcComplimentReceipt))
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
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grbCMPDoc = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvCMPDocument = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCMPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colsendno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCREATEDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUSER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colsendflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsbControl = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnResponse = New System.Windows.Forms.Button()
        Me.pnSplit = New System.Windows.Forms.Panel()
        Me.lblSplit = New System.Windows.Forms.Label()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.grbCMPResource = New System.Windows.Forms.GroupBox()
        Me.pnDetail = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvCMPResource = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQBIBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQuantity2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPosition = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPatron = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtBody = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFooter = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDocNo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSendDoc = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbEditD = New System.Windows.Forms.ToolStripButton()
        Me.tabSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbclear = New System.Windows.Forms.ToolStripButton()
        Me.pnCondition1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmblocation = New System.Windows.Forms.ComboBox()
        Me.cmbSearchVendor = New System.Windows.Forms.ComboBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.rdbREC = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rdbAll = New System.Windows.Forms.RadioButton()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbEmail = New System.Windows.Forms.ToolStripButton()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grbCMPDoc.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvCMPDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsbControl.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.pnSplit.SuspendLayout()
        Me.grbCMPResource.SuspendLayout()
        Me.pnDetail.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvCMPResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnCondition1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbCMPDoc)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnSplit)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grbCMPResource)
        '
        'grbCMPDoc
        '
        Me.grbCMPDoc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grbCMPDoc.Controls.Add(Me.Panel4)
        Me.grbCMPDoc.Controls.Add(Me.tsbControl)
        Me.grbCMPDoc.Controls.Add(Me.Panel1)
        Me.grbCMPDoc.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.grbCMPDoc, "grbCMPDoc")
        Me.grbCMPDoc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grbCMPDoc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbCMPDoc.Name = "grbCMPDoc"
        Me.grbCMPDoc.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dgvCMPDocument)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'dgvCMPDocument
        '
        Me.dgvCMPDocument.AllowUserToAddRows = False
        Me.dgvCMPDocument.AllowUserToDeleteRows = False
        Me.dgvCMPDocument.AllowUserToOrderColumns = True
        Me.dgvCMPDocument.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCMPDocument.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCMPDocument.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCMPDocument.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCMPDocument.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCMPDocument.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo1, Me.ColCMPID, Me.Colsendno, Me.ColVDNAME, Me.ColCREATEDATE, Me.ColUSER, Me.ColVDID, Me.Colsendflag, Me.Colstatus})
        resources.ApplyResources(Me.dgvCMPDocument, "dgvCMPDocument")
        Me.dgvCMPDocument.MultiSelect = False
        Me.dgvCMPDocument.Name = "dgvCMPDocument"
        Me.dgvCMPDocument.ReadOnly = True
        Me.dgvCMPDocument.RowHeadersVisible = False
        Me.dgvCMPDocument.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck
        '
        Me.ColCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColCheck.Frozen = True
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        '
        'ColNo1
        '
        Me.ColNo1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo1.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNo1, "ColNo1")
        Me.ColNo1.Name = "ColNo1"
        Me.ColNo1.ReadOnly = True
        '
        'ColCMPID
        '
        Me.ColCMPID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColCMPID.DataPropertyName = "cmpid"
        resources.ApplyResources(Me.ColCMPID, "ColCMPID")
        Me.ColCMPID.Name = "ColCMPID"
        Me.ColCMPID.ReadOnly = True
        '
        'Colsendno
        '
        Me.Colsendno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colsendno.DataPropertyName = "SENDDOCNO"
        resources.ApplyResources(Me.Colsendno, "Colsendno")
        Me.Colsendno.Name = "Colsendno"
        Me.Colsendno.ReadOnly = True
        '
        'ColVDNAME
        '
        Me.ColVDNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColVDNAME.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.ColVDNAME, "ColVDNAME")
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        '
        'ColCREATEDATE
        '
        Me.ColCREATEDATE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColCREATEDATE.DataPropertyName = "CREATEDATE"
        resources.ApplyResources(Me.ColCREATEDATE, "ColCREATEDATE")
        Me.ColCREATEDATE.Name = "ColCREATEDATE"
        Me.ColCREATEDATE.ReadOnly = True
        '
        'ColUSER
        '
        Me.ColUSER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColUSER.DataPropertyName = "officer"
        resources.ApplyResources(Me.ColUSER, "ColUSER")
        Me.ColUSER.Name = "ColUSER"
        Me.ColUSER.ReadOnly = True
        '
        'ColVDID
        '
        Me.ColVDID.DataPropertyName = "VDID"
        resources.ApplyResources(Me.ColVDID, "ColVDID")
        Me.ColVDID.Name = "ColVDID"
        Me.ColVDID.ReadOnly = True
        '
        'Colsendflag
        '
        Me.Colsendflag.DataPropertyName = "sendflag"
        resources.ApplyResources(Me.Colsendflag, "Colsendflag")
        Me.Colsendflag.Name = "Colsendflag"
        Me.Colsendflag.ReadOnly = True
        '
        'Colstatus
        '
        Me.Colstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colstatus.DataPropertyName = "status"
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
        Me.tsbSearch.Image = My.Resources.Resources.Search32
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
        Me.tsbPrint.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrint.Image = My.Resources.Resources.Print32
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.Name = "tsbPrint"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = My.Resources.Resources.Refresh32
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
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
        Me.btnLast.Image = My.Resources.Resources.Arrow6
        resources.ApplyResources(Me.btnLast, "btnLast")
        Me.btnLast.Name = "btnLast"
        '
        'btnNext
        '
        Me.btnNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNext.Image = My.Resources.Resources.Arrow4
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
        Me.btnPrev.Image = My.Resources.Resources.Arrow3
        resources.ApplyResources(Me.btnPrev, "btnPrev")
        Me.btnPrev.Name = "btnPrev"
        '
        'btnFirst
        '
        Me.btnFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirst.Image = My.Resources.Resources.Arrow1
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.btnResponse, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'btnResponse
        '
        resources.ApplyResources(Me.btnResponse, "btnResponse")
        Me.btnResponse.Name = "btnResponse"
        Me.btnResponse.UseVisualStyleBackColor = True
        '
        'pnSplit
        '
        Me.pnSplit.Controls.Add(Me.lblSplit)
        resources.ApplyResources(Me.pnSplit, "pnSplit")
        Me.pnSplit.Name = "pnSplit"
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
        'grbCMPResource
        '
        Me.grbCMPResource.Controls.Add(Me.pnDetail)
        Me.grbCMPResource.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.grbCMPResource, "grbCMPResource")
        Me.grbCMPResource.Name = "grbCMPResource"
        Me.grbCMPResource.TabStop = False
        '
        'pnDetail
        '
        resources.ApplyResources(Me.pnDetail, "pnDetail")
        Me.pnDetail.Controls.Add(Me.GroupBox1)
        Me.pnDetail.Controls.Add(Me.GroupBox3)
        Me.pnDetail.Controls.Add(Me.TableLayoutPanel6)
        Me.pnDetail.Name = "pnDetail"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvCMPResource)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgvCMPResource
        '
        Me.dgvCMPResource.AllowUserToAddRows = False
        Me.dgvCMPResource.AllowUserToDeleteRows = False
        Me.dgvCMPResource.AllowUserToOrderColumns = True
        Me.dgvCMPResource.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCMPResource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCMPResource.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvCMPResource.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCMPResource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCMPResource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCMPResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColACQBIBID, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.ColQuantity2})
        resources.ApplyResources(Me.dgvCMPResource, "dgvCMPResource")
        Me.dgvCMPResource.Name = "dgvCMPResource"
        Me.dgvCMPResource.ReadOnly = True
        Me.dgvCMPResource.RowHeadersVisible = False
        Me.dgvCMPResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColACQBIBID
        '
        Me.ColACQBIBID.DataPropertyName = "ACQBIBID"
        resources.ApplyResources(Me.ColACQBIBID, "ColACQBIBID")
        Me.ColACQBIBID.Name = "ColACQBIBID"
        Me.ColACQBIBID.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "itemTitle"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "ISBN"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "YEAR"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "EDITION"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'ColQuantity2
        '
        Me.ColQuantity2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColQuantity2.DataPropertyName = "qty"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColQuantity2.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColQuantity2, "ColQuantity2")
        Me.ColQuantity2.Name = "ColQuantity2"
        Me.ColQuantity2.ReadOnly = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.txtPosition, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.Label10, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.Label9, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPatron, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label11, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBody, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtFooter, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtTo, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtSubject, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'txtPosition
        '
        resources.ApplyResources(Me.txtPosition, "txtPosition")
        Me.txtPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.ReadOnly = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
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
        Me.txtPatron.Name = "txtPatron"
        Me.txtPatron.ReadOnly = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtBody
        '
        Me.txtBody.AcceptsTab = True
        resources.ApplyResources(Me.txtBody, "txtBody")
        Me.txtBody.BackColor = System.Drawing.SystemColors.Control
        Me.txtBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBody.Name = "txtBody"
        Me.txtBody.ReadOnly = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtFooter
        '
        resources.ApplyResources(Me.txtFooter, "txtFooter")
        Me.txtFooter.BackColor = System.Drawing.SystemColors.Control
        Me.txtFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtTo
        '
        resources.ApplyResources(Me.txtTo, "txtTo")
        Me.txtTo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTo.Name = "txtTo"
        Me.txtTo.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Name = "Label7"
        '
        'txtSubject
        '
        resources.ApplyResources(Me.txtSubject, "txtSubject")
        Me.txtSubject.BackColor = System.Drawing.SystemColors.Control
        Me.txtSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.ReadOnly = True
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtDocNo, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtSendDoc, 1, 2)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtDocNo
        '
        Me.txtDocNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtDocNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtDocNo, "txtDocNo")
        Me.txtDocNo.Name = "txtDocNo"
        Me.txtDocNo.ReadOnly = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtSendDoc
        '
        Me.txtSendDoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSendDoc, "txtSendDoc")
        Me.txtSendDoc.Name = "txtSendDoc"
        Me.txtSendDoc.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEditD, Me.tabSave, Me.tsbclear})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbEditD
        '
        Me.tsbEditD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditD.Image = My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.tsbEditD, "tsbEditD")
        Me.tsbEditD.Name = "tsbEditD"
        '
        'tabSave
        '
        Me.tabSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tabSave.Image = My.Resources.Resources.Save24x24
        resources.ApplyResources(Me.tabSave, "tabSave")
        Me.tabSave.Name = "tabSave"
        '
        'tsbclear
        '
        Me.tsbclear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbclear.Image = My.Resources.Resources.ReFresh24x24
        resources.ApplyResources(Me.tsbclear, "tsbclear")
        Me.tsbclear.Name = "tsbclear"
        '
        'pnCondition1
        '
        resources.ApplyResources(Me.pnCondition1, "pnCondition1")
        Me.pnCondition1.Controls.Add(Me.GroupBox2)
        Me.pnCondition1.Name = "pnCondition1"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel19
        '
        resources.ApplyResources(Me.TableLayoutPanel19, "TableLayoutPanel19")
        Me.TableLayoutPanel19.Controls.Add(Me.Label52, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label46, 0, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.Label15, 0, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.cmblocation, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbSearchVendor, 1, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.txtSearch, 1, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.rdbREC, 3, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.Label13, 2, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.rdbAll, 5, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.btnClear, 7, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.btnSearch, 6, 3)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.Name = "Label52"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label46.Name = "Label46"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Name = "Label15"
        '
        'cmblocation
        '
        resources.ApplyResources(Me.cmblocation, "cmblocation")
        Me.cmblocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmblocation.FormattingEnabled = True
        Me.cmblocation.Name = "cmblocation"
        Me.cmblocation.TabStop = False
        '
        'cmbSearchVendor
        '
        resources.ApplyResources(Me.cmbSearchVendor, "cmbSearchVendor")
        Me.cmbSearchVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchVendor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSearchVendor.FormattingEnabled = True
        Me.cmbSearchVendor.Name = "cmbSearchVendor"
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.Name = "txtSearch"
        '
        'rdbREC
        '
        resources.ApplyResources(Me.rdbREC, "rdbREC")
        Me.rdbREC.Name = "rdbREC"
        Me.rdbREC.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'rdbAll
        '
        resources.ApplyResources(Me.rdbAll, "rdbAll")
        Me.rdbAll.Checked = True
        Me.rdbAll.Name = "rdbAll"
        Me.rdbAll.TabStop = True
        Me.rdbAll.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Name = "btnClear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "cmpid"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "CREATEDATE"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "ACQBIBID"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "itemTitle"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "ISBN"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "YEAR"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "EDITION"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "qty"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'tsbCancel
        '
        Me.tsbCancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCancel.Image = My.Resources.Resources.Delete24x24
        resources.ApplyResources(Me.tsbCancel, "tsbCancel")
        Me.tsbCancel.Name = "tsbCancel"
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = My.Resources.Resources.Save24x24
        resources.ApplyResources(Me.tsbSave, "tsbSave")
        Me.tsbSave.Name = "tsbSave"
        '
        'tsbEdit
        '
        Me.tsbEdit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEdit.Image = My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.Name = "tsbEdit"
        '
        'tsbNew
        '
        Me.tsbNew.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNew.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.tsbNew, "tsbNew")
        Me.tsbNew.Name = "tsbNew"
        '
        'tsbEmail
        '
        Me.tsbEmail.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEmail.Image = My.Resources.Resources.SendMail32
        resources.ApplyResources(Me.tsbEmail, "tsbEmail")
        Me.tsbEmail.Name = "tsbEmail"
        '
        'UcComplimentReceipt
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnCondition1)
        resources.ApplyResources(Me, "$this")
        Me.Name = "UcComplimentReceipt"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grbCMPDoc.ResumeLayout(False)
        Me.grbCMPDoc.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvCMPDocument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsbControl.ResumeLayout(False)
        Me.tsbControl.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.pnSplit.ResumeLayout(False)
        Me.grbCMPResource.ResumeLayout(False)
        Me.grbCMPResource.PerformLayout()
        Me.pnDetail.ResumeLayout(False)
        Me.pnDetail.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvCMPResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnCondition1.ResumeLayout(False)
        Me.pnCondition1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnCondition1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grbCMPDoc As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCMPDocument As System.Windows.Forms.DataGridView
    Friend WithEvents grbCMPResource As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCMPResource As System.Windows.Forms.DataGridView
    Friend WithEvents tsbControl As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPatron As System.Windows.Forms.TextBox
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFooter As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDocNo As System.Windows.Forms.TextBox
    Friend WithEvents btnResponse As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnDetail As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEditD As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbclear As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnSplit As System.Windows.Forms.Panel
    Friend WithEvents lblSplit As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSendDoc As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmblocation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSearchVendor As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents rdbREC As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents rdbAll As System.Windows.Forms.RadioButton
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCMPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colsendno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCREATEDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUSER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colsendflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQuantity2 As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tsbEmail As System.Windows.Forms.ToolStripButton

End Class
