''' <summary>
''' The layout of FrmBudgetTransaction, whose designer pieces hold only its fields: the budget tree
''' of the year on the left, the selected unit's budget and sub-budgets above, its transfers,
''' borrowings and approvals in tabs below; grid columns in the grid the code reads them from.
''' </summary>
Partial Class FrmBudgetTransaction
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.splBudget = New System.Windows.Forms.SplitContainer()
        Me.splBudget.Name = "splBudget"
        Me.grbBudget = New System.Windows.Forms.GroupBox()
        Me.grbBudget.Name = "grbBudget"
        Me.grbSubbudget = New System.Windows.Forms.GroupBox()
        Me.grbSubbudget.Name = "grbSubbudget"
        Me.dgvSubbudget = New System.Windows.Forms.DataGridView()
        Me.dgvSubbudget.Name = "dgvSubbudget"
        Me.trvBudget = New System.Windows.Forms.TreeView()
        Me.trvBudget.Name = "trvBudget"
        Me.btnFirst = New System.Windows.Forms.Button()
        Me.btnFirst.Name = "btnFirst"
        Me.txtYearNav = New System.Windows.Forms.TextBox()
        Me.txtYearNav.Name = "txtYearNav"
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.btnPrev.Name = "btnPrev"
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnNext.Name = "btnNext"
        Me.btnLast = New System.Windows.Forms.Button()
        Me.btnLast.Name = "btnLast"
        Me.lblYearNav = New System.Windows.Forms.Label()
        Me.lblYearNav.Name = "lblYearNav"
        Me.tsbSubbudget = New System.Windows.Forms.ToolStrip()
        Me.tsbSubbudget.Name = "tsbSubbudget"
        Me.tsbAddSubbudget = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddSubbudget.Name = "tsbAddSubbudget"
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.stsLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLabel.Name = "stsLabel"
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.TransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferToolStripMenuItem.Name = "TransferToolStripMenuItem"
        Me.BorrowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrowToolStripMenuItem.Name = "BorrowToolStripMenuItem"
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label2.Name = "Label2"
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.tsbSend = New System.Windows.Forms.ToolStripButton()
        Me.tsbSend.Name = "tsbSend"
        Me.tsbLend = New System.Windows.Forms.ToolStripButton()
        Me.tsbLend.Name = "tsbLend"
        Me.tsbTransfer = New System.Windows.Forms.ToolStripButton()
        Me.tsbTransfer.Name = "tsbTransfer"
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel3.Name = "Panel3"
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabControl1.Name = "TabControl1"
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage5.Name = "TabPage5"
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3.Name = "GroupBox3"
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbNewTransfer = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewTransfer.Name = "tsbNewTransfer"
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint.Name = "tsbPrint"
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.pnlSearch.Name = "pnlSearch"
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage1.Name = "TabPage1"
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5.Name = "GroupBox5"
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.tsbNewLend = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewLend.Name = "tsbNewLend"
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.pnlSearch2 = New System.Windows.Forms.Panel()
        Me.pnlSearch2.Name = "pnlSearch2"
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage2.Name = "TabPage2"
        Me.dgvBudget = New System.Windows.Forms.DataGridView()
        Me.dgvBudget.Name = "dgvBudget"
        Me.dgvLend = New System.Windows.Forms.DataGridView()
        Me.dgvLend.Name = "dgvLend"
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6.Name = "GroupBox6"
        Me.dgvAPV = New System.Windows.Forms.DataGridView()
        Me.dgvAPV.Name = "dgvAPV"
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.pnlSearch3 = New System.Windows.Forms.Panel()
        Me.pnlSearch3.Name = "pnlSearch3"
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.Name = "GroupBox1"
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label6.Name = "Label6"
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2.Name = "ComboBox2"
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox2.Name = "TextBox2"
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button2.Name = "Button2"
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom.Name = "dtpFrom"
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label8.Name = "Label8"
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label9.Name = "Label9"
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpTo.Name = "dtpTo"
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label7.Name = "Label7"
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4.Name = "GroupBox4"
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label5.Name = "Label5"
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button1.Name = "Button1"
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label10.Name = "Label10"
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label11.Name = "Label11"
        Me.tsbAPV = New System.Windows.Forms.ToolStripButton()
        Me.tsbAPV.Name = "tsbAPV"
        Me.tsbPay = New System.Windows.Forms.ToolStripButton()
        Me.tsbPay.Name = "tsbPay"
        Me.Colcheck1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Colcheck1.Name = "Colcheck1"
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.imgIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbHelp2.Name = "tsbHelp2"
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNo.Name = "ColNo"
        Me.Colunitnamethai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitnamethai.Name = "Colunitnamethai"
        Me.Colunitcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitcode.Name = "Colunitcode"
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmount.Name = "ColAmount"
        Me.Colunitnameeng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitnameeng.Name = "Colunitnameeng"
        Me.Colparentunit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colparentunit.Name = "Colparentunit"
        Me.ColBUDGETID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBUDGETID.Name = "ColBUDGETID"
        Me.Colstartdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstartdate.Name = "Colstartdate"
        Me.Colenddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colenddate.Name = "Colenddate"
        Me.Colbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalance.Name = "Colbalance"
        Me.Collastupdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collastupdate.Name = "Collastupdate"
        Me.Colyear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colyear.Name = "Colyear"
        Me.Colstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstatus.Name = "Colstatus"
        Me.Colcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcode.Name = "Colcode"
        Me.Coluserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coluserid.Name = "Coluserid"
        Me.Colresponsibilityunit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colresponsibilityunit.Name = "Colresponsibilityunit"
        Me.Colunitid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitid.Name = "Colunitid"
        Me.Collendflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collendflag.Name = "Collendflag"
        Me.Coltransferflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltransferflag.Name = "Coltransferflag"
        Me.pnlNote = New System.Windows.Forms.Panel()
        Me.pnlNote.Name = "pnlNote"
        Me.trvNote = New System.Windows.Forms.TreeView()
        Me.trvNote.Name = "trvNote"
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label12.Name = "Label12"
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.grbMainBudget = New System.Windows.Forms.GroupBox()
        Me.grbMainBudget.Name = "grbMainBudget"
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label4.Name = "Label4"
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.lblAmount.Name = "lblAmount"
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.txtBalance.Name = "txtBalance"
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.txtAmount.Name = "txtAmount"
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.lblBalance.Name = "lblBalance"
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label1.Name = "Label1"
        Me.lblApprover = New System.Windows.Forms.Label()
        Me.lblApprover.Name = "lblApprover"
        Me.txtApprover = New System.Windows.Forms.TextBox()
        Me.txtApprover.Name = "txtApprover"
        Me.txtBalanceTemp = New System.Windows.Forms.TextBox()
        Me.txtBalanceTemp.Name = "txtBalanceTemp"
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label3.Name = "Label3"
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label13.Name = "Label13"
        Me.grbSearch = New System.Windows.Forms.GroupBox()
        Me.grbSearch.Name = "grbSearch"
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnSearch.Name = "btnSearch"
        Me.txtSearch1 = New System.Windows.Forms.TextBox()
        Me.txtSearch1.Name = "txtSearch1"
        Me.txtSearch2 = New System.Windows.Forms.TextBox()
        Me.txtSearch2.Name = "txtSearch2"
        Me.Colborid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colborid.Name = "Colborid"
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.Colboramount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colboramount.Name = "Colboramount"
        Me.Colborrower = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colborrower.Name = "Colborrower"
        Me.Collender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collender.Name = "Collender"
        Me.Colborstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colborstatus.Name = "Colborstatus"
        Me.Colbortype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbortype.Name = "Colbortype"
        Me.Coluborrower = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coluborrower.Name = "Coluborrower"
        Me.Colulender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colulender.Name = "Colulender"
        Me.Colpayflag2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpayflag2.Name = "Colpayflag2"
        Me.Colbstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbstatus.Name = "Colbstatus"
        Me.Colborcode = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.Colborcode.Name = "Colborcode"
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label15.Name = "Label15"
        Me.txtPatron = New System.Windows.Forms.TextBox()
        Me.txtPatron.Name = "txtPatron"
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.dtpStart.Name = "dtpStart"
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.txtYear.Name = "txtYear"
        Me.lblPath = New System.Windows.Forms.Label()
        Me.lblPath.Name = "lblPath"
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.lblEndDate.Name = "lblEndDate"
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpEnd.Name = "dtpEnd"
        Me.lblYear = New System.Windows.Forms.Label()
        Me.lblYear.Name = "lblYear"
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label16.Name = "Label16"
        Me.ckbUseFlag = New System.Windows.Forms.CheckBox()
        Me.ckbUseFlag.Name = "ckbUseFlag"
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.lblStartDate.Name = "lblStartDate"
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label17.Name = "Label17"
        Me.lblNameTh = New System.Windows.Forms.Label()
        Me.lblNameTh.Name = "lblNameTh"
        Me.lblNameEng = New System.Windows.Forms.Label()
        Me.lblNameEng.Name = "lblNameEng"
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.txtCode.Name = "txtCode"
        Me.txtNameENG = New System.Windows.Forms.TextBox()
        Me.txtNameENG.Name = "txtNameENG"
        Me.txtNameTH = New System.Windows.Forms.TextBox()
        Me.txtNameTH.Name = "txtNameTH"
        Me.lblCode = New System.Windows.Forms.Label()
        Me.lblCode.Name = "lblCode"
        Me.dtpLastuse = New System.Windows.Forms.DateTimePicker()
        Me.dtpLastuse.Name = "dtpLastuse"
        Me.lblMoney = New System.Windows.Forms.Label()
        Me.lblMoney.Name = "lblMoney"
        Me.DlgBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.Name = "Panel1"
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel4.Name = "Panel4"
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel2.Name = "Panel2"
        Me.btnSearchPatron = New System.Windows.Forms.Button()
        Me.btnSearchPatron.Name = "btnSearchPatron"
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label14.Name = "Label14"
        Me.lblLend = New System.Windows.Forms.Label()
        Me.lblLend.Name = "lblLend"
        Me.ckbTransfer = New System.Windows.Forms.CheckBox()
        Me.ckbTransfer.Name = "ckbTransfer"
        Me.btnSearchPatron2 = New System.Windows.Forms.Button()
        Me.btnSearchPatron2.Name = "btnSearchPatron2"
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel5.Name = "Panel5"
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel6.Name = "Panel6"
        Me.ColTcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColTcheck.Name = "ColTcheck"
        Me.ColNo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNo2.Name = "ColNo2"
        Me.ColDOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDOC.Name = "ColDOC"
        Me.Colactdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colactdate.Name = "Colactdate"
        Me.Colbalancestart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalancestart.Name = "Colbalancestart"
        Me.Colnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnote.Name = "Colnote"
        Me.Colrealamount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colrealamount.Name = "Colrealamount"
        Me.Colrealbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colrealbalance.Name = "Colrealbalance"
        Me.Coltempamount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltempamount.Name = "Coltempamount"
        Me.Coltempbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltempbalance.Name = "Coltempbalance"
        Me.Colfiledoc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colfiledoc1.Name = "Colfiledoc1"
        Me.Colfile1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colfile1.Name = "Colfile1"
        Me.ColBcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBcheck.Name = "ColBcheck"
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.ColDOC2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDOC2.Name = "ColDOC2"
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.Colbalancestart2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalancestart2.Name = "Colbalancestart2"
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.collendamount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collendamount.Name = "collendamount"
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.Colpayflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpayflag.Name = "Colpayflag"
        Me.ColTSTYPEID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTSTYPEID.Name = "ColTSTYPEID"
        Me.Colfiledoc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colfiledoc2.Name = "Colfiledoc2"
        Me.Colfile2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colfile2.Name = "Colfile2"
        ' Left: the year's budget tree with its year navigation and colour legend.
        Dim pnlLeft As New Panel With {.Dock = DockStyle.Left, .Width = 330, .Name = "pnlLayoutLeft"}
        Me.TableLayoutPanel5.Dock = DockStyle.Top
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.ColumnCount = 6
        Me.lblYearNav.Text = "ปีงบประมาณ"
        Me.lblYearNav.AutoSize = True
        Me.lblYearNav.Anchor = AnchorStyles.Left
        Me.btnFirst.Text = "|<"
        Me.btnPrev.Text = "<"
        Me.btnNext.Text = ">"
        Me.btnLast.Text = ">|"
        Me.txtYearNav.Width = 60
        For Each c As Control In {Me.btnFirst, Me.btnPrev, Me.btnNext, Me.btnLast}
            c.Width = 32
        Next
        Me.TableLayoutPanel5.Controls.AddRange({Me.lblYearNav, Me.btnFirst, Me.btnPrev, Me.txtYearNav, Me.btnNext, Me.btnLast})
        Me.trvBudget.Dock = DockStyle.Fill
        Me.trvBudget.HideSelection = False
        Me.trvBudget.ImageList = Me.imgIcon
        Me.pnlNote.Dock = DockStyle.Bottom
        Me.pnlNote.Height = 130
        Me.trvNote.Dock = DockStyle.Fill
        Me.trvNote.ImageList = Me.imgIcon
        Me.Label12.Text = "สัญลักษณ์"
        Me.Label12.Dock = DockStyle.Top
        Me.pnlNote.Controls.Add(Me.trvNote)
        Me.pnlNote.Controls.Add(Me.Label12)
        Me.StatusStrip1.Dock = DockStyle.Bottom
        Me.stsLabel.Text = ""
        Me.StatusStrip1.Items.Add(Me.stsLabel)
        pnlLeft.Controls.Add(Me.trvBudget)
        pnlLeft.Controls.Add(Me.TableLayoutPanel5)
        pnlLeft.Controls.Add(Me.pnlNote)
        pnlLeft.Controls.Add(Me.StatusStrip1)
        Me.imgList.ImageSize = New Size(16, 16)
        Me.imgIcon.ImageSize = New Size(16, 16)
        Me.TransferToolStripMenuItem.Text = "โอนงบประมาณ"
        Me.BorrowToolStripMenuItem.Text = "ยืมงบประมาณ"
        Me.ContextMenuStrip1.Items.AddRange({Me.TransferToolStripMenuItem, Me.BorrowToolStripMenuItem})
        ' Top right: the selected unit's budget and its sub-budgets.
        Dim pnlTop As New Panel With {.Dock = DockStyle.Top, .Height = 250, .Name = "pnlLayoutTop"}
        Me.grbMainBudget.Text = "รายละเอียดงบประมาณ"
        Me.grbMainBudget.Dock = DockStyle.Fill
        Me.TableLayoutPanel3.Dock = DockStyle.Fill
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.AutoScroll = True
        Dim rows()() As Control = {
            New Control() {Me.lblYear, Me.txtYear, Me.lblCode, Me.txtCode},
            New Control() {Me.lblNameTh, Me.txtNameTH, Me.lblNameEng, Me.txtNameENG},
            New Control() {Me.lblStartDate, Me.dtpStart, Me.lblEndDate, Me.dtpEnd},
            New Control() {Me.Label16, Me.dtpLastuse, Me.Label15, Me.txtPatron},
            New Control() {Me.lblAmount, Me.txtAmount, Me.lblBalance, Me.txtBalance},
            New Control() {Me.Label3, Me.txtBalanceTemp, Me.lblApprover, Me.txtApprover},
            New Control() {Me.Label17, Me.lblMoney, Me.ckbTransfer, Nothing}}
        Dim texts() As String = {"ปีงบประมาณ", "รหัส", "ชื่อหน่วยงาน (ไทย)", "ชื่อหน่วยงาน (อังกฤษ)", "วันเริ่มต้น", "วันสิ้นสุด",
                                 "ใช้ได้ถึงวันที่", "ผู้รับผิดชอบ", "งบประมาณ", "คงเหลือ", "คงเหลือ (จอง)", "ผู้อนุมัติ", "งบย่อยรวม"}
        Dim t As Integer = 0
        Me.lblPath.AutoSize = True
        Me.lblPath.Text = ""
        Me.TableLayoutPanel3.Controls.Add(Me.lblPath, 0, 0)
        Me.TableLayoutPanel3.SetColumnSpan(Me.lblPath, 4)
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To 3
                Dim ctl = rows(r)(c)
                If ctl Is Nothing Then Continue For
                If TypeOf ctl Is Label AndAlso ctl IsNot Me.lblMoney Then
                    ctl.Text = texts(t) : t += 1
                    CType(ctl, Label).AutoSize = True
                    ctl.Anchor = AnchorStyles.Left
                ElseIf TypeOf ctl Is TextBox Then
                    ctl.Width = 200
                    CType(ctl, TextBox).ReadOnly = True
                End If
                Me.TableLayoutPanel3.Controls.Add(ctl, c, r + 1)
            Next
        Next
        Me.lblMoney.AutoSize = True
        Me.lblMoney.Anchor = AnchorStyles.Left
        Me.ckbTransfer.Text = "อนุญาตให้โอน/ยืมงบประมาณ"
        Me.ckbTransfer.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.ckbTransfer, 2)
        Me.grbMainBudget.Controls.Add(Me.TableLayoutPanel3)
        Me.grbSubbudget.Text = "งบประมาณย่อย"
        Me.grbSubbudget.Dock = DockStyle.Right
        Me.grbSubbudget.Width = 380
        Me.dgvSubbudget.Dock = DockStyle.Fill
        Me.dgvSubbudget.AllowUserToAddRows = False
        Me.dgvSubbudget.RowHeadersVisible = False
        Me.dgvSubbudget.ReadOnly = True
        Me.dgvSubbudget.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.grbSubbudget.Controls.Add(Me.dgvSubbudget)
        pnlTop.Controls.Add(Me.grbMainBudget)
        pnlTop.Controls.Add(Me.grbSubbudget)
        ' Bottom right: transfers, borrowings and approvals. TabPage3 comes fourth: the constructor
        ' disposes the page at index 3.
        Me.TabControl1.Dock = DockStyle.Fill
        Me.TabPage5.Text = "โอนงบประมาณ"
        Me.TabPage1.Text = "ยืมงบประมาณ"
        Me.TabPage2.Text = "อนุมัติการยืม"
        Me.TabControl1.TabPages.AddRange({Me.TabPage5, Me.TabPage1, Me.TabPage2, Me.TabPage3})
        Dim page As Action(Of TabPage, ToolStrip, ToolStripItem(), Panel, Control(), DataGridView) =
            Sub(tab, strip, items, search, searchControls, grid)
                strip.Dock = DockStyle.Top
                strip.GripStyle = ToolStripGripStyle.Hidden
                For Each i In items
                    If TypeOf i Is ToolStripButton Then i.DisplayStyle = ToolStripItemDisplayStyle.Text
                    strip.Items.Add(i)
                Next
                grid.Dock = DockStyle.Fill
                grid.AllowUserToAddRows = False
                grid.RowHeadersVisible = False
                grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                tab.Controls.Add(grid)
                If search IsNot Nothing Then
                    Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
                    flow.Controls.AddRange(searchControls)
                    search.Dock = DockStyle.Top
                    search.Height = 34
                    search.Visible = False
                    search.Controls.Add(flow)
                    tab.Controls.Add(search)
                End If
                tab.Controls.Add(strip)
            End Sub
        Me.tsbSearch.Text = "ค้นหา"
        Me.tsbNewTransfer.Text = "โอนงบประมาณ"
        Me.tsbPrint.Text = "พิมพ์"
        Me.tsbHelp.Text = "คำอธิบาย"
        Me.Label7.Text = "ตั้งแต่วันที่"
        Me.Label8.Text = "ถึง"
        Me.btnSearch.Text = "ค้นหา"
        For Each l In {Me.Label7, Me.Label8, Me.Label5, Me.Label9}
            l.AutoSize = True
            l.Anchor = AnchorStyles.Left
        Next
        page(Me.TabPage5, Me.ToolStrip1, {Me.tsbNewTransfer, Me.tsbSearch, Me.tsbPrint, Me.tsbHelp}, Me.pnlSearch,
             {Me.Label7, Me.dtpFrom, Me.Label8, Me.dtpTo, Me.txtSearch1, Me.btnSearch}, Me.dgvBudget)
        Me.ToolStripButton1.Text = "ค้นหา"
        Me.tsbNewLend.Text = "ยืมงบประมาณ"
        Me.ToolStripButton3.Text = "พิมพ์"
        Me.tsbPay.Text = "ชำระคืน"
        Me.tsbHelp2.Text = "คำอธิบาย"
        Me.Label5.Text = "ตั้งแต่วันที่"
        Me.Label9.Text = "ถึง"
        Me.Button1.Text = "ค้นหา"
        page(Me.TabPage1, Me.ToolStrip3, {Me.tsbNewLend, Me.ToolStripButton1, Me.ToolStripButton3, Me.tsbPay, Me.tsbHelp2}, Me.pnlSearch2,
             {Me.Label5, Me.DateTimePicker1, Me.Label9, Me.DateTimePicker2, Me.txtSearch2, Me.Button1}, Me.dgvLend)
        Me.tsbAPV.Text = "อนุมัติ"
        page(Me.TabPage2, Me.ToolStrip4, {Me.tsbAPV}, Nothing, Nothing, Me.dgvAPV)
        Me.Panel3.Dock = DockStyle.Fill
        Me.Panel3.Controls.Add(Me.TabControl1)
        Me.Panel3.Controls.Add(pnlTop)
        ' Grid columns, in the index order the handlers read (check box, running number, data, file
        ' icon); a column that binds a query field names it.
        Dim c_dgvSubbudget_0 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ColSubNo"}
        c_dgvSubbudget_0.HeaderText = "ลำดับ"
        Me.dgvSubbudget.Columns.Add(c_dgvSubbudget_0)
        Dim c_dgvSubbudget_1 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ColSubunitnamethai"}
        c_dgvSubbudget_1.DataPropertyName = "unitnamethai"
        c_dgvSubbudget_1.HeaderText = "หน่วยงาน"
        Me.dgvSubbudget.Columns.Add(c_dgvSubbudget_1)
        Dim c_dgvSubbudget_2 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ColSubunitcode"}
        c_dgvSubbudget_2.DataPropertyName = "unitcode"
        c_dgvSubbudget_2.HeaderText = "รหัส"
        Me.dgvSubbudget.Columns.Add(c_dgvSubbudget_2)
        Dim c_dgvSubbudget_3 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ColSubamount"}
        c_dgvSubbudget_3.DataPropertyName = "amount"
        c_dgvSubbudget_3.HeaderText = "งบประมาณ"
        Me.dgvSubbudget.Columns.Add(c_dgvSubbudget_3)
        Dim c_dgvSubbudget_4 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ColSubbalance"}
        c_dgvSubbudget_4.DataPropertyName = "balance"
        c_dgvSubbudget_4.HeaderText = "คงเหลือ"
        Me.dgvSubbudget.Columns.Add(c_dgvSubbudget_4)
        Me.dgvSubbudget.AutoGenerateColumns = False
        Me.ColTcheck.HeaderText = ""
        Me.ColTcheck.Width = 30
        Me.ColTcheck.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvBudget.Columns.Add(Me.ColTcheck)
        Me.ColNo2.HeaderText = "ลำดับ"
        Me.dgvBudget.Columns.Add(Me.ColNo2)
        Me.ColDOC.HeaderText = "เลขที่เอกสาร"
        Me.dgvBudget.Columns.Add(Me.ColDOC)
        Me.Colactdate.HeaderText = "วันที่"
        Me.dgvBudget.Columns.Add(Me.Colactdate)
        Me.Colbalancestart.HeaderText = "ยอดตั้งต้น"
        Me.dgvBudget.Columns.Add(Me.Colbalancestart)
        Me.Colnote.HeaderText = "หมายเหตุ"
        Me.dgvBudget.Columns.Add(Me.Colnote)
        Me.Colrealamount.HeaderText = "จำนวนเงิน"
        Me.dgvBudget.Columns.Add(Me.Colrealamount)
        Me.Colrealbalance.HeaderText = "คงเหลือ"
        Me.dgvBudget.Columns.Add(Me.Colrealbalance)
        Me.Coltempamount.HeaderText = "จำนวนเงิน (จอง)"
        Me.dgvBudget.Columns.Add(Me.Coltempamount)
        Me.Coltempbalance.HeaderText = "คงเหลือ (จอง)"
        Me.dgvBudget.Columns.Add(Me.Coltempbalance)
        Me.Colfiledoc1.HeaderText = ""
        Me.Colfiledoc1.Visible = False
        Me.dgvBudget.Columns.Add(Me.Colfiledoc1)
        Me.Colfile1.Image = My.Resources.GridEdit16
        Me.Colfile1.Width = 30
        Me.Colfile1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.Colfile1.HeaderText = ""
        Me.dgvBudget.Columns.Add(Me.Colfile1)
        Me.ColBcheck.HeaderText = ""
        Me.ColBcheck.Width = 30
        Me.ColBcheck.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvLend.Columns.Add(Me.ColBcheck)
        Me.DataGridViewTextBoxColumn3.HeaderText = "ลำดับ"
        Me.dgvLend.Columns.Add(Me.DataGridViewTextBoxColumn3)
        Me.ColDOC2.HeaderText = "เลขที่เอกสาร"
        Me.dgvLend.Columns.Add(Me.ColDOC2)
        Me.DataGridViewTextBoxColumn4.HeaderText = "วันที่"
        Me.dgvLend.Columns.Add(Me.DataGridViewTextBoxColumn4)
        Me.Colbalancestart2.HeaderText = "ยอดตั้งต้น"
        Me.dgvLend.Columns.Add(Me.Colbalancestart2)
        Me.DataGridViewTextBoxColumn9.HeaderText = "หมายเหตุ"
        Me.dgvLend.Columns.Add(Me.DataGridViewTextBoxColumn9)
        Me.collendamount.HeaderText = "จำนวนเงิน"
        Me.dgvLend.Columns.Add(Me.collendamount)
        Me.DataGridViewTextBoxColumn11.HeaderText = "คงเหลือ"
        Me.dgvLend.Columns.Add(Me.DataGridViewTextBoxColumn11)
        Me.DataGridViewTextBoxColumn12.HeaderText = "จำนวนเงิน (จอง)"
        Me.dgvLend.Columns.Add(Me.DataGridViewTextBoxColumn12)
        Me.DataGridViewTextBoxColumn13.HeaderText = "คงเหลือ (จอง)"
        Me.dgvLend.Columns.Add(Me.DataGridViewTextBoxColumn13)
        Me.Colpayflag.HeaderText = "สถานะการคืน"
        Me.Colpayflag.Visible = False
        Me.dgvLend.Columns.Add(Me.Colpayflag)
        Me.ColTSTYPEID.HeaderText = ""
        Me.ColTSTYPEID.Visible = False
        Me.dgvLend.Columns.Add(Me.ColTSTYPEID)
        Me.Colfiledoc2.HeaderText = ""
        Me.Colfiledoc2.Visible = False
        Me.dgvLend.Columns.Add(Me.Colfiledoc2)
        Me.Colfile2.Image = My.Resources.GridEdit16
        Me.Colfile2.Width = 30
        Me.Colfile2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.Colfile2.HeaderText = ""
        Me.dgvLend.Columns.Add(Me.Colfile2)
        Dim c_dgvAPV_0 As New System.Windows.Forms.DataGridViewCheckBoxColumn With {.Name = "ColAPVcheck"}
        c_dgvAPV_0.HeaderText = ""
        c_dgvAPV_0.Width = 30
        c_dgvAPV_0.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvAPV.Columns.Add(c_dgvAPV_0)
        Dim c_dgvAPV_1 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ColAPVNo"}
        c_dgvAPV_1.HeaderText = "ลำดับ"
        Me.dgvAPV.Columns.Add(c_dgvAPV_1)
        Dim c_dgvAPV_2 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colborcode"}
        c_dgvAPV_2.DataPropertyName = "borcode"
        c_dgvAPV_2.HeaderText = "เลขที่"
        Me.dgvAPV.Columns.Add(c_dgvAPV_2)
        Dim c_dgvAPV_3 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Coluborrower"}
        c_dgvAPV_3.DataPropertyName = "uborrower"
        c_dgvAPV_3.HeaderText = "ผู้ยืม"
        Me.dgvAPV.Columns.Add(c_dgvAPV_3)
        Dim c_dgvAPV_4 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colulender"}
        c_dgvAPV_4.DataPropertyName = "ulender"
        c_dgvAPV_4.HeaderText = "ผู้ให้ยืม"
        Me.dgvAPV.Columns.Add(c_dgvAPV_4)
        Dim c_dgvAPV_5 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colboramount"}
        c_dgvAPV_5.DataPropertyName = "boramount"
        c_dgvAPV_5.HeaderText = "จำนวนเงิน"
        Me.dgvAPV.Columns.Add(c_dgvAPV_5)
        Dim c_dgvAPV_6 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colbordate"}
        c_dgvAPV_6.DataPropertyName = "bordate"
        c_dgvAPV_6.HeaderText = "วันที่"
        Me.dgvAPV.Columns.Add(c_dgvAPV_6)
        Dim c_dgvAPV_7 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colstatus"}
        c_dgvAPV_7.DataPropertyName = "status"
        c_dgvAPV_7.HeaderText = "สถานะ"
        Me.dgvAPV.Columns.Add(c_dgvAPV_7)
        Dim c_dgvAPV_8 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colborrower"}
        c_dgvAPV_8.DataPropertyName = "borrower"
        c_dgvAPV_8.HeaderText = ""
        c_dgvAPV_8.Visible = False
        Me.dgvAPV.Columns.Add(c_dgvAPV_8)
        Dim c_dgvAPV_9 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Collender"}
        c_dgvAPV_9.DataPropertyName = "lender"
        c_dgvAPV_9.HeaderText = ""
        c_dgvAPV_9.Visible = False
        Me.dgvAPV.Columns.Add(c_dgvAPV_9)
        Dim c_dgvAPV_10 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colborid"}
        c_dgvAPV_10.DataPropertyName = "borid"
        c_dgvAPV_10.HeaderText = ""
        c_dgvAPV_10.Visible = False
        Me.dgvAPV.Columns.Add(c_dgvAPV_10)
        Dim c_dgvAPV_11 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colbortype"}
        c_dgvAPV_11.DataPropertyName = "bortype"
        c_dgvAPV_11.HeaderText = ""
        c_dgvAPV_11.Visible = False
        Me.dgvAPV.Columns.Add(c_dgvAPV_11)
        Dim c_dgvAPV_12 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colbortime"}
        c_dgvAPV_12.DataPropertyName = "bortime"
        c_dgvAPV_12.HeaderText = ""
        c_dgvAPV_12.Visible = False
        Me.dgvAPV.Columns.Add(c_dgvAPV_12)
        Dim c_dgvAPV_13 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colofficerid"}
        c_dgvAPV_13.DataPropertyName = "officerid"
        c_dgvAPV_13.HeaderText = ""
        c_dgvAPV_13.Visible = False
        Me.dgvAPV.Columns.Add(c_dgvAPV_13)
        Dim c_dgvAPV_14 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colborstatus"}
        c_dgvAPV_14.DataPropertyName = "borstatus"
        c_dgvAPV_14.HeaderText = ""
        c_dgvAPV_14.Visible = False
        Me.dgvAPV.Columns.Add(c_dgvAPV_14)
        Dim c_dgvAPV_15 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Colpayflag"}
        c_dgvAPV_15.DataPropertyName = "payflag"
        c_dgvAPV_15.HeaderText = ""
        c_dgvAPV_15.Visible = False
        Me.dgvAPV.Columns.Add(c_dgvAPV_15)
        Me.dgvAPV.AutoGenerateColumns = False
        pnlBackground.Controls.Add(Me.Panel3)
        pnlBackground.Controls.Add(pnlLeft)
        Me.ClientSize = New Size(1100, 700)
        Me.Text = "ยืมและโอนงบประมาณ"
    End Sub
End Class
