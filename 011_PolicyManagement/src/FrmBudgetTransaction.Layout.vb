''' <summary>
''' The layout of FrmBudgetTransaction, whose designer pieces hold only its fields: the tab pages in
''' their tab controls, each page's controls flowing in the order they were declared, tool strip
''' items in their strips, grid columns in the grid the code reads them from.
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
        Dim flows As New Dictionary(Of Control, FlowLayoutPanel)
        Dim place As Action(Of Control, Control, Boolean) = Sub(host, c, breakAfter)
                                                              If Not flows.ContainsKey(host) Then
                                                                  flows(host) = New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .WrapContents = True}
                                                                  host.Controls.Add(flows(host))
                                                              End If
                                                              flows(host).Controls.Add(c)
                                                              flows(host).SetFlowBreak(c, breakAfter)
                                                          End Sub
        Dim pnlLeft As New Panel With {.Dock = DockStyle.Left, .Width = 340, .Name = "pnlLayoutLeft"}
        Me.dgvSubbudget.Size = New Size(300, 280)
        Me.dgvSubbudget.AllowUserToAddRows = False
        Me.dgvSubbudget.RowHeadersVisible = False
        Me.dgvSubbudget.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        place(pnlLeft, Me.dgvSubbudget, True)
        Me.trvBudget.Size = New Size(300, 360)
        place(pnlLeft, Me.trvBudget, True)
        Me.btnFirst.Text = "First"
        Me.btnFirst.AutoSize = True
        place(pnlLeft, Me.btnFirst, True)
        Me.txtYearNav.Width = 220
        place(pnlLeft, Me.txtYearNav, True)
        Me.btnPrev.Text = "Prev"
        Me.btnPrev.AutoSize = True
        place(pnlLeft, Me.btnPrev, True)
        Me.btnNext.Text = "Next"
        Me.btnNext.AutoSize = True
        place(pnlLeft, Me.btnNext, True)
        Me.btnLast.Text = "Last"
        Me.btnLast.AutoSize = True
        place(pnlLeft, Me.btnLast, True)
        Me.lblYearNav.Text = "Year Nav"
        Me.lblYearNav.AutoSize = True
        place(pnlLeft, Me.lblYearNav, False)
        Me.tsbSubbudget.Dock = DockStyle.Top
        pnlLeft.Controls.Add(Me.tsbSubbudget)
        Me.tsbAddSubbudget.Text = "Add Subbudget"
        Me.tsbAddSubbudget.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.tsbSubbudget.Items.Add(Me.tsbAddSubbudget)
        Me.imgList.ImageSize = New Size(16, 16)
        For i As Integer = 0 To 5 : Me.imgList.Images.Add(New Bitmap(16, 16)) : Next
        Me.StatusStrip1.Dock = DockStyle.Bottom
        pnlLeft.Controls.Add(Me.StatusStrip1)
        Me.stsLabel.Text = "sts Label"
        Me.StatusStrip1.Items.Add(Me.stsLabel)
        Me.TransferToolStripMenuItem.Text = "Transfer Tool Strip Menu Item"
        Me.ContextMenuStrip1.Items.Add(Me.TransferToolStripMenuItem)
        Me.BorrowToolStripMenuItem.Text = "Borrow Tool Strip Menu Item"
        Me.ContextMenuStrip1.Items.Add(Me.BorrowToolStripMenuItem)
        Me.Label2.Text = "Combo Box 2"
        Me.Label2.AutoSize = True
        place(pnlLeft, Me.Label2, False)
        Me.ToolStrip2.Dock = DockStyle.Top
        pnlLeft.Controls.Add(Me.ToolStrip2)
        Me.tsbSend.Text = "Send"
        Me.tsbSend.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip2.Items.Add(Me.tsbSend)
        Me.tsbLend.Text = "Lend"
        Me.tsbLend.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip2.Items.Add(Me.tsbLend)
        Me.tsbTransfer.Text = "Transfer"
        Me.tsbTransfer.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip2.Items.Add(Me.tsbTransfer)
        Me.TabControl1.Size = New Size(900, 480)
        Me.TabControl1.Dock = DockStyle.Fill
        Me.TabPage3.Text = "Page 3"
        Me.TabControl1.TabPages.Add(Me.TabPage3)
        Me.TabPage5.Text = "Page 5"
        Me.TabControl1.TabPages.Add(Me.TabPage5)
        Me.ToolStrip1.Dock = DockStyle.Top
        Me.TabPage5.Controls.Add(Me.ToolStrip1)
        Me.tsbSearch.Text = "Search"
        Me.tsbSearch.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip1.Items.Add(Me.tsbSearch)
        Me.tsbNewTransfer.Text = "New Transfer"
        Me.tsbNewTransfer.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip1.Items.Add(Me.tsbNewTransfer)
        Me.tsbPrint.Text = "Print"
        Me.tsbPrint.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip1.Items.Add(Me.tsbPrint)
        Me.TabPage1.Text = "Page 1"
        Me.TabControl1.TabPages.Add(Me.TabPage1)
        Me.ToolStrip3.Dock = DockStyle.Top
        Me.TabPage1.Controls.Add(Me.ToolStrip3)
        Me.ToolStripButton1.Text = "Tool Strip Button 1"
        Me.ToolStripButton1.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip3.Items.Add(Me.ToolStripButton1)
        Me.tsbNewLend.Text = "New Lend"
        Me.tsbNewLend.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip3.Items.Add(Me.tsbNewLend)
        Me.ToolStripButton3.Text = "Tool Strip Button 3"
        Me.ToolStripButton3.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip3.Items.Add(Me.ToolStripButton3)
        Me.TabPage2.Text = "Page 2"
        Me.TabControl1.TabPages.Add(Me.TabPage2)
        Me.dgvBudget.Size = New Size(900, 280)
        Me.dgvBudget.AllowUserToAddRows = False
        Me.dgvBudget.RowHeadersVisible = False
        Me.dgvBudget.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        place(Me.TabPage2, Me.dgvBudget, True)
        Me.dgvLend.Size = New Size(900, 280)
        Me.dgvLend.AllowUserToAddRows = False
        Me.dgvLend.RowHeadersVisible = False
        Me.dgvLend.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        place(Me.TabPage2, Me.dgvLend, True)
        Me.dgvAPV.Size = New Size(900, 280)
        Me.dgvAPV.AllowUserToAddRows = False
        Me.dgvAPV.RowHeadersVisible = False
        Me.dgvAPV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        place(Me.TabPage2, Me.dgvAPV, True)
        Me.ToolStrip4.Dock = DockStyle.Top
        Me.TabPage2.Controls.Add(Me.ToolStrip4)
        Me.ToolStripButton5.Text = "Tool Strip Button 5"
        Me.ToolStripButton5.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip4.Items.Add(Me.ToolStripButton5)
        Me.Label6.Text = "Combo Box 2"
        Me.Label6.AutoSize = True
        place(Me.TabPage2, Me.Label6, False)
        Me.ComboBox2.Width = 220
        place(Me.TabPage2, Me.ComboBox2, True)
        Me.TextBox2.Width = 220
        place(Me.TabPage2, Me.TextBox2, True)
        Me.Button2.Text = "Button 2"
        Me.Button2.AutoSize = True
        place(Me.TabPage2, Me.Button2, True)
        place(Me.TabPage2, Me.dtpFrom, True)
        Me.Label8.Text = "To"
        Me.Label8.AutoSize = True
        place(Me.TabPage2, Me.Label8, False)
        Me.Label9.Text = "To"
        Me.Label9.AutoSize = True
        place(Me.TabPage2, Me.Label9, False)
        place(Me.TabPage2, Me.dtpTo, True)
        Me.Label7.Text = "Date Time Picker 1"
        Me.Label7.AutoSize = True
        place(Me.TabPage2, Me.Label7, False)
        place(Me.TabPage2, Me.DateTimePicker1, True)
        Me.Label5.Text = "Date Time Picker 2"
        Me.Label5.AutoSize = True
        place(Me.TabPage2, Me.Label5, False)
        Me.Button1.Text = "Button 1"
        Me.Button1.AutoSize = True
        place(Me.TabPage2, Me.Button1, True)
        Me.Label10.Text = "Date Time Picker 2"
        Me.Label10.AutoSize = True
        place(Me.TabPage2, Me.Label10, False)
        place(Me.TabPage2, Me.DateTimePicker2, True)
        Me.Label11.Text = "Balance"
        Me.Label11.AutoSize = True
        place(Me.TabPage2, Me.Label11, False)
        Me.tsbAPV.Text = "APV"
        Me.tsbAPV.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip4.Items.Add(Me.tsbAPV)
        Me.tsbPay.Text = "Pay"
        Me.tsbPay.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip4.Items.Add(Me.tsbPay)
        Me.Colcheck1.HeaderText = "Colcheck 1"
        Me.dgvAPV.Columns.Add(Me.Colcheck1)
        Me.DataGridViewTextBoxColumn15.HeaderText = "Data Grid View Text Box Column 15"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn15)
        Me.DataGridViewTextBoxColumn26.HeaderText = "Data Grid View Text Box Column 26"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn26)
        Me.ToolStrip4.Items.Add(Me.ToolStripSeparator1)
        Me.ToolStrip4.Items.Add(Me.ToolStripSeparator2)
        Me.imgIcon.ImageSize = New Size(16, 16)
        For i As Integer = 0 To 5 : Me.imgIcon.Images.Add(New Bitmap(16, 16)) : Next
        Me.tsbHelp.Text = "Help"
        Me.tsbHelp.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip4.Items.Add(Me.tsbHelp)
        Me.tsbHelp2.Text = "Help 2"
        Me.tsbHelp2.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStrip4.Items.Add(Me.tsbHelp2)
        Me.ColNo.HeaderText = "No"
        Me.ColNo.DataPropertyName = "no"
        Me.dgvAPV.Columns.Add(Me.ColNo)
        Me.Colunitnamethai.HeaderText = "Colunitnamethai"
        Me.Colunitnamethai.DataPropertyName = "unitnamethai"
        Me.dgvAPV.Columns.Add(Me.Colunitnamethai)
        Me.Colunitcode.HeaderText = "Colunitcode"
        Me.Colunitcode.DataPropertyName = "unitcode"
        Me.dgvAPV.Columns.Add(Me.Colunitcode)
        Me.ColAmount.HeaderText = "Amount"
        Me.ColAmount.DataPropertyName = "amount"
        Me.dgvAPV.Columns.Add(Me.ColAmount)
        Me.Colunitnameeng.HeaderText = "Colunitnameeng"
        Me.Colunitnameeng.DataPropertyName = "unitnameeng"
        Me.dgvAPV.Columns.Add(Me.Colunitnameeng)
        Me.Colparentunit.HeaderText = "Colparentunit"
        Me.Colparentunit.DataPropertyName = "parentunit"
        Me.dgvAPV.Columns.Add(Me.Colparentunit)
        Me.ColBUDGETID.HeaderText = "BUDGETID"
        Me.ColBUDGETID.DataPropertyName = "budgetid"
        Me.dgvAPV.Columns.Add(Me.ColBUDGETID)
        Me.Colstartdate.HeaderText = "Colstartdate"
        Me.Colstartdate.DataPropertyName = "startdate"
        Me.dgvAPV.Columns.Add(Me.Colstartdate)
        Me.Colenddate.HeaderText = "Colenddate"
        Me.Colenddate.DataPropertyName = "enddate"
        Me.dgvAPV.Columns.Add(Me.Colenddate)
        Me.Colbalance.HeaderText = "Colbalance"
        Me.Colbalance.DataPropertyName = "balance"
        Me.dgvAPV.Columns.Add(Me.Colbalance)
        Me.Collastupdate.HeaderText = "Collastupdate"
        Me.Collastupdate.DataPropertyName = "lastupdate"
        Me.dgvAPV.Columns.Add(Me.Collastupdate)
        Me.Colyear.HeaderText = "Colyear"
        Me.Colyear.DataPropertyName = "year"
        Me.dgvAPV.Columns.Add(Me.Colyear)
        Me.Colstatus.HeaderText = "Colstatus"
        Me.Colstatus.DataPropertyName = "status"
        Me.dgvAPV.Columns.Add(Me.Colstatus)
        Me.Colcode.HeaderText = "Colcode"
        Me.Colcode.DataPropertyName = "code"
        Me.dgvAPV.Columns.Add(Me.Colcode)
        Me.Coluserid.HeaderText = "Coluserid"
        Me.Coluserid.DataPropertyName = "userid"
        Me.dgvAPV.Columns.Add(Me.Coluserid)
        Me.Colresponsibilityunit.HeaderText = "Colresponsibilityunit"
        Me.Colresponsibilityunit.DataPropertyName = "responsibilityunit"
        Me.dgvAPV.Columns.Add(Me.Colresponsibilityunit)
        Me.Colunitid.HeaderText = "Colunitid"
        Me.Colunitid.DataPropertyName = "unitid"
        Me.dgvAPV.Columns.Add(Me.Colunitid)
        Me.Collendflag.HeaderText = "Collendflag"
        Me.Collendflag.DataPropertyName = "lendflag"
        Me.dgvAPV.Columns.Add(Me.Collendflag)
        Me.Coltransferflag.HeaderText = "Coltransferflag"
        Me.Coltransferflag.DataPropertyName = "transferflag"
        Me.dgvAPV.Columns.Add(Me.Coltransferflag)
        Me.trvNote.Size = New Size(300, 360)
        place(Me.TabPage2, Me.trvNote, True)
        Me.Label12.Text = "Balance"
        Me.Label12.AutoSize = True
        place(Me.TabPage2, Me.Label12, False)
        Me.DataGridViewImageColumn1.HeaderText = "Data Grid View Image Column 1"
        Me.dgvAPV.Columns.Add(Me.DataGridViewImageColumn1)
        Me.DataGridViewImageColumn2.HeaderText = "Data Grid View Image Column 2"
        Me.dgvAPV.Columns.Add(Me.DataGridViewImageColumn2)
        Me.Label4.Text = "Balance"
        Me.Label4.AutoSize = True
        place(Me.TabPage2, Me.Label4, False)
        Me.lblAmount.Text = "Amount"
        Me.lblAmount.AutoSize = True
        place(Me.TabPage2, Me.lblAmount, False)
        Me.txtBalance.Width = 220
        place(Me.TabPage2, Me.txtBalance, True)
        Me.txtAmount.Width = 220
        place(Me.TabPage2, Me.txtAmount, True)
        Me.lblBalance.Text = "Balance"
        Me.lblBalance.AutoSize = True
        place(Me.TabPage2, Me.lblBalance, False)
        Me.Label1.Text = "Approver"
        Me.Label1.AutoSize = True
        place(Me.TabPage2, Me.Label1, False)
        Me.lblApprover.Text = "Approver"
        Me.lblApprover.AutoSize = True
        place(Me.TabPage2, Me.lblApprover, False)
        Me.txtApprover.Width = 220
        place(Me.TabPage2, Me.txtApprover, True)
        Me.txtBalanceTemp.Width = 220
        place(Me.TabPage2, Me.txtBalanceTemp, True)
        Me.Label3.Text = "Search 1"
        Me.Label3.AutoSize = True
        place(Me.TabPage2, Me.Label3, False)
        Me.Label13.Text = "Search 1"
        Me.Label13.AutoSize = True
        place(Me.TabPage2, Me.Label13, False)
        Me.btnSearch.Text = "Search"
        Me.btnSearch.AutoSize = True
        place(Me.TabPage2, Me.btnSearch, True)
        Me.txtSearch1.Width = 220
        place(Me.TabPage2, Me.txtSearch1, True)
        Me.txtSearch2.Width = 220
        place(Me.TabPage2, Me.txtSearch2, True)
        Me.Colborid.HeaderText = "Colborid"
        Me.Colborid.DataPropertyName = "borid"
        Me.dgvAPV.Columns.Add(Me.Colborid)
        Me.DataGridViewTextBoxColumn16.HeaderText = "Data Grid View Text Box Column 16"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn16)
        Me.DataGridViewTextBoxColumn17.HeaderText = "Data Grid View Text Box Column 17"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn17)
        Me.Colboramount.HeaderText = "Colboramount"
        Me.Colboramount.DataPropertyName = "boramount"
        Me.dgvAPV.Columns.Add(Me.Colboramount)
        Me.Colborrower.HeaderText = "Colborrower"
        Me.Colborrower.DataPropertyName = "borrower"
        Me.dgvAPV.Columns.Add(Me.Colborrower)
        Me.Collender.HeaderText = "Collender"
        Me.Collender.DataPropertyName = "lender"
        Me.dgvAPV.Columns.Add(Me.Collender)
        Me.Colborstatus.HeaderText = "Colborstatus"
        Me.Colborstatus.DataPropertyName = "borstatus"
        Me.dgvAPV.Columns.Add(Me.Colborstatus)
        Me.Colbortype.HeaderText = "Colbortype"
        Me.Colbortype.DataPropertyName = "bortype"
        Me.dgvAPV.Columns.Add(Me.Colbortype)
        Me.Coluborrower.HeaderText = "Coluborrower"
        Me.Coluborrower.DataPropertyName = "uborrower"
        Me.dgvAPV.Columns.Add(Me.Coluborrower)
        Me.Colulender.HeaderText = "Colulender"
        Me.Colulender.DataPropertyName = "ulender"
        Me.dgvAPV.Columns.Add(Me.Colulender)
        Me.Colpayflag2.HeaderText = "Colpayflag 2"
        Me.Colpayflag2.DataPropertyName = "payflag2"
        Me.dgvAPV.Columns.Add(Me.Colpayflag2)
        Me.Colbstatus.HeaderText = "Colbstatus"
        Me.Colbstatus.DataPropertyName = "bstatus"
        Me.dgvAPV.Columns.Add(Me.Colbstatus)
        Me.Colborcode.HeaderText = "Colborcode"
        Me.dgvAPV.Columns.Add(Me.Colborcode)
        Me.Label15.Text = "Patron"
        Me.Label15.AutoSize = True
        place(Me.TabPage2, Me.Label15, False)
        Me.txtPatron.Width = 220
        place(Me.TabPage2, Me.txtPatron, True)
        place(Me.TabPage2, Me.dtpStart, True)
        Me.txtYear.Width = 220
        place(Me.TabPage2, Me.txtYear, True)
        Me.lblPath.Text = "Path"
        Me.lblPath.AutoSize = True
        place(Me.TabPage2, Me.lblPath, False)
        Me.lblEndDate.Text = "End Date"
        Me.lblEndDate.AutoSize = True
        place(Me.TabPage2, Me.lblEndDate, False)
        place(Me.TabPage2, Me.dtpEnd, True)
        Me.lblYear.Text = "Year"
        Me.lblYear.AutoSize = True
        place(Me.TabPage2, Me.lblYear, False)
        Me.Label16.Text = "Use Flag"
        Me.Label16.AutoSize = True
        place(Me.TabPage2, Me.Label16, False)
        Me.ckbUseFlag.Text = "Use Flag"
        Me.ckbUseFlag.AutoSize = True
        place(Me.TabPage2, Me.ckbUseFlag, True)
        Me.lblStartDate.Text = "Start Date"
        Me.lblStartDate.AutoSize = True
        place(Me.TabPage2, Me.lblStartDate, False)
        Me.Label17.Text = "Code"
        Me.Label17.AutoSize = True
        place(Me.TabPage2, Me.Label17, False)
        Me.lblNameTh.Text = "Name Th"
        Me.lblNameTh.AutoSize = True
        place(Me.TabPage2, Me.lblNameTh, False)
        Me.lblNameEng.Text = "Name Eng"
        Me.lblNameEng.AutoSize = True
        place(Me.TabPage2, Me.lblNameEng, False)
        Me.txtCode.Width = 220
        place(Me.TabPage2, Me.txtCode, True)
        Me.txtNameENG.Width = 220
        place(Me.TabPage2, Me.txtNameENG, True)
        Me.txtNameTH.Width = 220
        place(Me.TabPage2, Me.txtNameTH, True)
        Me.lblCode.Text = "Code"
        Me.lblCode.AutoSize = True
        place(Me.TabPage2, Me.lblCode, False)
        place(Me.TabPage2, Me.dtpLastuse, True)
        Me.lblMoney.Text = "Money"
        Me.lblMoney.AutoSize = True
        place(Me.TabPage2, Me.lblMoney, False)
        Me.btnSearchPatron.Text = "Search Patron"
        Me.btnSearchPatron.AutoSize = True
        place(Me.TabPage2, Me.btnSearchPatron, True)
        Me.Label14.Text = "Transfer"
        Me.Label14.AutoSize = True
        place(Me.TabPage2, Me.Label14, False)
        Me.lblLend.Text = "Lend"
        Me.lblLend.AutoSize = True
        place(Me.TabPage2, Me.lblLend, False)
        Me.ckbTransfer.Text = "Transfer"
        Me.ckbTransfer.AutoSize = True
        place(Me.TabPage2, Me.ckbTransfer, True)
        Me.btnSearchPatron2.Text = "Search Patron 2"
        Me.btnSearchPatron2.AutoSize = True
        place(Me.TabPage2, Me.btnSearchPatron2, True)
        Me.ColTcheck.HeaderText = "Tcheck"
        Me.dgvBudget.Columns.Add(Me.ColTcheck)
        Me.ColNo2.HeaderText = "No 2"
        Me.ColNo2.DataPropertyName = "no2"
        Me.dgvAPV.Columns.Add(Me.ColNo2)
        Me.ColDOC.HeaderText = "DOC"
        Me.ColDOC.DataPropertyName = "doc"
        Me.dgvBudget.Columns.Add(Me.ColDOC)
        Me.Colactdate.HeaderText = "Colactdate"
        Me.Colactdate.DataPropertyName = "actdate"
        Me.dgvAPV.Columns.Add(Me.Colactdate)
        Me.Colbalancestart.HeaderText = "Colbalancestart"
        Me.Colbalancestart.DataPropertyName = "balancestart"
        Me.dgvAPV.Columns.Add(Me.Colbalancestart)
        Me.Colnote.HeaderText = "Colnote"
        Me.Colnote.DataPropertyName = "note"
        Me.dgvAPV.Columns.Add(Me.Colnote)
        Me.Colrealamount.HeaderText = "Colrealamount"
        Me.Colrealamount.DataPropertyName = "realamount"
        Me.dgvAPV.Columns.Add(Me.Colrealamount)
        Me.Colrealbalance.HeaderText = "Colrealbalance"
        Me.Colrealbalance.DataPropertyName = "realbalance"
        Me.dgvAPV.Columns.Add(Me.Colrealbalance)
        Me.Coltempamount.HeaderText = "Coltempamount"
        Me.Coltempamount.DataPropertyName = "tempamount"
        Me.dgvAPV.Columns.Add(Me.Coltempamount)
        Me.Coltempbalance.HeaderText = "Coltempbalance"
        Me.Coltempbalance.DataPropertyName = "tempbalance"
        Me.dgvAPV.Columns.Add(Me.Coltempbalance)
        Me.Colfiledoc1.HeaderText = "Colfiledoc 1"
        Me.Colfiledoc1.DataPropertyName = "filedoc1"
        Me.dgvBudget.Columns.Add(Me.Colfiledoc1)
        Me.Colfile1.HeaderText = "Colfile 1"
        Me.dgvBudget.Columns.Add(Me.Colfile1)
        Me.ColBcheck.HeaderText = "Bcheck"
        Me.dgvLend.Columns.Add(Me.ColBcheck)
        Me.DataGridViewTextBoxColumn3.HeaderText = "Data Grid View Text Box Column 3"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn3)
        Me.ColDOC2.HeaderText = "DOC2"
        Me.ColDOC2.DataPropertyName = "doc2"
        Me.dgvLend.Columns.Add(Me.ColDOC2)
        Me.DataGridViewTextBoxColumn4.HeaderText = "Data Grid View Text Box Column 4"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn4)
        Me.Colbalancestart2.HeaderText = "Colbalancestart 2"
        Me.Colbalancestart2.DataPropertyName = "balancestart2"
        Me.dgvAPV.Columns.Add(Me.Colbalancestart2)
        Me.DataGridViewTextBoxColumn9.HeaderText = "Data Grid View Text Box Column 9"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn9)
        Me.collendamount.HeaderText = "collendamount"
        Me.collendamount.DataPropertyName = "lendamount"
        Me.dgvLend.Columns.Add(Me.collendamount)
        Me.DataGridViewTextBoxColumn11.HeaderText = "Data Grid View Text Box Column 11"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn11)
        Me.DataGridViewTextBoxColumn12.HeaderText = "Data Grid View Text Box Column 12"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn12)
        Me.DataGridViewTextBoxColumn13.HeaderText = "Data Grid View Text Box Column 13"
        Me.dgvAPV.Columns.Add(Me.DataGridViewTextBoxColumn13)
        Me.Colpayflag.HeaderText = "Colpayflag"
        Me.Colpayflag.DataPropertyName = "payflag"
        Me.dgvAPV.Columns.Add(Me.Colpayflag)
        Me.ColTSTYPEID.HeaderText = "TSTYPEID"
        Me.ColTSTYPEID.DataPropertyName = "tstypeid"
        Me.dgvLend.Columns.Add(Me.ColTSTYPEID)
        Me.Colfiledoc2.HeaderText = "Colfiledoc 2"
        Me.Colfiledoc2.DataPropertyName = "filedoc2"
        Me.dgvLend.Columns.Add(Me.Colfiledoc2)
        Me.Colfile2.HeaderText = "Colfile 2"
        Me.dgvLend.Columns.Add(Me.Colfile2)
        pnlBackground.Controls.Add(Me.TabControl1)
        pnlBackground.Controls.Add(pnlLeft)
        Me.ClientSize = New Size(1100, 700)
    End Sub
End Class
