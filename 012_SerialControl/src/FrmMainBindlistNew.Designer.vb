<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMainBindlistNew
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
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainBindlistNew))
    Me.TabBind = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.ChbList = New System.Windows.Forms.CheckBox()
    Me.DtgBindlist = New System.Windows.Forms.DataGridView()
    Me.ColBindChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.ColNoList = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColBindtitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColBindunit = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColBindnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColCheckinid = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColBidID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColHoldID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
    Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
    Me.tscPage = New System.Windows.Forms.ToolStripComboBox()
    Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
    Me.tsbLast = New System.Windows.Forms.ToolStripButton()
    Me.tsbNext = New System.Windows.Forms.ToolStripButton()
    Me.tslTotalPage = New System.Windows.Forms.ToolStripLabel()
    Me.tstCurrentPage = New System.Windows.Forms.ToolStripTextBox()
    Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
    Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
    Me.BntCancle = New System.Windows.Forms.Button()
    Me.BntSent = New System.Windows.Forms.Button()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.Panel6 = New System.Windows.Forms.Panel()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.ChkCkList = New System.Windows.Forms.CheckBox()
    Me.DtgSentLst = New System.Windows.Forms.DataGridView()
    Me.ColChb = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.ColNoSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColBinVD = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColTitleSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColUnitbind = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColLinkImg = New System.Windows.Forms.DataGridViewImageColumn()
    Me.ColCKid = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColStBibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColHoldSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Panel3 = New System.Windows.Forms.Panel()
    Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
    Me.bntfind = New System.Windows.Forms.Button()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.dtpEddate = New System.Windows.Forms.DateTimePicker()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.dtpStdate = New System.Windows.Forms.DateTimePicker()
    Me.cmbbvd = New System.Windows.Forms.ComboBox()
    Me.Panel5 = New System.Windows.Forms.Panel()
    Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
    Me.ToolStripT2 = New System.Windows.Forms.ToolStrip()
    Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
    Me.tscPage1 = New System.Windows.Forms.ToolStripComboBox()
    Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
    Me.tsbLast2 = New System.Windows.Forms.ToolStripButton()
    Me.tsbNext2 = New System.Windows.Forms.ToolStripButton()
    Me.tslTotalPage2 = New System.Windows.Forms.ToolStripLabel()
    Me.tstCurrentPage2 = New System.Windows.Forms.ToolStripTextBox()
    Me.tsbPrev2 = New System.Windows.Forms.ToolStripButton()
    Me.tsbFirst2 = New System.Windows.Forms.ToolStripButton()
    Me.BntPrint = New System.Windows.Forms.Button()
    Me.pnlBackground.SuspendLayout()
    Me.TabBind.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.Panel2.SuspendLayout()
    CType(Me.DtgBindlist, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel1.SuspendLayout()
    Me.TableLayoutPanel1.SuspendLayout()
    Me.ToolStrip2.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    Me.Panel6.SuspendLayout()
    Me.Panel4.SuspendLayout()
    CType(Me.DtgSentLst, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel3.SuspendLayout()
    Me.TableLayoutPanel5.SuspendLayout()
    Me.Panel5.SuspendLayout()
    Me.TableLayoutPanel3.SuspendLayout()
    Me.ToolStripT2.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlBackground
    '
    Me.pnlBackground.Controls.Add(Me.TabBind)
    resources.ApplyResources(Me.pnlBackground, "pnlBackground")
    '
    'lblTitle
    '
    resources.ApplyResources(Me.lblTitle, "lblTitle")
    '
    'TabBind
    '
    Me.TabBind.Controls.Add(Me.TabPage1)
    Me.TabBind.Controls.Add(Me.TabPage2)
    resources.ApplyResources(Me.TabBind, "TabBind")
    Me.TabBind.Name = "TabBind"
    Me.TabBind.SelectedIndex = 0
    '
    'TabPage1
    '
    Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
    Me.TabPage1.Controls.Add(Me.Panel2)
    Me.TabPage1.Controls.Add(Me.Panel1)
    resources.ApplyResources(Me.TabPage1, "TabPage1")
    Me.TabPage1.Name = "TabPage1"
    '
    'Panel2
    '
    Me.Panel2.Controls.Add(Me.ChbList)
    Me.Panel2.Controls.Add(Me.DtgBindlist)
    resources.ApplyResources(Me.Panel2, "Panel2")
    Me.Panel2.Name = "Panel2"
    '
    'ChbList
    '
    resources.ApplyResources(Me.ChbList, "ChbList")
    Me.ChbList.Name = "ChbList"
    Me.ChbList.UseVisualStyleBackColor = True
    '
    'DtgBindlist
    '
    Me.DtgBindlist.AllowUserToAddRows = False
    Me.DtgBindlist.AllowUserToDeleteRows = False
    Me.DtgBindlist.AllowUserToOrderColumns = True
    Me.DtgBindlist.AllowUserToResizeRows = False
    DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DtgBindlist.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
    Me.DtgBindlist.BackgroundColor = System.Drawing.Color.White
    DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DtgBindlist.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
    Me.DtgBindlist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DtgBindlist.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBindChk, Me.ColNoList, Me.ColBindtitle, Me.ColBindunit, Me.ColBindnote, Me.ColCheckinid, Me.ColBidID, Me.ColHoldID})
    resources.ApplyResources(Me.DtgBindlist, "DtgBindlist")
    Me.DtgBindlist.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.DtgBindlist.MultiSelect = False
    Me.DtgBindlist.Name = "DtgBindlist"
    Me.DtgBindlist.RowHeadersVisible = False
    Me.DtgBindlist.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'ColBindChk
    '
    Me.ColBindChk.FalseValue = "False"
    resources.ApplyResources(Me.ColBindChk, "ColBindChk")
    Me.ColBindChk.Name = "ColBindChk"
    Me.ColBindChk.TrueValue = "True"
    '
    'ColNoList
    '
    DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.ColNoList.DefaultCellStyle = DataGridViewCellStyle5
    resources.ApplyResources(Me.ColNoList, "ColNoList")
    Me.ColNoList.Name = "ColNoList"
    Me.ColNoList.ReadOnly = True
    '
    'ColBindtitle
    '
    Me.ColBindtitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
    Me.ColBindtitle.DefaultCellStyle = DataGridViewCellStyle6
    resources.ApplyResources(Me.ColBindtitle, "ColBindtitle")
    Me.ColBindtitle.Name = "ColBindtitle"
    Me.ColBindtitle.ReadOnly = True
    '
    'ColBindunit
    '
    DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.ColBindunit.DefaultCellStyle = DataGridViewCellStyle7
    resources.ApplyResources(Me.ColBindunit, "ColBindunit")
    Me.ColBindunit.Name = "ColBindunit"
    Me.ColBindunit.ReadOnly = True
    '
    'ColBindnote
    '
    Me.ColBindnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    resources.ApplyResources(Me.ColBindnote, "ColBindnote")
    Me.ColBindnote.Name = "ColBindnote"
    '
    'ColCheckinid
    '
    resources.ApplyResources(Me.ColCheckinid, "ColCheckinid")
    Me.ColCheckinid.Name = "ColCheckinid"
    '
    'ColBidID
    '
    resources.ApplyResources(Me.ColBidID, "ColBidID")
    Me.ColBidID.Name = "ColBidID"
    '
    'ColHoldID
    '
    resources.ApplyResources(Me.ColHoldID, "ColHoldID")
    Me.ColHoldID.Name = "ColHoldID"
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
    resources.ApplyResources(Me.Panel1, "Panel1")
    Me.Panel1.Name = "Panel1"
    '
    'TableLayoutPanel1
    '
    resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
    Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.BntCancle, 1, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.BntSent, 2, 0)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    '
    'ToolStrip2
    '
    resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
    Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
    Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.tscPage, Me.ToolStripLabel5, Me.tsbLast, Me.tsbNext, Me.tslTotalPage, Me.tstCurrentPage, Me.tsbPrev, Me.tsbFirst})
    Me.ToolStrip2.Name = "ToolStrip2"
    Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
    '
    'ToolStripLabel4
    '
    Me.ToolStripLabel4.BackColor = System.Drawing.SystemColors.Control
    Me.ToolStripLabel4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ToolStripLabel4.Name = "ToolStripLabel4"
    resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
    '
    'tscPage
    '
    resources.ApplyResources(Me.tscPage, "tscPage")
    Me.tscPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.tscPage.DropDownWidth = 50
    Me.tscPage.Items.AddRange(New Object() {resources.GetString("tscPage.Items"), resources.GetString("tscPage.Items1"), resources.GetString("tscPage.Items2"), resources.GetString("tscPage.Items3")})
    Me.tscPage.Name = "tscPage"
    '
    'ToolStripLabel5
    '
    Me.ToolStripLabel5.BackColor = System.Drawing.SystemColors.Control
    Me.ToolStripLabel5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ToolStripLabel5.Name = "ToolStripLabel5"
    resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
    '
    'tsbLast
    '
    Me.tsbLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    resources.ApplyResources(Me.tsbLast, "tsbLast")
    Me.tsbLast.Name = "tsbLast"
    '
    'tsbNext
    '
    Me.tsbNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    resources.ApplyResources(Me.tsbNext, "tsbNext")
    Me.tsbNext.Name = "tsbNext"
    '
    'tslTotalPage
    '
    Me.tslTotalPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tslTotalPage.Name = "tslTotalPage"
    Me.tslTotalPage.Padding = New System.Windows.Forms.Padding(0, 0, 16, 0)
    resources.ApplyResources(Me.tslTotalPage, "tslTotalPage")
    '
    'tstCurrentPage
    '
    Me.tstCurrentPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    resources.ApplyResources(Me.tstCurrentPage, "tstCurrentPage")
    Me.tstCurrentPage.BackColor = System.Drawing.SystemColors.Menu
    Me.tstCurrentPage.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
    Me.tstCurrentPage.Name = "tstCurrentPage"
    '
    'tsbPrev
    '
    Me.tsbPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    resources.ApplyResources(Me.tsbPrev, "tsbPrev")
    Me.tsbPrev.Name = "tsbPrev"
    '
    'tsbFirst
    '
    Me.tsbFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    resources.ApplyResources(Me.tsbFirst, "tsbFirst")
    Me.tsbFirst.Name = "tsbFirst"
    '
    'BntCancle
    '
    Me.BntCancle.BackColor = System.Drawing.SystemColors.Control
    resources.ApplyResources(Me.BntCancle, "BntCancle")
    Me.BntCancle.Name = "BntCancle"
    Me.BntCancle.UseVisualStyleBackColor = False
    '
    'BntSent
    '
    Me.BntSent.BackColor = System.Drawing.SystemColors.Control
    resources.ApplyResources(Me.BntSent, "BntSent")
    Me.BntSent.Name = "BntSent"
    Me.BntSent.UseVisualStyleBackColor = False
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.Panel6)
    Me.TabPage2.Controls.Add(Me.Panel5)
    resources.ApplyResources(Me.TabPage2, "TabPage2")
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'Panel6
    '
    Me.Panel6.BackColor = System.Drawing.SystemColors.Control
    Me.Panel6.Controls.Add(Me.Panel4)
    Me.Panel6.Controls.Add(Me.Panel3)
    resources.ApplyResources(Me.Panel6, "Panel6")
    Me.Panel6.Name = "Panel6"
    '
    'Panel4
    '
    Me.Panel4.Controls.Add(Me.ChkCkList)
    Me.Panel4.Controls.Add(Me.DtgSentLst)
    resources.ApplyResources(Me.Panel4, "Panel4")
    Me.Panel4.Name = "Panel4"
    '
    'ChkCkList
    '
    resources.ApplyResources(Me.ChkCkList, "ChkCkList")
    Me.ChkCkList.Name = "ChkCkList"
    Me.ChkCkList.UseVisualStyleBackColor = True
    '
    'DtgSentLst
    '
    Me.DtgSentLst.AllowUserToAddRows = False
    Me.DtgSentLst.AllowUserToDeleteRows = False
    Me.DtgSentLst.AllowUserToOrderColumns = True
    Me.DtgSentLst.AllowUserToResizeRows = False
    DataGridViewCellStyle8.BackColor = System.Drawing.Color.AliceBlue
    DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DtgSentLst.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
    Me.DtgSentLst.BackgroundColor = System.Drawing.Color.White
    DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DtgSentLst.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
    Me.DtgSentLst.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DtgSentLst.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChb, Me.ColNoSt, Me.ColBinVD, Me.ColTitleSt, Me.ColUnitbind, Me.ColLinkImg, Me.ColCKid, Me.ColStBibid, Me.ColHoldSt})
    resources.ApplyResources(Me.DtgSentLst, "DtgSentLst")
    Me.DtgSentLst.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.DtgSentLst.MultiSelect = False
    Me.DtgSentLst.Name = "DtgSentLst"
    Me.DtgSentLst.RowHeadersVisible = False
    Me.DtgSentLst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'ColChb
    '
    resources.ApplyResources(Me.ColChb, "ColChb")
    Me.ColChb.Name = "ColChb"
    '
    'ColNoSt
    '
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.ColNoSt.DefaultCellStyle = DataGridViewCellStyle1
    resources.ApplyResources(Me.ColNoSt, "ColNoSt")
    Me.ColNoSt.Name = "ColNoSt"
    Me.ColNoSt.ReadOnly = True
    '
    'ColBinVD
    '
    resources.ApplyResources(Me.ColBinVD, "ColBinVD")
    Me.ColBinVD.Name = "ColBinVD"
    '
    'ColTitleSt
    '
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
    Me.ColTitleSt.DefaultCellStyle = DataGridViewCellStyle2
    resources.ApplyResources(Me.ColTitleSt, "ColTitleSt")
    Me.ColTitleSt.Name = "ColTitleSt"
    Me.ColTitleSt.ReadOnly = True
    '
    'ColUnitbind
    '
    Me.ColUnitbind.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    resources.ApplyResources(Me.ColUnitbind, "ColUnitbind")
    Me.ColUnitbind.Name = "ColUnitbind"
    '
    'ColLinkImg
    '
    resources.ApplyResources(Me.ColLinkImg, "ColLinkImg")
    Me.ColLinkImg.Name = "ColLinkImg"
    '
    'ColCKid
    '
    resources.ApplyResources(Me.ColCKid, "ColCKid")
    Me.ColCKid.Name = "ColCKid"
    '
    'ColStBibid
    '
    resources.ApplyResources(Me.ColStBibid, "ColStBibid")
    Me.ColStBibid.Name = "ColStBibid"
    '
    'ColHoldSt
    '
    resources.ApplyResources(Me.ColHoldSt, "ColHoldSt")
    Me.ColHoldSt.Name = "ColHoldSt"
    '
    'Panel3
    '
    Me.Panel3.Controls.Add(Me.TableLayoutPanel5)
    resources.ApplyResources(Me.Panel3, "Panel3")
    Me.Panel3.Name = "Panel3"
    '
    'TableLayoutPanel5
    '
    resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
    Me.TableLayoutPanel5.Controls.Add(Me.bntfind, 6, 0)
    Me.TableLayoutPanel5.Controls.Add(Me.Label1, 2, 0)
    Me.TableLayoutPanel5.Controls.Add(Me.dtpEddate, 5, 0)
    Me.TableLayoutPanel5.Controls.Add(Me.Label2, 4, 0)
    Me.TableLayoutPanel5.Controls.Add(Me.Label17, 0, 0)
    Me.TableLayoutPanel5.Controls.Add(Me.dtpStdate, 3, 0)
    Me.TableLayoutPanel5.Controls.Add(Me.cmbbvd, 1, 0)
    Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
    '
    'bntfind
    '
    Me.bntfind.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.bntfind, "bntfind")
    Me.bntfind.ForeColor = System.Drawing.SystemColors.ControlText
    Me.bntfind.Name = "bntfind"
    Me.bntfind.UseVisualStyleBackColor = False
    '
    'Label1
    '
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.Name = "Label1"
    '
    'dtpEddate
    '
    resources.ApplyResources(Me.dtpEddate, "dtpEddate")
    Me.dtpEddate.Name = "dtpEddate"
    Me.dtpEddate.Value = New Date(2017, 9, 8, 0, 0, 0, 0)
    '
    'Label2
    '
    resources.ApplyResources(Me.Label2, "Label2")
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Name = "Label2"
    '
    'Label17
    '
    resources.ApplyResources(Me.Label17, "Label17")
    Me.Label17.BackColor = System.Drawing.Color.Transparent
    Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label17.Name = "Label17"
    '
    'dtpStdate
    '
    resources.ApplyResources(Me.dtpStdate, "dtpStdate")
    Me.dtpStdate.Name = "dtpStdate"
    Me.dtpStdate.Value = New Date(2017, 9, 8, 0, 0, 0, 0)
    '
    'cmbbvd
    '
    resources.ApplyResources(Me.cmbbvd, "cmbbvd")
    Me.cmbbvd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbbvd.FormattingEnabled = True
    Me.cmbbvd.Name = "cmbbvd"
    '
    'Panel5
    '
    Me.Panel5.Controls.Add(Me.TableLayoutPanel3)
    resources.ApplyResources(Me.Panel5, "Panel5")
    Me.Panel5.Name = "Panel5"
    '
    'TableLayoutPanel3
    '
    Me.TableLayoutPanel3.BackColor = System.Drawing.Color.WhiteSmoke
    resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
    Me.TableLayoutPanel3.Controls.Add(Me.ToolStripT2, 0, 0)
    Me.TableLayoutPanel3.Controls.Add(Me.BntPrint, 1, 0)
    Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
    '
    'ToolStripT2
    '
    resources.ApplyResources(Me.ToolStripT2, "ToolStripT2")
    Me.ToolStripT2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.ToolStripT2.ImageScalingSize = New System.Drawing.Size(20, 20)
    Me.ToolStripT2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscPage1, Me.ToolStripLabel2, Me.tsbLast2, Me.tsbNext2, Me.tslTotalPage2, Me.tstCurrentPage2, Me.tsbPrev2, Me.tsbFirst2})
    Me.ToolStripT2.Name = "ToolStripT2"
    Me.ToolStripT2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
    '
    'ToolStripLabel1
    '
    Me.ToolStripLabel1.BackColor = System.Drawing.SystemColors.Control
    Me.ToolStripLabel1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ToolStripLabel1.Name = "ToolStripLabel1"
    resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
    '
    'tscPage1
    '
    resources.ApplyResources(Me.tscPage1, "tscPage1")
    Me.tscPage1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.tscPage1.DropDownWidth = 50
    Me.tscPage1.Items.AddRange(New Object() {resources.GetString("tscPage1.Items"), resources.GetString("tscPage1.Items1"), resources.GetString("tscPage1.Items2"), resources.GetString("tscPage1.Items3")})
    Me.tscPage1.Name = "tscPage1"
    '
    'ToolStripLabel2
    '
    Me.ToolStripLabel2.BackColor = System.Drawing.SystemColors.Control
    Me.ToolStripLabel2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ToolStripLabel2.Name = "ToolStripLabel2"
    resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
    '
    'tsbLast2
    '
    Me.tsbLast2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbLast2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    resources.ApplyResources(Me.tsbLast2, "tsbLast2")
    Me.tsbLast2.Name = "tsbLast2"
    '
    'tsbNext2
    '
    Me.tsbNext2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbNext2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    resources.ApplyResources(Me.tsbNext2, "tsbNext2")
    Me.tsbNext2.Name = "tsbNext2"
    '
    'tslTotalPage2
    '
    Me.tslTotalPage2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tslTotalPage2.Name = "tslTotalPage2"
    Me.tslTotalPage2.Padding = New System.Windows.Forms.Padding(0, 0, 16, 0)
    resources.ApplyResources(Me.tslTotalPage2, "tslTotalPage2")
    '
    'tstCurrentPage2
    '
    Me.tstCurrentPage2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    resources.ApplyResources(Me.tstCurrentPage2, "tstCurrentPage2")
    Me.tstCurrentPage2.BackColor = System.Drawing.SystemColors.Menu
    Me.tstCurrentPage2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
    Me.tstCurrentPage2.Name = "tstCurrentPage2"
    '
    'tsbPrev2
    '
    Me.tsbPrev2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbPrev2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    resources.ApplyResources(Me.tsbPrev2, "tsbPrev2")
    Me.tsbPrev2.Name = "tsbPrev2"
    '
    'tsbFirst2
    '
    Me.tsbFirst2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbFirst2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    resources.ApplyResources(Me.tsbFirst2, "tsbFirst2")
    Me.tsbFirst2.Name = "tsbFirst2"
    '
    'BntPrint
    '
    Me.BntPrint.BackColor = System.Drawing.SystemColors.Control
    resources.ApplyResources(Me.BntPrint, "BntPrint")
    Me.BntPrint.Name = "BntPrint"
    Me.BntPrint.UseVisualStyleBackColor = False
    '
    'FrmMainBindlistNew
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Name = "FrmMainBindlistNew"
    Me.pnlBackground.ResumeLayout(False)
    Me.TabBind.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    CType(Me.DtgBindlist, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel1.ResumeLayout(False)
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TableLayoutPanel1.PerformLayout()
    Me.ToolStrip2.ResumeLayout(False)
    Me.ToolStrip2.PerformLayout()
    Me.TabPage2.ResumeLayout(False)
    Me.Panel6.ResumeLayout(False)
    Me.Panel4.ResumeLayout(False)
    Me.Panel4.PerformLayout()
    CType(Me.DtgSentLst, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel3.ResumeLayout(False)
    Me.TableLayoutPanel5.ResumeLayout(False)
    Me.TableLayoutPanel5.PerformLayout()
    Me.Panel5.ResumeLayout(False)
    Me.TableLayoutPanel3.ResumeLayout(False)
    Me.TableLayoutPanel3.PerformLayout()
    Me.ToolStripT2.ResumeLayout(False)
    Me.ToolStripT2.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents TabBind As System.Windows.Forms.TabControl
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents Panel6 As System.Windows.Forms.Panel
  Friend WithEvents DtgSentLst As System.Windows.Forms.DataGridView
  Friend WithEvents Panel5 As System.Windows.Forms.Panel
  Friend WithEvents DtgBindlist As System.Windows.Forms.DataGridView
  Friend WithEvents ChbList As System.Windows.Forms.CheckBox
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
  Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
  Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
  Friend WithEvents tstCurrentPage As System.Windows.Forms.ToolStripTextBox
  Friend WithEvents tslTotalPage As System.Windows.Forms.ToolStripLabel
  Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
  Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
  Friend WithEvents BntCancle As System.Windows.Forms.Button
  Friend WithEvents BntSent As System.Windows.Forms.Button
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Panel4 As System.Windows.Forms.Panel
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents bntfind As System.Windows.Forms.Button
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents dtpStdate As System.Windows.Forms.DateTimePicker
  Friend WithEvents dtpEddate As System.Windows.Forms.DateTimePicker
  Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents cmbbvd As System.Windows.Forms.ComboBox
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents ChkCkList As System.Windows.Forms.CheckBox
  Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents BntPrint As System.Windows.Forms.Button
  Friend WithEvents ToolStripLabel4 As ToolStripLabel
  Friend WithEvents tscPage As ToolStripComboBox
  Friend WithEvents ToolStripLabel5 As ToolStripLabel
  Friend WithEvents ToolStripT2 As ToolStrip
  Friend WithEvents ToolStripLabel1 As ToolStripLabel
  Friend WithEvents tscPage1 As ToolStripComboBox
  Friend WithEvents ToolStripLabel2 As ToolStripLabel
  Friend WithEvents tsbLast2 As ToolStripButton
  Friend WithEvents tsbNext2 As ToolStripButton
  Friend WithEvents tslTotalPage2 As ToolStripLabel
  Friend WithEvents tstCurrentPage2 As ToolStripTextBox
  Friend WithEvents tsbPrev2 As ToolStripButton
  Friend WithEvents tsbFirst2 As ToolStripButton
  Friend WithEvents ColBindChk As DataGridViewCheckBoxColumn
  Friend WithEvents ColNoList As DataGridViewTextBoxColumn
  Friend WithEvents ColBindtitle As DataGridViewTextBoxColumn
  Friend WithEvents ColBindunit As DataGridViewTextBoxColumn
  Friend WithEvents ColBindnote As DataGridViewTextBoxColumn
  Friend WithEvents ColCheckinid As DataGridViewTextBoxColumn
  Friend WithEvents ColBidID As DataGridViewTextBoxColumn
  Friend WithEvents ColHoldID As DataGridViewTextBoxColumn
  Friend WithEvents ColChb As DataGridViewCheckBoxColumn
  Friend WithEvents ColNoSt As DataGridViewTextBoxColumn
  Friend WithEvents ColBinVD As DataGridViewTextBoxColumn
  Friend WithEvents ColTitleSt As DataGridViewTextBoxColumn
  Friend WithEvents ColUnitbind As DataGridViewTextBoxColumn
  Friend WithEvents ColLinkImg As DataGridViewImageColumn
  Friend WithEvents ColCKid As DataGridViewTextBoxColumn
  Friend WithEvents ColStBibid As DataGridViewTextBoxColumn
  Friend WithEvents ColHoldSt As DataGridViewTextBoxColumn
End Class
