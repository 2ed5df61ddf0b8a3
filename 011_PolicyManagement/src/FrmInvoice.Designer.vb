Partial Class FrmInvoice
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInvoice))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblPatrontype = New System.Windows.Forms.Label()
        Me.lblPatronname = New System.Windows.Forms.Label()
        Me.lblReceipt = New System.Windows.Forms.Label()
        Me.lblLocationTel = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblOrg = New System.Windows.Forms.Label()
        Me.pnlPic = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.pnlbody = New System.Windows.Forms.Panel()
        Me.lblCallno = New System.Windows.Forms.Label()
        Me.lblTitle_ = New System.Windows.Forms.Label()
        Me.lblBib = New System.Windows.Forms.Label()
        Me.LblBarcode = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblitemfine = New System.Windows.Forms.Label()
        Me.pnlDetailHeader = New System.Windows.Forms.Panel()
        Me.lblheaderright = New System.Windows.Forms.Label()
        Me.lblHeaderleft = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboprinttype = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbofintype = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnLoaddefault = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlPaperpage = New System.Windows.Forms.Panel()
        Me.pnlPrintarea = New System.Windows.Forms.Panel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.pnlfooter = New System.Windows.Forms.Panel()
        Me.lblOfficerName = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblSignature = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDisplaylogo = New System.Windows.Forms.ToolStripButton()
        Me.tsbHidelogo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAlignLeft = New System.Windows.Forms.ToolStripButton()
        Me.btnAlignCenter = New System.Windows.Forms.ToolStripButton()
        Me.btnAlignRight = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUp = New System.Windows.Forms.ToolStripButton()
        Me.btnDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnViewDisplay = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewStucture = New System.Windows.Forms.ToolStripButton()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeLogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.ChkData = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colimgdisplay = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colDisplay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCheckvisible = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colINVTEMPDATAID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colINVDpart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlAddnew = New System.Windows.Forms.Panel()
        Me.btnAddnewCancel = New System.Windows.Forms.Button()
        Me.btnAddnewSave = New System.Windows.Forms.Button()
        Me.txtadddata = New System.Windows.Forms.TextBox()
        Me.txtaddname = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbSlipPapersize = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lbslipWidth = New System.Windows.Forms.Label()
        Me.txtMGLeft = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSlipWidth = New System.Windows.Forms.TextBox()
        Me.txtMGRight = New System.Windows.Forms.TextBox()
        Me.lbSlipcm = New System.Windows.Forms.Label()
        Me.btnSavePaperSize = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMGTop = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMGbottom = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbA4Papersize = New System.Windows.Forms.Label()
        Me.lbA4size = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbadd = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbdel = New System.Windows.Forms.ToolStripButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BWlogo = New System.ComponentModel.BackgroundWorker()
        Me.tsmuLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmuCenter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmuRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmuChangeImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnlbody.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlDetailHeader.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlPaperpage.SuspendLayout()
        Me.pnlPrintarea.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.pnlfooter.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddnew.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.HelpProvider1.SetShowHelp(Me.pnlBackground, CType(resources.GetObject("pnlBackground.ShowHelp"), Boolean))
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer3
        '
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        resources.ApplyResources(Me.SplitContainer3.Panel1, "SplitContainer3.Panel1")
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.SystemColors.Info
        Me.SplitContainer3.Panel1.Controls.Add(Me.pnlHeader)
        Me.SplitContainer3.Panel1.Controls.Add(Me.pnlPic)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Panel6)
        Me.SplitContainer3.Panel2.Controls.Add(Me.pnlDetailHeader)
        '
        'pnlHeader
        '
        Me.pnlHeader.AllowDrop = True
        resources.ApplyResources(Me.pnlHeader, "pnlHeader")
        Me.pnlHeader.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.pnlHeader.Controls.Add(Me.lblPatrontype)
        Me.pnlHeader.Controls.Add(Me.lblPatronname)
        Me.pnlHeader.Controls.Add(Me.lblReceipt)
        Me.pnlHeader.Controls.Add(Me.lblLocationTel)
        Me.pnlHeader.Controls.Add(Me.lblLocation)
        Me.pnlHeader.Controls.Add(Me.lblOrg)
        Me.pnlHeader.Name = "pnlHeader"
        Me.HelpProvider1.SetShowHelp(Me.pnlHeader, CType(resources.GetObject("pnlHeader.ShowHelp"), Boolean))
        Me.pnlHeader.Tag = "1"
        '
        'lblPatrontype
        '
        resources.ApplyResources(Me.lblPatrontype, "lblPatrontype")
        Me.lblPatrontype.Name = "lblPatrontype"
        Me.HelpProvider1.SetShowHelp(Me.lblPatrontype, CType(resources.GetObject("lblPatrontype.ShowHelp"), Boolean))
        '
        'lblPatronname
        '
        resources.ApplyResources(Me.lblPatronname, "lblPatronname")
        Me.lblPatronname.Name = "lblPatronname"
        Me.HelpProvider1.SetShowHelp(Me.lblPatronname, CType(resources.GetObject("lblPatronname.ShowHelp"), Boolean))
        '
        'lblReceipt
        '
        resources.ApplyResources(Me.lblReceipt, "lblReceipt")
        Me.lblReceipt.Name = "lblReceipt"
        Me.HelpProvider1.SetShowHelp(Me.lblReceipt, CType(resources.GetObject("lblReceipt.ShowHelp"), Boolean))
        '
        'lblLocationTel
        '
        resources.ApplyResources(Me.lblLocationTel, "lblLocationTel")
        Me.lblLocationTel.Name = "lblLocationTel"
        Me.HelpProvider1.SetShowHelp(Me.lblLocationTel, CType(resources.GetObject("lblLocationTel.ShowHelp"), Boolean))
        '
        'lblLocation
        '
        resources.ApplyResources(Me.lblLocation, "lblLocation")
        Me.lblLocation.Name = "lblLocation"
        Me.HelpProvider1.SetShowHelp(Me.lblLocation, CType(resources.GetObject("lblLocation.ShowHelp"), Boolean))
        '
        'lblOrg
        '
        resources.ApplyResources(Me.lblOrg, "lblOrg")
        Me.lblOrg.Name = "lblOrg"
        Me.HelpProvider1.SetShowHelp(Me.lblOrg, CType(resources.GetObject("lblOrg.ShowHelp"), Boolean))
        '
        'pnlPic
        '
        Me.pnlPic.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.pnlPic, "pnlPic")
        Me.pnlPic.ForeColor = System.Drawing.Color.Transparent
        Me.pnlPic.Name = "pnlPic"
        Me.HelpProvider1.SetShowHelp(Me.pnlPic, CType(resources.GetObject("pnlPic.ShowHelp"), Boolean))
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.pnlbody)
        Me.Panel6.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        Me.HelpProvider1.SetShowHelp(Me.Panel6, CType(resources.GetObject("Panel6.ShowHelp"), Boolean))
        '
        'pnlbody
        '
        Me.pnlbody.AllowDrop = True
        Me.pnlbody.Controls.Add(Me.lblCallno)
        Me.pnlbody.Controls.Add(Me.lblTitle_)
        Me.pnlbody.Controls.Add(Me.lblBib)
        Me.pnlbody.Controls.Add(Me.LblBarcode)
        resources.ApplyResources(Me.pnlbody, "pnlbody")
        Me.pnlbody.Name = "pnlbody"
        Me.HelpProvider1.SetShowHelp(Me.pnlbody, CType(resources.GetObject("pnlbody.ShowHelp"), Boolean))
        Me.pnlbody.Tag = "2"
        '
        'lblCallno
        '
        resources.ApplyResources(Me.lblCallno, "lblCallno")
        Me.lblCallno.Name = "lblCallno"
        Me.HelpProvider1.SetShowHelp(Me.lblCallno, CType(resources.GetObject("lblCallno.ShowHelp"), Boolean))
        '
        'lblTitle_
        '
        resources.ApplyResources(Me.lblTitle_, "lblTitle_")
        Me.lblTitle_.Name = "lblTitle_"
        Me.HelpProvider1.SetShowHelp(Me.lblTitle_, CType(resources.GetObject("lblTitle_.ShowHelp"), Boolean))
        '
        'lblBib
        '
        resources.ApplyResources(Me.lblBib, "lblBib")
        Me.lblBib.Name = "lblBib"
        Me.HelpProvider1.SetShowHelp(Me.lblBib, CType(resources.GetObject("lblBib.ShowHelp"), Boolean))
        '
        'LblBarcode
        '
        resources.ApplyResources(Me.LblBarcode, "LblBarcode")
        Me.LblBarcode.Name = "LblBarcode"
        Me.HelpProvider1.SetShowHelp(Me.LblBarcode, CType(resources.GetObject("LblBarcode.ShowHelp"), Boolean))
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lblitemfine)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        Me.HelpProvider1.SetShowHelp(Me.Panel8, CType(resources.GetObject("Panel8.ShowHelp"), Boolean))
        '
        'lblitemfine
        '
        resources.ApplyResources(Me.lblitemfine, "lblitemfine")
        Me.lblitemfine.Name = "lblitemfine"
        Me.HelpProvider1.SetShowHelp(Me.lblitemfine, CType(resources.GetObject("lblitemfine.ShowHelp"), Boolean))
        '
        'pnlDetailHeader
        '
        resources.ApplyResources(Me.pnlDetailHeader, "pnlDetailHeader")
        Me.pnlDetailHeader.BackColor = System.Drawing.SystemColors.Window
        Me.pnlDetailHeader.Controls.Add(Me.lblheaderright)
        Me.pnlDetailHeader.Controls.Add(Me.lblHeaderleft)
        Me.pnlDetailHeader.Name = "pnlDetailHeader"
        Me.HelpProvider1.SetShowHelp(Me.pnlDetailHeader, CType(resources.GetObject("pnlDetailHeader.ShowHelp"), Boolean))
        '
        'lblheaderright
        '
        Me.lblheaderright.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.lblheaderright, "lblheaderright")
        Me.lblheaderright.Name = "lblheaderright"
        Me.HelpProvider1.SetShowHelp(Me.lblheaderright, CType(resources.GetObject("lblheaderright.ShowHelp"), Boolean))
        '
        'lblHeaderleft
        '
        Me.lblHeaderleft.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.lblHeaderleft, "lblHeaderleft")
        Me.lblHeaderleft.Name = "lblHeaderleft"
        Me.HelpProvider1.SetShowHelp(Me.lblHeaderleft, CType(resources.GetObject("lblHeaderleft.ShowHelp"), Boolean))
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnLoaddefault, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 4, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.HelpProvider1.SetShowHelp(Me.TableLayoutPanel1, CType(resources.GetObject("TableLayoutPanel1.ShowHelp"), Boolean))
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cboprinttype, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.HelpProvider1.SetShowHelp(Me.TableLayoutPanel4, CType(resources.GetObject("TableLayoutPanel4.ShowHelp"), Boolean))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.HelpProvider1.SetShowHelp(Me.Label8, CType(resources.GetObject("Label8.ShowHelp"), Boolean))
        '
        'cboprinttype
        '
        resources.ApplyResources(Me.cboprinttype, "cboprinttype")
        Me.cboprinttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboprinttype.FormattingEnabled = True
        Me.cboprinttype.Name = "cboprinttype"
        Me.HelpProvider1.SetShowHelp(Me.cboprinttype, CType(resources.GetObject("cboprinttype.ShowHelp"), Boolean))
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.cbofintype, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.HelpProvider1.SetShowHelp(Me.TableLayoutPanel2, CType(resources.GetObject("TableLayoutPanel2.ShowHelp"), Boolean))
        '
        'cbofintype
        '
        Me.cbofintype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbofintype, "cbofintype")
        Me.cbofintype.FormattingEnabled = True
        Me.cbofintype.Name = "cbofintype"
        Me.HelpProvider1.SetShowHelp(Me.cbofintype, CType(resources.GetObject("cbofintype.ShowHelp"), Boolean))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.HelpProvider1.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        '
        'btnLoaddefault
        '
        resources.ApplyResources(Me.btnLoaddefault, "btnLoaddefault")
        Me.btnLoaddefault.Name = "btnLoaddefault"
        Me.HelpProvider1.SetShowHelp(Me.btnLoaddefault, CType(resources.GetObject("btnLoaddefault.ShowHelp"), Boolean))
        Me.btnLoaddefault.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cboLocation, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.HelpProvider1.SetShowHelp(Me.TableLayoutPanel5, CType(resources.GetObject("TableLayoutPanel5.ShowHelp"), Boolean))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.HelpProvider1.SetShowHelp(Me.Label9, CType(resources.GetObject("Label9.ShowHelp"), Boolean))
        '
        'cboLocation
        '
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocation.FormattingEnabled = True
        resources.ApplyResources(Me.cboLocation, "cboLocation")
        Me.cboLocation.Name = "cboLocation"
        Me.HelpProvider1.SetShowHelp(Me.cboLocation, CType(resources.GetObject("cboLocation.ShowHelp"), Boolean))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.pnlPaperpage)
        Me.Panel1.Name = "Panel1"
        Me.HelpProvider1.SetShowHelp(Me.Panel1, CType(resources.GetObject("Panel1.ShowHelp"), Boolean))
        '
        'pnlPaperpage
        '
        resources.ApplyResources(Me.pnlPaperpage, "pnlPaperpage")
        Me.pnlPaperpage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlPaperpage.Controls.Add(Me.pnlPrintarea)
        Me.pnlPaperpage.Name = "pnlPaperpage"
        Me.HelpProvider1.SetShowHelp(Me.pnlPaperpage, CType(resources.GetObject("pnlPaperpage.ShowHelp"), Boolean))
        '
        'pnlPrintarea
        '
        Me.pnlPrintarea.AllowDrop = True
        Me.pnlPrintarea.BackColor = System.Drawing.SystemColors.Window
        Me.pnlPrintarea.Controls.Add(Me.SplitContainer2)
        resources.ApplyResources(Me.pnlPrintarea, "pnlPrintarea")
        Me.pnlPrintarea.Name = "pnlPrintarea"
        Me.HelpProvider1.SetShowHelp(Me.pnlPrintarea, CType(resources.GetObject("pnlPrintarea.ShowHelp"), Boolean))
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlfooter)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel9)
        '
        'pnlfooter
        '
        Me.pnlfooter.AllowDrop = True
        resources.ApplyResources(Me.pnlfooter, "pnlfooter")
        Me.pnlfooter.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.pnlfooter.Controls.Add(Me.lblOfficerName)
        Me.pnlfooter.Controls.Add(Me.Panel12)
        Me.pnlfooter.Name = "pnlfooter"
        Me.HelpProvider1.SetShowHelp(Me.pnlfooter, CType(resources.GetObject("pnlfooter.ShowHelp"), Boolean))
        Me.pnlfooter.Tag = "3"
        '
        'lblOfficerName
        '
        resources.ApplyResources(Me.lblOfficerName, "lblOfficerName")
        Me.lblOfficerName.Name = "lblOfficerName"
        Me.HelpProvider1.SetShowHelp(Me.lblOfficerName, CType(resources.GetObject("lblOfficerName.ShowHelp"), Boolean))
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label16)
        Me.Panel12.Controls.Add(Me.lblSignature)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        Me.HelpProvider1.SetShowHelp(Me.Panel12, CType(resources.GetObject("Panel12.ShowHelp"), Boolean))
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.HelpProvider1.SetShowHelp(Me.Label16, CType(resources.GetObject("Label16.ShowHelp"), Boolean))
        '
        'lblSignature
        '
        resources.ApplyResources(Me.lblSignature, "lblSignature")
        Me.lblSignature.Name = "lblSignature"
        Me.HelpProvider1.SetShowHelp(Me.lblSignature, CType(resources.GetObject("lblSignature.ShowHelp"), Boolean))
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label4)
        Me.Panel9.Controls.Add(Me.Panel10)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        Me.HelpProvider1.SetShowHelp(Me.Panel9, CType(resources.GetObject("Panel9.ShowHelp"), Boolean))
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.HelpProvider1.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        Me.HelpProvider1.SetShowHelp(Me.Panel10, CType(resources.GetObject("Panel10.ShowHelp"), Boolean))
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.HelpProvider1.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.HelpProvider1.SetShowHelp(Me.Label2, CType(resources.GetObject("Label2.ShowHelp"), Boolean))
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.ToolStripSeparator6, Me.tsbRefresh, Me.ToolStripSeparator8, Me.tsbDisplaylogo, Me.tsbHidelogo, Me.ToolStripSeparator7, Me.btnAlignLeft, Me.btnAlignCenter, Me.btnAlignRight, Me.ToolStripSeparator1, Me.btnUp, Me.btnDown, Me.ToolStripSeparator2, Me.btnDelete, Me.ToolStripSeparator5, Me.btnViewDisplay, Me.tsbViewStucture})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.HelpProvider1.SetShowHelp(Me.ToolStrip1, CType(resources.GetObject("ToolStrip1.ShowHelp"), Boolean))
        '
        'tsbSave
        '
        resources.ApplyResources(Me.tsbSave, "tsbSave")
        Me.tsbSave.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSave.Image = My.Resources.Resources.Save32
        Me.tsbSave.Name = "tsbSave"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'tsbRefresh
        '
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefresh.Image = My.Resources.Resources.Refresh32
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'tsbDisplaylogo
        '
        resources.ApplyResources(Me.tsbDisplaylogo, "tsbDisplaylogo")
        Me.tsbDisplaylogo.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDisplaylogo.Image = My.Resources.Resources.DISPLAYLOGO
        Me.tsbDisplaylogo.Name = "tsbDisplaylogo"
        '
        'tsbHidelogo
        '
        resources.ApplyResources(Me.tsbHidelogo, "tsbHidelogo")
        Me.tsbHidelogo.ForeColor = System.Drawing.Color.DimGray
        Me.tsbHidelogo.Image = My.Resources.Resources.HIDELOGO
        Me.tsbHidelogo.Name = "tsbHidelogo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'btnAlignLeft
        '
        resources.ApplyResources(Me.btnAlignLeft, "btnAlignLeft")
        Me.btnAlignLeft.ForeColor = System.Drawing.Color.DimGray
        Me.btnAlignLeft.Image = My.Resources.Resources.align_left
        Me.btnAlignLeft.Name = "btnAlignLeft"
        '
        'btnAlignCenter
        '
        resources.ApplyResources(Me.btnAlignCenter, "btnAlignCenter")
        Me.btnAlignCenter.ForeColor = System.Drawing.Color.DimGray
        Me.btnAlignCenter.Image = My.Resources.Resources.align_center
        Me.btnAlignCenter.Name = "btnAlignCenter"
        '
        'btnAlignRight
        '
        resources.ApplyResources(Me.btnAlignRight, "btnAlignRight")
        Me.btnAlignRight.ForeColor = System.Drawing.Color.DimGray
        Me.btnAlignRight.Image = My.Resources.Resources.align_right
        Me.btnAlignRight.Name = "btnAlignRight"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'btnUp
        '
        resources.ApplyResources(Me.btnUp, "btnUp")
        Me.btnUp.ForeColor = System.Drawing.Color.DimGray
        Me.btnUp.Image = My.Resources.Resources.Up32
        Me.btnUp.Name = "btnUp"
        '
        'btnDown
        '
        resources.ApplyResources(Me.btnDown, "btnDown")
        Me.btnDown.ForeColor = System.Drawing.Color.DimGray
        Me.btnDown.Image = My.Resources.Resources.Down32
        Me.btnDown.Name = "btnDown"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'btnDelete
        '
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.ForeColor = System.Drawing.Color.DimGray
        Me.btnDelete.Image = My.Resources.Resources.Hide32
        Me.btnDelete.Name = "btnDelete"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'btnViewDisplay
        '
        resources.ApplyResources(Me.btnViewDisplay, "btnViewDisplay")
        Me.btnViewDisplay.ForeColor = System.Drawing.Color.DimGray
        Me.btnViewDisplay.Image = My.Resources.Resources.ViewInvoiceSlip32
        Me.btnViewDisplay.Name = "btnViewDisplay"
        '
        'tsbViewStucture
        '
        resources.ApplyResources(Me.tsbViewStucture, "tsbViewStucture")
        Me.tsbViewStucture.ForeColor = System.Drawing.Color.DimGray
        Me.tsbViewStucture.Image = My.Resources.Resources.ViewInvoiceStructure32
        Me.tsbViewStucture.Name = "tsbViewStucture"
        '
        'ContextMenuStrip2
        '
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LeftToolStripMenuItem, Me.RightToolStripMenuItem, Me.CenterToolStripMenuItem, Me.ChangeLogoToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.HelpProvider1.SetShowHelp(Me.ContextMenuStrip2, CType(resources.GetObject("ContextMenuStrip2.ShowHelp"), Boolean))
        '
        'LeftToolStripMenuItem
        '
        Me.LeftToolStripMenuItem.Name = "LeftToolStripMenuItem"
        resources.ApplyResources(Me.LeftToolStripMenuItem, "LeftToolStripMenuItem")
        '
        'RightToolStripMenuItem
        '
        Me.RightToolStripMenuItem.Name = "RightToolStripMenuItem"
        resources.ApplyResources(Me.RightToolStripMenuItem, "RightToolStripMenuItem")
        '
        'CenterToolStripMenuItem
        '
        Me.CenterToolStripMenuItem.Name = "CenterToolStripMenuItem"
        resources.ApplyResources(Me.CenterToolStripMenuItem, "CenterToolStripMenuItem")
        '
        'ChangeLogoToolStripMenuItem
        '
        Me.ChangeLogoToolStripMenuItem.Name = "ChangeLogoToolStripMenuItem"
        resources.ApplyResources(Me.ChangeLogoToolStripMenuItem, "ChangeLogoToolStripMenuItem")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvData)
        Me.GroupBox1.Controls.Add(Me.pnlAddnew)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox1, CType(resources.GetObject("GroupBox1.ShowHelp"), Boolean))
        Me.GroupBox1.TabStop = False
        '
        'dgvData
        '
        Me.dgvData.AllowDrop = True
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.AllowUserToResizeColumns = False
        Me.dgvData.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvData.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvData.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ChkData, Me.DataGridViewTextBoxColumn1, Me.colimgdisplay, Me.colDisplay, Me.ColDetail, Me.colPart, Me.colCheckvisible, Me.colName, Me.colINVTEMPDATAID, Me.colINVDpart})
        resources.ApplyResources(Me.dgvData, "dgvData")
        Me.dgvData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgvData.MultiSelect = False
        Me.dgvData.Name = "dgvData"
        Me.dgvData.RowHeadersVisible = False
        Me.dgvData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HelpProvider1.SetShowHelp(Me.dgvData, CType(resources.GetObject("dgvData.ShowHelp"), Boolean))
        '
        'ChkData
        '
        resources.ApplyResources(Me.ChkData, "ChkData")
        Me.ChkData.Name = "ChkData"
        Me.ChkData.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ChkData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'colimgdisplay
        '
        resources.ApplyResources(Me.colimgdisplay, "colimgdisplay")
        Me.colimgdisplay.Name = "colimgdisplay"
        '
        'colDisplay
        '
        Me.colDisplay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDisplay.FillWeight = 30.0!
        resources.ApplyResources(Me.colDisplay, "colDisplay")
        Me.colDisplay.Name = "colDisplay"
        Me.colDisplay.ReadOnly = True
        '
        'ColDetail
        '
        Me.ColDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColDetail.FillWeight = 30.0!
        resources.ApplyResources(Me.ColDetail, "ColDetail")
        Me.ColDetail.Name = "ColDetail"
        Me.ColDetail.ReadOnly = True
        '
        'colPart
        '
        Me.colPart.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colPart.FillWeight = 30.0!
        resources.ApplyResources(Me.colPart, "colPart")
        Me.colPart.Name = "colPart"
        Me.colPart.ReadOnly = True
        '
        'colCheckvisible
        '
        resources.ApplyResources(Me.colCheckvisible, "colCheckvisible")
        Me.colCheckvisible.Name = "colCheckvisible"
        Me.colCheckvisible.ReadOnly = True
        Me.colCheckvisible.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCheckvisible.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.Name = "colName"
        '
        'colINVTEMPDATAID
        '
        resources.ApplyResources(Me.colINVTEMPDATAID, "colINVTEMPDATAID")
        Me.colINVTEMPDATAID.Name = "colINVTEMPDATAID"
        '
        'colINVDpart
        '
        resources.ApplyResources(Me.colINVDpart, "colINVDpart")
        Me.colINVDpart.Name = "colINVDpart"
        '
        'pnlAddnew
        '
        Me.pnlAddnew.Controls.Add(Me.btnAddnewCancel)
        Me.pnlAddnew.Controls.Add(Me.btnAddnewSave)
        Me.pnlAddnew.Controls.Add(Me.txtadddata)
        Me.pnlAddnew.Controls.Add(Me.txtaddname)
        Me.pnlAddnew.Controls.Add(Me.Label6)
        Me.pnlAddnew.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.pnlAddnew, "pnlAddnew")
        Me.pnlAddnew.Name = "pnlAddnew"
        Me.HelpProvider1.SetShowHelp(Me.pnlAddnew, CType(resources.GetObject("pnlAddnew.ShowHelp"), Boolean))
        '
        'btnAddnewCancel
        '
        resources.ApplyResources(Me.btnAddnewCancel, "btnAddnewCancel")
        Me.btnAddnewCancel.Name = "btnAddnewCancel"
        Me.HelpProvider1.SetShowHelp(Me.btnAddnewCancel, CType(resources.GetObject("btnAddnewCancel.ShowHelp"), Boolean))
        Me.btnAddnewCancel.UseVisualStyleBackColor = True
        '
        'btnAddnewSave
        '
        resources.ApplyResources(Me.btnAddnewSave, "btnAddnewSave")
        Me.btnAddnewSave.Name = "btnAddnewSave"
        Me.HelpProvider1.SetShowHelp(Me.btnAddnewSave, CType(resources.GetObject("btnAddnewSave.ShowHelp"), Boolean))
        Me.btnAddnewSave.UseVisualStyleBackColor = True
        '
        'txtadddata
        '
        resources.ApplyResources(Me.txtadddata, "txtadddata")
        Me.txtadddata.Name = "txtadddata"
        Me.HelpProvider1.SetShowHelp(Me.txtadddata, CType(resources.GetObject("txtadddata.ShowHelp"), Boolean))
        '
        'txtaddname
        '
        resources.ApplyResources(Me.txtaddname, "txtaddname")
        Me.txtaddname.Name = "txtaddname"
        Me.HelpProvider1.SetShowHelp(Me.txtaddname, CType(resources.GetObject("txtaddname.ShowHelp"), Boolean))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.HelpProvider1.SetShowHelp(Me.Label6, CType(resources.GetObject("Label6.ShowHelp"), Boolean))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.HelpProvider1.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox2, CType(resources.GetObject("GroupBox2.ShowHelp"), Boolean))
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lbSlipPapersize, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label21, 6, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lbslipWidth, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtMGLeft, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtSlipWidth, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtMGRight, 5, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lbSlipcm, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSavePaperSize, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtMGTop, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtMGbottom, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label20, 6, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lbA4Papersize, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbA4size, 1, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.HelpProvider1.SetShowHelp(Me.TableLayoutPanel3, CType(resources.GetObject("TableLayoutPanel3.ShowHelp"), Boolean))
        '
        'lbSlipPapersize
        '
        resources.ApplyResources(Me.lbSlipPapersize, "lbSlipPapersize")
        Me.lbSlipPapersize.Name = "lbSlipPapersize"
        Me.HelpProvider1.SetShowHelp(Me.lbSlipPapersize, CType(resources.GetObject("lbSlipPapersize.ShowHelp"), Boolean))
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        Me.HelpProvider1.SetShowHelp(Me.Label13, CType(resources.GetObject("Label13.ShowHelp"), Boolean))
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        Me.HelpProvider1.SetShowHelp(Me.Label19, CType(resources.GetObject("Label19.ShowHelp"), Boolean))
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        Me.HelpProvider1.SetShowHelp(Me.Label21, CType(resources.GetObject("Label21.ShowHelp"), Boolean))
        '
        'lbslipWidth
        '
        resources.ApplyResources(Me.lbslipWidth, "lbslipWidth")
        Me.lbslipWidth.Name = "lbslipWidth"
        Me.HelpProvider1.SetShowHelp(Me.lbslipWidth, CType(resources.GetObject("lbslipWidth.ShowHelp"), Boolean))
        '
        'txtMGLeft
        '
        resources.ApplyResources(Me.txtMGLeft, "txtMGLeft")
        Me.txtMGLeft.Name = "txtMGLeft"
        Me.HelpProvider1.SetShowHelp(Me.txtMGLeft, CType(resources.GetObject("txtMGLeft.ShowHelp"), Boolean))
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        Me.HelpProvider1.SetShowHelp(Me.Label14, CType(resources.GetObject("Label14.ShowHelp"), Boolean))
        '
        'txtSlipWidth
        '
        resources.ApplyResources(Me.txtSlipWidth, "txtSlipWidth")
        Me.txtSlipWidth.Name = "txtSlipWidth"
        Me.HelpProvider1.SetShowHelp(Me.txtSlipWidth, CType(resources.GetObject("txtSlipWidth.ShowHelp"), Boolean))
        '
        'txtMGRight
        '
        resources.ApplyResources(Me.txtMGRight, "txtMGRight")
        Me.txtMGRight.Name = "txtMGRight"
        Me.HelpProvider1.SetShowHelp(Me.txtMGRight, CType(resources.GetObject("txtMGRight.ShowHelp"), Boolean))
        '
        'lbSlipcm
        '
        resources.ApplyResources(Me.lbSlipcm, "lbSlipcm")
        Me.lbSlipcm.Name = "lbSlipcm"
        Me.HelpProvider1.SetShowHelp(Me.lbSlipcm, CType(resources.GetObject("lbSlipcm.ShowHelp"), Boolean))
        '
        'btnSavePaperSize
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.btnSavePaperSize, 2)
        resources.ApplyResources(Me.btnSavePaperSize, "btnSavePaperSize")
        Me.btnSavePaperSize.Name = "btnSavePaperSize"
        Me.HelpProvider1.SetShowHelp(Me.btnSavePaperSize, CType(resources.GetObject("btnSavePaperSize.ShowHelp"), Boolean))
        Me.btnSavePaperSize.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        Me.HelpProvider1.SetShowHelp(Me.Label11, CType(resources.GetObject("Label11.ShowHelp"), Boolean))
        '
        'txtMGTop
        '
        resources.ApplyResources(Me.txtMGTop, "txtMGTop")
        Me.txtMGTop.Name = "txtMGTop"
        Me.HelpProvider1.SetShowHelp(Me.txtMGTop, CType(resources.GetObject("txtMGTop.ShowHelp"), Boolean))
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        Me.HelpProvider1.SetShowHelp(Me.Label18, CType(resources.GetObject("Label18.ShowHelp"), Boolean))
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        Me.HelpProvider1.SetShowHelp(Me.Label12, CType(resources.GetObject("Label12.ShowHelp"), Boolean))
        '
        'txtMGbottom
        '
        resources.ApplyResources(Me.txtMGbottom, "txtMGbottom")
        Me.txtMGbottom.Name = "txtMGbottom"
        Me.HelpProvider1.SetShowHelp(Me.txtMGbottom, CType(resources.GetObject("txtMGbottom.ShowHelp"), Boolean))
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        Me.HelpProvider1.SetShowHelp(Me.Label20, CType(resources.GetObject("Label20.ShowHelp"), Boolean))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        Me.HelpProvider1.SetShowHelp(Me.Label10, CType(resources.GetObject("Label10.ShowHelp"), Boolean))
        '
        'lbA4Papersize
        '
        resources.ApplyResources(Me.lbA4Papersize, "lbA4Papersize")
        Me.lbA4Papersize.Name = "lbA4Papersize"
        Me.HelpProvider1.SetShowHelp(Me.lbA4Papersize, CType(resources.GetObject("lbA4Papersize.ShowHelp"), Boolean))
        '
        'lbA4size
        '
        resources.ApplyResources(Me.lbA4size, "lbA4size")
        Me.TableLayoutPanel3.SetColumnSpan(Me.lbA4size, 4)
        Me.lbA4size.Name = "lbA4size"
        Me.HelpProvider1.SetShowHelp(Me.lbA4size, CType(resources.GetObject("lbA4size.ShowHelp"), Boolean))
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Name = "Label7"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbadd, Me.tsbEdit, Me.tsbdel})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.HelpProvider1.SetShowHelp(Me.ToolStrip2, CType(resources.GetObject("ToolStrip2.ShowHelp"), Boolean))
        '
        'tsbadd
        '
        resources.ApplyResources(Me.tsbadd, "tsbadd")
        Me.tsbadd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbadd.Image = My.Resources.Resources.Add32
        Me.tsbadd.Name = "tsbadd"
        '
        'tsbEdit
        '
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEdit.Image = My.Resources.Resources.Edit32
        Me.tsbEdit.Name = "tsbEdit"
        '
        'tsbdel
        '
        resources.ApplyResources(Me.tsbdel, "tsbdel")
        Me.tsbdel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbdel.Image = My.Resources.Resources.Delete32
        Me.tsbdel.Name = "tsbdel"
        '
        'Panel7
        '
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        Me.HelpProvider1.SetShowHelp(Me.Panel7, CType(resources.GetObject("Panel7.ShowHelp"), Boolean))
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.Panel7)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        Me.HelpProvider1.SetShowHelp(Me.Panel2, CType(resources.GetObject("Panel2.ShowHelp"), Boolean))
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.ShowHelp"), Boolean))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.ShowHelp"), Boolean))
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.ShowHelp"), Boolean))
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        Me.HelpProvider1.SetShowHelp(Me.Panel4, CType(resources.GetObject("Panel4.ShowHelp"), Boolean))
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Name = "Label15"
        Me.HelpProvider1.SetShowHelp(Me.Label15, CType(resources.GetObject("Label15.ShowHelp"), Boolean))
        '
        'tsmuLeft
        '
        Me.tsmuLeft.Name = "tsmuLeft"
        resources.ApplyResources(Me.tsmuLeft, "tsmuLeft")
        '
        'tsmuCenter
        '
        Me.tsmuCenter.Name = "tsmuCenter"
        resources.ApplyResources(Me.tsmuCenter, "tsmuCenter")
        '
        'tsmuRight
        '
        Me.tsmuRight.Name = "tsmuRight"
        resources.ApplyResources(Me.tsmuRight, "tsmuRight")
        '
        'tsmuChangeImage
        '
        Me.tsmuChangeImage.Name = "tsmuChangeImage"
        resources.ApplyResources(Me.tsmuChangeImage, "tsmuChangeImage")
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'FrmInvoice
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmInvoice"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.pnlbody.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.pnlDetailHeader.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlPaperpage.ResumeLayout(False)
        Me.pnlPrintarea.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.pnlfooter.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddnew.ResumeLayout(False)
        Me.pnlAddnew.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
