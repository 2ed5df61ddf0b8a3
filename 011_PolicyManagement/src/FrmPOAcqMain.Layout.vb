''' <summary>
''' The layout of FrmPOAcqMain, whose designer pieces hold only its fields: the tab pages in
''' their tab controls in the order the tab handlers read them, each page's lists, forms and tool
''' strips where its handlers look for them, grid columns in the grid the code reads them from.
''' </summary>
Partial Class FrmPOAcqMain
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TCPOACQMain = New System.Windows.Forms.TabControl()
        Me.TCPOACQMain.Name = "TCPOACQMain"
        Me.TpMatType = New System.Windows.Forms.TabPage()
        Me.TpMatType.Name = "TpMatType"
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.ChbACQItem = New System.Windows.Forms.CheckBox()
        Me.ChbACQItem.Name = "ChbACQItem"
        Me.dgvUnSelectMattype = New System.Windows.Forms.DataGridView()
        Me.dgvUnSelectMattype.Name = "dgvUnSelectMattype"
        Me.btnDeSelect = New System.Windows.Forms.Button()
        Me.btnDeSelect.Name = "btnDeSelect"
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnSelect.Name = "btnSelect"
        Me.ChbAllItem = New System.Windows.Forms.CheckBox()
        Me.ChbAllItem.Name = "ChbAllItem"
        Me.dgvSelectedMatType = New System.Windows.Forms.DataGridView()
        Me.dgvSelectedMatType.Name = "dgvSelectedMatType"
        Me.TpLang = New System.Windows.Forms.TabPage()
        Me.TpLang.Name = "TpLang"
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1.Name = "CheckBox1"
        Me.dgvUnSelectLang = New System.Windows.Forms.DataGridView()
        Me.dgvUnSelectLang.Name = "dgvUnSelectLang"
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel4.Name = "Panel4"
        Me.btnDeSelectLang = New System.Windows.Forms.Button()
        Me.btnDeSelectLang.Name = "btnDeSelectLang"
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2.Name = "CheckBox2"
        Me.dgvSelectedLang = New System.Windows.Forms.DataGridView()
        Me.dgvSelectedLang.Name = "dgvSelectedLang"
        Me.TpPriority = New System.Windows.Forms.TabPage()
        Me.TpPriority.Name = "TpPriority"
        Me.pnlPriority = New System.Windows.Forms.Panel()
        Me.pnlPriority.Name = "pnlPriority"
        Me.dgvPriority = New System.Windows.Forms.DataGridView()
        Me.dgvPriority.Name = "dgvPriority"
        Me.tspPriority = New System.Windows.Forms.ToolStrip()
        Me.tspPriority.Name = "tspPriority"
        Me.tsbAddPriority = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddPriority.Name = "tsbAddPriority"
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.tslResMemberType = New System.Windows.Forms.ToolStripLabel()
        Me.tslResMemberType.Name = "tslResMemberType"
        Me.tsbDelPriority = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelPriority.Name = "tsbDelPriority"
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel6.Name = "Panel6"
        Me.btnDownPriority = New System.Windows.Forms.Button()
        Me.btnDownPriority.Name = "btnDownPriority"
        Me.btnUpPriority = New System.Windows.Forms.Button()
        Me.btnUpPriority.Name = "btnUpPriority"
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel5.Name = "Panel5"
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label3.Name = "Label3"
        Me.tpPosition = New System.Windows.Forms.TabPage()
        Me.tpPosition.Name = "tpPosition"
        Me.dgvAcqPosition = New System.Windows.Forms.DataGridView()
        Me.dgvAcqPosition.Name = "dgvAcqPosition"
        Me.tpTemplate = New System.Windows.Forms.TabPage()
        Me.tpTemplate.Name = "tpTemplate"
        Me.pnldata = New System.Windows.Forms.Panel()
        Me.pnldata.Name = "pnldata"
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label6.Name = "Label6"
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.txtSubject.Name = "txtSubject"
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label4.Name = "Label4"
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label7.Name = "Label7"
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label8.Name = "Label8"
        Me.txtbody = New System.Windows.Forms.TextBox()
        Me.txtbody.Name = "txtbody"
        Me.txtPatron = New System.Windows.Forms.TextBox()
        Me.txtPatron.Name = "txtPatron"
        Me.txtfooter = New System.Windows.Forms.TextBox()
        Me.txtfooter.Name = "txtfooter"
        Me.txtPosition = New System.Windows.Forms.TextBox()
        Me.txtPosition.Name = "txtPosition"
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label9.Name = "Label9"
        Me.tpCashPolicy = New System.Windows.Forms.TabPage()
        Me.tpCashPolicy.Name = "tpCashPolicy"
        Me.GBCashPolicy = New System.Windows.Forms.GroupBox()
        Me.GBCashPolicy.Name = "GBCashPolicy"
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.txtACQCashNormal = New System.Windows.Forms.TextBox()
        Me.txtACQCashNormal.Name = "txtACQCashNormal"
        Me.lblACQPriorityName = New System.Windows.Forms.Label()
        Me.lblACQPriorityName.Name = "lblACQPriorityName"
        Me.lblACQPriorityDesc = New System.Windows.Forms.Label()
        Me.lblACQPriorityDesc.Name = "lblACQPriorityDesc"
        Me.txtACQCashMaxLimit = New System.Windows.Forms.TextBox()
        Me.txtACQCashMaxLimit.Name = "txtACQCashMaxLimit"
        Me.btnDeleteCashPolicy = New System.Windows.Forms.Button()
        Me.btnDeleteCashPolicy.Name = "btnDeleteCashPolicy"
        Me.btnSaveCashPolicy = New System.Windows.Forms.Button()
        Me.btnSaveCashPolicy.Name = "btnSaveCashPolicy"
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label10.Name = "Label10"
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label11.Name = "Label11"
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label12.Name = "Label12"
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.tabSubCash = New System.Windows.Forms.TabControl()
        Me.tabSubCash.Name = "tabSubCash"
        Me.tbCash = New System.Windows.Forms.TabPage()
        Me.tbCash.Name = "tbCash"
        Me.tbOrder = New System.Windows.Forms.TabPage()
        Me.tbOrder.Name = "tbOrder"
        Me.tbRepeat = New System.Windows.Forms.TabPage()
        Me.tbRepeat.Name = "tbRepeat"
        Me.gbMaxRepeat = New System.Windows.Forms.GroupBox()
        Me.gbMaxRepeat.Name = "gbMaxRepeat"
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.lblMaxRepeat = New System.Windows.Forms.Label()
        Me.lblMaxRepeat.Name = "lblMaxRepeat"
        Me.rbtNotApprove = New System.Windows.Forms.RadioButton()
        Me.rbtNotApprove.Name = "rbtNotApprove"
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label5.Name = "Label5"
        Me.rbtApprove = New System.Windows.Forms.RadioButton()
        Me.rbtApprove.Name = "rbtApprove"
        Me.txtMaxAmount = New System.Windows.Forms.TextBox()
        Me.txtMaxAmount.Name = "txtMaxAmount"
        Me.lblMaxrepeat2 = New System.Windows.Forms.Label()
        Me.lblMaxrepeat2.Name = "lblMaxrepeat2"
        Me.btnAddMaxRepeat = New System.Windows.Forms.Button()
        Me.btnAddMaxRepeat.Name = "btnAddMaxRepeat"
        Me.btnDeleteMaxRepeat = New System.Windows.Forms.Button()
        Me.btnDeleteMaxRepeat.Name = "btnDeleteMaxRepeat"
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.Name = "GroupBox1"
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label13.Name = "Label13"
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label14.Name = "Label14"
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label16.Name = "Label16"
        Me.rbtorderUse = New System.Windows.Forms.RadioButton()
        Me.rbtorderUse.Name = "rbtorderUse"
        Me.rbtOrderNouse = New System.Windows.Forms.RadioButton()
        Me.rbtOrderNouse.Name = "rbtOrderNouse"
        Me.txtApprove = New System.Windows.Forms.TextBox()
        Me.txtApprove.Name = "txtApprove"
        Me.txtOrder = New System.Windows.Forms.TextBox()
        Me.txtOrder.Name = "txtOrder"
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label17.Name = "Label17"
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label18.Name = "Label18"
        Me.btnSaveOrder = New System.Windows.Forms.Button()
        Me.btnSaveOrder.Name = "btnSaveOrder"
        Me.btnDelOrder = New System.Windows.Forms.Button()
        Me.btnDelOrder.Name = "btnDelOrder"
        Me.tbStatus = New System.Windows.Forms.TabPage()
        Me.tbStatus.Name = "tbStatus"
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3.Name = "CheckBox3"
        Me.dgvUnselectStatus = New System.Windows.Forms.DataGridView()
        Me.dgvUnselectStatus.Name = "dgvUnselectStatus"
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel10.Name = "Panel10"
        Me.btnUnSelectStatus = New System.Windows.Forms.Button()
        Me.btnUnSelectStatus.Name = "btnUnSelectStatus"
        Me.btnSelectStatus = New System.Windows.Forms.Button()
        Me.btnSelectStatus.Name = "btnSelectStatus"
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4.Name = "CheckBox4"
        Me.dgvSelectedStatus = New System.Windows.Forms.DataGridView()
        Me.dgvSelectedStatus.Name = "dgvSelectedStatus"
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel9.Name = "Panel9"
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label15.Name = "Label15"
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label21.Name = "Label21"
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label22.Name = "Label22"
        Me.rbtUseCash = New System.Windows.Forms.RadioButton()
        Me.rbtUseCash.Name = "rbtUseCash"
        Me.rbtNouseCash = New System.Windows.Forms.RadioButton()
        Me.rbtNouseCash.Name = "rbtNouseCash"
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label23.Name = "Label23"
        Me.tbCycle = New System.Windows.Forms.TabPage()
        Me.tbCycle.Name = "tbCycle"
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2.Name = "GroupBox2"
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.btnSuggCycle = New System.Windows.Forms.Button()
        Me.btnSuggCycle.Name = "btnSuggCycle"
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label26.Name = "Label26"
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label24.Name = "Label24"
        Me.DateTimeStartA = New System.Windows.Forms.DateTimePicker()
        Me.DateTimeStartA.Name = "DateTimeStartA"
        Me.txtDayPeriodA = New System.Windows.Forms.TextBox()
        Me.txtDayPeriodA.Name = "txtDayPeriodA"
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label25.Name = "Label25"
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8.Name = "GroupBox8"
        Me.btnDelCycle = New System.Windows.Forms.Button()
        Me.btnDelCycle.Name = "btnDelCycle"
        Me.btnSaveCycle = New System.Windows.Forms.Button()
        Me.btnSaveCycle.Name = "btnSaveCycle"
        Me.dtgvSugg = New System.Windows.Forms.DataGridView()
        Me.dtgvSugg.Name = "dtgvSugg"
        Me.tbClaim = New System.Windows.Forms.TabPage()
        Me.tbClaim.Name = "tbClaim"
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4.Name = "GroupBox4"
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.cmdDeClaimA = New System.Windows.Forms.Button()
        Me.cmdDeClaimA.Name = "cmdDeClaimA"
        Me.cmdAddClaimA = New System.Windows.Forms.Button()
        Me.cmdAddClaimA.Name = "cmdAddClaimA"
        Me.dtgvClaimPolicy = New System.Windows.Forms.DataGridView()
        Me.dtgvClaimPolicy.Name = "dtgvClaimPolicy"
        Me.tabSubExamine = New System.Windows.Forms.TabControl()
        Me.tabSubExamine.Name = "tabSubExamine"
        Me.tbTeamPosition = New System.Windows.Forms.TabPage()
        Me.tbTeamPosition.Name = "tbTeamPosition"
        Me.tbTeam = New System.Windows.Forms.TabPage()
        Me.tbTeam.Name = "tbTeam"
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount.Name = "Amount"
        Me.tbSugPos = New System.Windows.Forms.TabPage()
        Me.tbSugPos.Name = "tbSugPos"
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.Name = "Panel1"
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3.Name = "GroupBox3"
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6.Name = "CheckBox6"
        Me.dgvSelectedSugPosition = New System.Windows.Forms.DataGridView()
        Me.dgvSelectedSugPosition.Name = "dgvSelectedSugPosition"
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel12.Name = "Panel12"
        Me.dgvExamineInTeam = New System.Windows.Forms.DataGridView()
        Me.dgvExamineInTeam.Name = "dgvExamineInTeam"
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel11.Name = "Panel11"
        Me.dgvDocList = New System.Windows.Forms.DataGridView()
        Me.dgvDocList.Name = "dgvDocList"
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label35.Name = "Label35"
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label37.Name = "Label37"
        Me.txtClaimPeriod = New System.Windows.Forms.TextBox()
        Me.txtClaimPeriod.Name = "txtClaimPeriod"
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label36.Name = "Label36"
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6.Name = "GroupBox6"
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label27.Name = "Label27"
        Me.txtMAXTIMESA = New System.Windows.Forms.TextBox()
        Me.txtMAXTIMESA.Name = "txtMAXTIMESA"
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label28.Name = "Label28"
        Me.BtnClamOk = New System.Windows.Forms.Button()
        Me.BtnClamOk.Name = "BtnClamOk"
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label38.Name = "Label38"
        Me.txtDocName = New System.Windows.Forms.TextBox()
        Me.txtDocName.Name = "txtDocName"
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label39.Name = "Label39"
        Me.btnClearCycle = New System.Windows.Forms.Button()
        Me.btnClearCycle.Name = "btnClearCycle"
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.txtTel.Name = "txtTel"
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtFax.Name = "txtFax"
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label40.Name = "Label40"
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label41.Name = "Label41"
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.tsbAddPosition = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddPosition.Name = "tsbAddPosition"
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.pnlDocLang = New System.Windows.Forms.Panel()
        Me.pnlDocLang.Name = "pnlDocLang"
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7.Name = "GroupBox7"
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label42.Name = "Label42"
        Me.cmbDocLang = New System.Windows.Forms.ComboBox()
        Me.cmbDocLang.Name = "cmbDocLang"
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label43.Name = "Label43"
        Me.cmbDocType = New System.Windows.Forms.ComboBox()
        Me.cmbDocType.Name = "cmbDocType"
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.LANGCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LANGCODE.Name = "LANGCODE"
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.SELECTEDLANGNAMETHAI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SELECTEDLANGNAMETHAI.Name = "SELECTEDLANGNAMETHAI"
        Me.SELECTEDLANGCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SELECTEDLANGCODE.Name = "SELECTEDLANGCODE"
        Me.DataGridViewCheckBoxColumn8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn8.Name = "DataGridViewCheckBoxColumn8"
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.ColEXCTEAMID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEXCTEAMID.Name = "ColEXCTEAMID"
        Me.ColDEFAULTFLAG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDEFAULTFLAG.Name = "ColDEFAULTFLAG"
        Me.ColUSEFLAG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUSEFLAG.Name = "ColUSEFLAG"
        Me.DataGridViewImageColumn7 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn7.Name = "DataGridViewImageColumn7"
        Me.DataGridViewImageColumn8 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn8.Name = "DataGridViewImageColumn8"
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewCheckBoxColumn6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn6.Name = "DataGridViewCheckBoxColumn6"
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.ColPCSDETAILTHAI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPCSDETAILTHAI.Name = "ColPCSDETAILTHAI"
        Me.ColPCSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPCSID.Name = "ColPCSID"
        Me.DataGridViewCheckBoxColumn7 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn7.Name = "DataGridViewCheckBoxColumn7"
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.ColPCSDETAILTHAI2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPCSDETAILTHAI2.Name = "ColPCSDETAILTHAI2"
        Me.ColPCSID2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPCSID2.Name = "ColPCSID2"
        Me.tabSubDoc = New System.Windows.Forms.TabControl()
        Me.tabSubDoc.Name = "tabSubDoc"
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage2.Name = "TabPage2"
        Me.tbSerial = New System.Windows.Forms.TabPage()
        Me.tbSerial.Name = "tbSerial"
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label44.Name = "Label44"
        Me.cmbDocLocation = New System.Windows.Forms.ComboBox()
        Me.cmbDocLocation.Name = "cmbDocLocation"
        Me.btnAddDocLocation = New System.Windows.Forms.Button()
        Me.btnAddDocLocation.Name = "btnAddDocLocation"
        Me.nFontsize = New System.Windows.Forms.NumericUpDown()
        Me.nFontsize.Name = "nFontsize"
        Me.btnFont = New System.Windows.Forms.Button()
        Me.btnFont.Name = "btnFont"
        Me.txtFontname = New System.Windows.Forms.TextBox()
        Me.txtFontname.Name = "txtFontname"
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label45.Name = "Label45"
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label46.Name = "Label46"
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10.Name = "GroupBox10"
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label47.Name = "Label47"
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label48.Name = "Label48"
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label49.Name = "Label49"
        Me.nLogoHeight = New System.Windows.Forms.NumericUpDown()
        Me.nLogoHeight.Name = "nLogoHeight"
        Me.nLogoWidth = New System.Windows.Forms.NumericUpDown()
        Me.nLogoWidth.Name = "nLogoWidth"
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label50.Name = "Label50"
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel15.Name = "Panel15"
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.pbLogo.Name = "pbLogo"
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox11.Name = "GroupBox11"
        Me.tsControl = New System.Windows.Forms.ToolStrip()
        Me.tsControl.Name = "tsControl"
        Me.a_left = New System.Windows.Forms.ToolStripButton()
        Me.a_left.Name = "a_left"
        Me.a_center = New System.Windows.Forms.ToolStripButton()
        Me.a_center.Name = "a_center"
        Me.a_right = New System.Windows.Forms.ToolStripButton()
        Me.a_right.Name = "a_right"
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.bold = New System.Windows.Forms.ToolStripButton()
        Me.bold.Name = "bold"
        Me.italic = New System.Windows.Forms.ToolStripButton()
        Me.italic.Name = "italic"
        Me.underline = New System.Windows.Forms.ToolStripButton()
        Me.underline.Name = "underline"
        Me.undo = New System.Windows.Forms.ToolStripButton()
        Me.undo.Name = "undo"
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlLogo = New System.Windows.Forms.Panel()
        Me.pnlLogo.Name = "pnlLogo"
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel16.Name = "Panel16"
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnCancel.Name = "btnCancel"
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSave.Name = "btnSave"
        Me.printDoc = New System.Drawing.Printing.PrintDocument()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.tsbfontsize = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbfontsize.Name = "tsbfontsize"
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12.Name = "GroupBox12"
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label51.Name = "Label51"
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label52.Name = "Label52"
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label53.Name = "Label53"
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label57.Name = "Label57"
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label58.Name = "Label58"
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label54.Name = "Label54"
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label55.Name = "Label55"
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label56.Name = "Label56"
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label59.Name = "Label59"
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label60.Name = "Label60"
        Me.nPageW = New System.Windows.Forms.NumericUpDown()
        Me.nPageW.Name = "nPageW"
        Me.nPageH = New System.Windows.Forms.NumericUpDown()
        Me.nPageH.Name = "nPageH"
        Me.nEnvelopeW = New System.Windows.Forms.NumericUpDown()
        Me.nEnvelopeW.Name = "nEnvelopeW"
        Me.nEnvelopeH = New System.Windows.Forms.NumericUpDown()
        Me.nEnvelopeH.Name = "nEnvelopeH"
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label61.Name = "Label61"
        Me.nEnSize = New System.Windows.Forms.NumericUpDown()
        Me.nEnSize.Name = "nEnSize"
        Me.txtEnFont = New System.Windows.Forms.TextBox()
        Me.txtEnFont.Name = "txtEnFont"
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label63.Name = "Label63"
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label62.Name = "Label62"
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label64.Name = "Label64"
        Me.btnEnFont = New System.Windows.Forms.Button()
        Me.btnEnFont.Name = "btnEnFont"
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabControl1.Name = "TabControl1"
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage3.Name = "TabPage3"
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.GroupBox13.Name = "GroupBox13"
        Me.btnDelExted = New System.Windows.Forms.Button()
        Me.btnDelExted.Name = "btnDelExted"
        Me.btnSaveExtend = New System.Windows.Forms.Button()
        Me.btnSaveExtend.Name = "btnSaveExtend"
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label68.Name = "Label68"
        Me.txtSerialExtend = New System.Windows.Forms.TextBox()
        Me.txtSerialExtend.Name = "txtSerialExtend"
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label69.Name = "Label69"
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label70.Name = "Label70"
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage5.Name = "TabPage5"
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.GroupBox14.Name = "GroupBox14"
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.btnSaveSource = New System.Windows.Forms.Button()
        Me.btnSaveSource.Name = "btnSaveSource"
        Me.btnDelSource = New System.Windows.Forms.Button()
        Me.btnDelSource.Name = "btnDelSource"
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label71.Name = "Label71"
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label72.Name = "Label72"
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label73.Name = "Label73"
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label74.Name = "Label74"
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label75.Name = "Label75"
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label76.Name = "Label76"
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label77.Name = "Label77"
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label78.Name = "Label78"
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label79.Name = "Label79"
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label80.Name = "Label80"
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label81.Name = "Label81"
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label82.Name = "Label82"
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label83.Name = "Label83"
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label84.Name = "Label84"
        Me.D_CODE5 = New System.Windows.Forms.TextBox()
        Me.D_CODE5.Name = "D_CODE5"
        Me.D_CODE6 = New System.Windows.Forms.TextBox()
        Me.D_CODE6.Name = "D_CODE6"
        Me.D_CODE3 = New System.Windows.Forms.TextBox()
        Me.D_CODE3.Name = "D_CODE3"
        Me.D_CODE1 = New System.Windows.Forms.TextBox()
        Me.D_CODE1.Name = "D_CODE1"
        Me.D_CODE7 = New System.Windows.Forms.TextBox()
        Me.D_CODE7.Name = "D_CODE7"
        Me.D_CODE9 = New System.Windows.Forms.TextBox()
        Me.D_CODE9.Name = "D_CODE9"
        Me.D_CODE11 = New System.Windows.Forms.TextBox()
        Me.D_CODE11.Name = "D_CODE11"
        Me.D_CODE13 = New System.Windows.Forms.TextBox()
        Me.D_CODE13.Name = "D_CODE13"
        Me.D_CODE4 = New System.Windows.Forms.TextBox()
        Me.D_CODE4.Name = "D_CODE4"
        Me.D_CODE2 = New System.Windows.Forms.TextBox()
        Me.D_CODE2.Name = "D_CODE2"
        Me.D_CODE8 = New System.Windows.Forms.TextBox()
        Me.D_CODE8.Name = "D_CODE8"
        Me.D_CODE10 = New System.Windows.Forms.TextBox()
        Me.D_CODE10.Name = "D_CODE10"
        Me.D_CODE12 = New System.Windows.Forms.TextBox()
        Me.D_CODE12.Name = "D_CODE12"
        Me.D_CODE14 = New System.Windows.Forms.TextBox()
        Me.D_CODE14.Name = "D_CODE14"
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage6.Name = "TabPage6"
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.GroupBox15.Name = "GroupBox15"
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5.Name = "CheckBox5"
        Me.dgvCause = New System.Windows.Forms.DataGridView()
        Me.dgvCause.Name = "dgvCause"
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.POSITIONID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POSITIONID.Name = "POSITIONID"
        Me.DataGridViewCheckBoxColumn11 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn11.Name = "DataGridViewCheckBoxColumn11"
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.ColEXCTEAMID1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEXCTEAMID1.Name = "ColEXCTEAMID1"
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewImageColumn12 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn12.Name = "DataGridViewImageColumn12"
        Me.DataGridViewImageColumn13 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn13.Name = "DataGridViewImageColumn13"
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DOCNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DOCNAME.Name = "DOCNAME"
        Me.TYPENAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TYPENAME.Name = "TYPENAME"
        Me.DOCID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DOCID.Name = "DOCID"
        Me.Coldoctype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldoctype.Name = "Coldoctype"
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNo.Name = "ColNo"
        Me.ColStartDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStartDate.Name = "ColStartDate"
        Me.ColEndDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEndDate.Name = "ColEndDate"
        Me.Coldescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldescription.Name = "Coldescription"
        Me.Colstart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstart.Name = "Colstart"
        Me.Colend = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colend.Name = "Colend"
        Me.Colcycid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcycid.Name = "Colcycid"
        Me.Colcycleedit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colcycleedit.Name = "Colcycleedit"
        Me.DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn5.Name = "DataGridViewCheckBoxColumn5"
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.Colcausethai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcausethai.Name = "Colcausethai"
        Me.Colcauseeng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcauseeng.Name = "Colcauseeng"
        Me.Colcauseid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcauseid.Name = "Colcauseid"
        Me.Column2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2.Name = "Column2"
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.checkUnSelectMattype = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.checkUnSelectMattype.Name = "checkUnSelectMattype"
        Me.MatTypeNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MatTypeNo.Name = "MatTypeNo"
        Me.MatTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MatTypeName.Name = "MatTypeName"
        Me.MatTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MatTypeID.Name = "MatTypeID"
        Me.SelectedMatChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SelectedMatChk.Name = "SelectedMatChk"
        Me.SelectMatTypeNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SelectMatTypeNo.Name = "SelectMatTypeNo"
        Me.SelectedMatTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SelectedMatTypeName.Name = "SelectedMatTypeName"
        Me.SelectedMatTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SelectedMatTypeID.Name = "SelectedMatTypeID"
        Me.check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.check.Name = "check"
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.PRIONAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRIONAME.Name = "PRIONAME"
        Me.PRIONAMEENG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRIONAMEENG.Name = "PRIONAMEENG"
        Me.PrioDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrioDesc.Name = "PrioDesc"
        Me.PRIOID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRIOID.Name = "PRIOID"
        Me.edit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.edit.Name = "edit"
        Me.Del = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Del.Name = "Del"
        Me.DataGridViewCheckBoxColumn9 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn9.Name = "DataGridViewCheckBoxColumn9"
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.colpositionname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpositionname.Name = "colpositionname"
        Me.Colpositionid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpositionid.Name = "Colpositionid"
        Me.Collocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collocationid.Name = "Collocationid"
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column1.Name = "Column1"
        Me.DataGridViewCheckBoxColumn10 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn10.Name = "DataGridViewCheckBoxColumn10"
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.Colepositionid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colepositionid.Name = "Colepositionid"
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewImageColumn5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn5.Name = "DataGridViewImageColumn5"
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave.Name = "tsbSave"
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label1.Name = "Label1"
        Me.lblDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription.Name = "lblDescription"
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.tsbAddCurrency = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddCurrency.Name = "tsbAddCurrency"
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.tsbEditCurrency = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditCurrency.Name = "tsbEditCurrency"
        Me.tsbAddCause = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddCause.Name = "tsbAddCause"
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button5.Name = "Button5"
        Me.tbCurrency = New System.Windows.Forms.TabPage()
        Me.tbCurrency.Name = "tbCurrency"
        Me.dgvCurrency = New System.Windows.Forms.DataGridView()
        Me.dgvCurrency.Name = "dgvCurrency"
        Me.tbEDB = New System.Windows.Forms.TabPage()
        Me.tbEDB.Name = "tbEDB"
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabControl2.Name = "TabControl2"
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage8.Name = "TabPage8"
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16.Name = "GroupBox16"
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7.Name = "CheckBox7"
        Me.dgvESuggest = New System.Windows.Forms.DataGridView()
        Me.dgvESuggest.Name = "dgvESuggest"
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.tsbAddESuggest = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddESuggest.Name = "tsbAddESuggest"
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.GroupBox17.Name = "GroupBox17"
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label88.Name = "Label88"
        Me.txtWarningEDB = New System.Windows.Forms.TextBox()
        Me.txtWarningEDB.Name = "txtWarningEDB"
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label89.Name = "Label89"
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label90.Name = "Label90"
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button6.Name = "Button6"
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button8.Name = "Button8"
        Me.DataGridViewImageColumn6 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn6.Name = "DataGridViewImageColumn6"
        Me.DataGridViewImageColumn9 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn9.Name = "DataGridViewImageColumn9"
        Me.DataGridViewImageColumn10 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn10.Name = "DataGridViewImageColumn10"
        Me.DataGridViewImageColumn11 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn11.Name = "DataGridViewImageColumn11"
        Me.dgvExaimeTeam = New System.Windows.Forms.DataGridView()
        Me.dgvExaimeTeam.Name = "dgvExaimeTeam"
        Me.btnSelectLang = New System.Windows.Forms.Button()
        Me.btnSelectLang.Name = "btnSelectLang"
        Me.lblSplit = New System.Windows.Forms.Label()
        Me.lblSplit.Name = "lblSplit"
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label91.Name = "Label91"
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.GroupBox24.Name = "GroupBox24"
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel3.Name = "Panel3"
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel2.Name = "Panel2"
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel8.Name = "Panel8"
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel7.Name = "Panel7"
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel14.Name = "Panel14"
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel13.Name = "Panel13"
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel17.Name = "Panel17"
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel18.Name = "Panel18"
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel19.Name = "Panel19"
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Panel21.Name = "Panel21"
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel20.Name = "Panel20"
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Panel22.Name = "Panel22"
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Panel23.Name = "Panel23"
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.POSITIONNAMETHAI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POSITIONNAMETHAI.Name = "POSITIONNAMETHAI"
        Me.POSITIONNAMEENG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POSITIONNAMEENG.Name = "POSITIONNAMEENG"
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.colCurNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCurNo.Name = "colCurNo"
        Me.colCurCountry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCurCountry.Name = "colCurCountry"
        Me.colCur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCur.Name = "colCur"
        Me.colCurRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCurRate.Name = "colCurRate"
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDate.Name = "colDate"
        Me.colCurID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCurID.Name = "colCurID"
        Me.colCurUrl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCurUrl.Name = "colCurUrl"
        Me.ชื่อเอกสาร = New System.Windows.Forms.Label()
        Me.ชื่อเอกสาร.Name = "ชื่อเอกสาร"
        Me.เลขที่เอกสาร = New System.Windows.Forms.Label()
        Me.เลขที่เอกสาร.Name = "เลขที่เอกสาร"
        Me.วันที่พิมพ์ = New System.Windows.Forms.Label()
        Me.วันที่พิมพ์.Name = "วันที่พิมพ์"
        Me.โลโก้หน่วยงาน = New System.Windows.Forms.PictureBox()
        Me.โลโก้หน่วยงาน.Name = "โลโก้หน่วยงาน"
        ' A tab page goes into its tab control in the index order the SelectedIndexChanged
        ' handlers read; a docked control that fills goes in before the edges around it (the one
        ' added last docks first).
        Dim page As Action(Of TabControl, TabPage, String) = Sub(tc, tp, text)
                                                                tp.Text = text
                                                                tc.TabPages.Add(tp)
                                                            End Sub
        Dim dock As Action(Of Control, Control, DockStyle) = Sub(host, c, d)
                                                                c.Dock = d
                                                                host.Controls.Add(c)
                                                            End Sub
        Dim grid As Action(Of Control, DataGridView) = Sub(host, g)
                                                          g.AllowUserToAddRows = False
                                                          g.RowHeadersVisible = False
                                                          g.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                                                          dock(host, g, DockStyle.Fill)
                                                      End Sub
        ' Caption and field rows; a row without a caption of its own takes an empty one.
        Dim form As Action(Of Control, TableLayoutPanel) = Sub(host, t)
                                                              t.ColumnCount = 2
                                                              t.AutoSize = True
                                                              t.Padding = New Padding(6)
                                                              t.GrowStyle = TableLayoutPanelGrowStyle.AddRows
                                                              dock(host, t, DockStyle.Top)
                                                          End Sub
        Dim field As Action(Of TableLayoutPanel, Label, String, Control) = Sub(t, l, text, c)
                                                                              If l Is Nothing Then l = New Label
                                                                              l.Text = text
                                                                              l.AutoSize = True
                                                                              l.Anchor = AnchorStyles.Left
                                                                              t.Controls.Add(l)
                                                                              t.Controls.Add(c)
                                                                          End Sub
        ' A row of buttons or options, each sized to its caption.
        Dim row As Func(Of Control(), FlowLayoutPanel) = Function(cs)
                                                            Dim f As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False}
                                                            For Each c As Control In cs
                                                                If TypeOf c Is ButtonBase Then c.AutoSize = True
                                                                f.Controls.Add(c)
                                                            Next
                                                            Return f
                                                        End Function
        Dim caption As Action(Of Control, String) = Sub(c, text)
                                                       c.Text = text
                                                       c.AutoSize = True
                                                   End Sub
        Dim tools As Action(Of Control, ToolStrip, ToolStripItem(), String()) = Sub(host, ts, items, texts)
                                                                                    For i As Integer = 0 To items.Length - 1
                                                                                        items(i).Text = texts(i)
                                                                                        items(i).DisplayStyle = ToolStripItemDisplayStyle.Text
                                                                                        ts.Items.Add(items(i))
                                                                                    Next
                                                                                    dock(host, ts, DockStyle.Top)
                                                                                End Sub
        ' Two lists, the one not chosen above and the chosen one below, the buttons that move the
        ' ticked rows between them over the lower list.
        Dim twoLists As Action(Of TabPage, SplitContainer, CheckBox, DataGridView, FlowLayoutPanel, CheckBox, DataGridView) =
            Sub(tp, sc, chkTop, gTop, buttons, chkBottom, gBottom)
                sc.Orientation = Orientation.Horizontal
                sc.Size = New Size(900, 560)
                sc.SplitterDistance = 260
                dock(tp, sc, DockStyle.Fill)
                grid(sc.Panel1, gTop)
                dock(sc.Panel1, chkTop, DockStyle.Top)
                grid(sc.Panel2, gBottom)
                dock(sc.Panel2, chkBottom, DockStyle.Top)
                dock(sc.Panel2, buttons, DockStyle.Top)
            End Sub
        Me.TCPOACQMain.Size = New Size(900, 480)
        Me.TCPOACQMain.Dock = DockStyle.Fill

        page(Me.TCPOACQMain, Me.TpMatType, "ประเภทวัสดุ")
        caption(Me.ChbACQItem, "ประเภทวัสดุที่ยังไม่จัดซื้อ (เลือกทั้งหมด)")
        caption(Me.ChbAllItem, "ประเภทวัสดุที่จัดซื้อได้ (เลือกทั้งหมด)")
        Me.btnSelect.Text = "จัดซื้อได้ ▼"
        Me.btnDeSelect.Text = "▲ ไม่จัดซื้อ"
        twoLists(Me.TpMatType, Me.SplitContainer1, Me.ChbACQItem, Me.dgvUnSelectMattype, row({Me.btnSelect, Me.btnDeSelect}), Me.ChbAllItem, Me.dgvSelectedMatType)

        page(Me.TCPOACQMain, Me.TpLang, "ภาษา")
        caption(Me.CheckBox1, "ภาษาที่ยังไม่จัดซื้อ (เลือกทั้งหมด)")
        caption(Me.CheckBox2, "ภาษาที่จัดซื้อได้ (เลือกทั้งหมด)")
        Me.btnSelectLang.Text = "จัดซื้อได้ ▼"
        Me.btnDeSelectLang.Text = "▲ ไม่จัดซื้อ"
        twoLists(Me.TpLang, Me.SplitContainer2, Me.CheckBox1, Me.dgvUnSelectLang, row({Me.btnSelectLang, Me.btnDeSelectLang}), Me.CheckBox2, Me.dgvSelectedLang)

        page(Me.TCPOACQMain, Me.TpPriority, "ระดับความต้องการ")
        grid(Me.TpPriority, Me.dgvPriority)
        Me.btnUpPriority.Text = "เลื่อนขึ้น ▲"
        Me.btnDownPriority.Text = "เลื่อนลง ▼"
        Dim priorityMoves As FlowLayoutPanel = row({Me.btnUpPriority, Me.btnDownPriority})
        priorityMoves.FlowDirection = FlowDirection.TopDown
        dock(Me.TpPriority, priorityMoves, DockStyle.Right)
        tools(Me.TpPriority, Me.tspPriority, {Me.tsbAddPriority}, {"เพิ่มระดับความต้องการ"})

        page(Me.TCPOACQMain, Me.tpPosition, "กรรมการตรวจรับ")
        dock(Me.tpPosition, Me.tabSubExamine, DockStyle.Fill)
        page(Me.tabSubExamine, Me.tbTeamPosition, "ตำแหน่งกรรมการตรวจรับ")
        grid(Me.tbTeamPosition, Me.dgvAcqPosition)
        tools(Me.tbTeamPosition, Me.ToolStrip4, {Me.tsbAddPosition}, {"เพิ่มตำแหน่ง"})
        page(Me.tabSubExamine, Me.tbTeam, "กลุ่มตรวจรับพัสดุ")
        grid(Me.tbTeam, Me.dgvExaimeTeam)
        Me.dgvExamineInTeam.Height = 220
        grid(Me.tbTeam, Me.dgvExamineInTeam)
        Me.dgvExamineInTeam.Dock = DockStyle.Bottom
        tools(Me.tbTeam, Me.ToolStrip3, {Me.ToolStripButton3}, {"เพิ่มกลุ่มตรวจรับ"})

        page(Me.TCPOACQMain, Me.tpTemplate, "แบบฟอร์มเอกสาร")
        dock(Me.tpTemplate, Me.tabSubDoc, DockStyle.Fill)
        page(Me.tabSubDoc, Me.TabPage1, "เอกสาร")
        ' The editor: editpanel opens and closes the text boxes of the table in pnldata.
        dock(Me.TabPage1, Me.pnldata, DockStyle.Fill)
        form(Me.pnldata, Me.TableLayoutPanel1)
        For Each t As TextBox In {Me.txtDocName, Me.txtSubject, Me.txtPatron, Me.txtbody, Me.txtfooter, Me.txtPosition, Me.txtTel, Me.txtFax, Me.lblDescription}
            t.Width = 460
        Next
        For Each t As TextBox In {Me.txtPatron, Me.txtbody, Me.txtfooter, Me.txtPosition, Me.lblDescription}
            t.Multiline = True
            t.ScrollBars = ScrollBars.Vertical
            t.Height = 40
        Next
        Me.txtbody.Height = 140
        Me.txtbody.AcceptsTab = True
        Me.lblDescription.ReadOnly = True
        field(Me.TableLayoutPanel1, Me.Label38, "ชื่อเอกสาร", Me.txtDocName)
        field(Me.TableLayoutPanel1, Me.Label6, "เรื่อง", Me.txtSubject)
        field(Me.TableLayoutPanel1, Me.Label4, "เรียน", Me.txtPatron)
        field(Me.TableLayoutPanel1, Me.Label7, "เนื้อความ", Me.txtbody)
        field(Me.TableLayoutPanel1, Me.Label8, "คำลงท้าย", Me.txtfooter)
        field(Me.TableLayoutPanel1, Me.Label9, "ตำแหน่งผู้ลงนาม", Me.txtPosition)
        field(Me.TableLayoutPanel1, Me.Label39, "โทรศัพท์", Me.txtTel)
        field(Me.TableLayoutPanel1, Me.Label40, "โทรสาร", Me.txtFax)
        field(Me.TableLayoutPanel1, Me.Label41, "คำอธิบาย", Me.lblDescription)
        tools(Me.TabPage1, Me.ToolStrip7, {Me.tsbSave}, {"บันทึก"})
        ' The list of templates on the left, filtered by branch, language and type.
        Me.Panel11.Width = 460
        dock(Me.TabPage1, Me.Panel11, DockStyle.Left)
        grid(Me.Panel11, Me.dgvDocList)
        Me.pnlDocLang.Height = 120
        dock(Me.Panel11, Me.pnlDocLang, DockStyle.Top)
        form(Me.pnlDocLang, Me.TableLayoutPanel8)
        For Each c As ComboBox In {Me.cmbDocLocation, Me.cmbDocLang, Me.cmbDocType}
            c.DropDownStyle = ComboBoxStyle.DropDownList
            c.Width = 200
        Next
        ' Load_Document reads the language and type by index: ไทย 'tha', อังกฤษ 'en', ทั้งหมด
        ' no filter; เอกสาร doctype 1, อีเมล doctype 2, ทั้งหมด no filter.
        Me.cmbDocLang.Items.AddRange(New Object() {"ไทย", "อังกฤษ", "ทั้งหมด"})
        Me.cmbDocType.Items.AddRange(New Object() {"เอกสาร", "อีเมล", "ทั้งหมด"})
        Me.btnAddDocLocation.Text = "สร้างแบบฟอร์มให้สาขา"
        Me.btnAddDocLocation.AutoSize = True
        field(Me.TableLayoutPanel8, Me.Label44, "สาขา", row({Me.cmbDocLocation, Me.btnAddDocLocation}))
        field(Me.TableLayoutPanel8, Me.Label42, "ภาษา", Me.cmbDocLang)
        field(Me.TableLayoutPanel8, Me.Label43, "ประเภท", Me.cmbDocType)

        page(Me.tabSubDoc, Me.TabPage2, "ตั้งค่าเอกสาร")
        ' The header as printed: the logo, the document's name, its number and the print date.
        Me.GroupBox11.Text = "หัวเอกสาร"
        dock(Me.TabPage2, Me.GroupBox11, DockStyle.Fill)
        Me.pnlHeader.BackColor = Color.White
        dock(Me.GroupBox11, Me.pnlHeader, DockStyle.Fill)
        Me.pnlLogo.Height = 80
        For Each l As Label In {Me.ชื่อเอกสาร, Me.เลขที่เอกสาร, Me.วันที่พิมพ์}
            l.Text = l.Name
            l.Height = 30
        Next
        dock(Me.pnlHeader, Me.วันที่พิมพ์, DockStyle.Top)
        dock(Me.pnlHeader, Me.เลขที่เอกสาร, DockStyle.Top)
        dock(Me.pnlHeader, Me.ชื่อเอกสาร, DockStyle.Top)
        dock(Me.pnlHeader, Me.pnlLogo, DockStyle.Top)
        Me.โลโก้หน่วยงาน.Width = 80
        dock(Me.pnlLogo, Me.โลโก้หน่วยงาน, DockStyle.Left)
        Me.ToolStripLabel2.Text = "ขนาดอักษร"
        Me.tsbfontsize.Items.AddRange(New Object() {"8", "10", "12", "14", "16", "18", "20", "24", "28"})
        tools(Me.GroupBox11, Me.tsControl, {Me.a_left, Me.a_center, Me.a_right, Me.ToolStripSeparator3, Me.bold, Me.italic, Me.underline, Me.undo, Me.ToolStripSeparator4, Me.ToolStripLabel2, Me.tsbfontsize},
              {"ชิดซ้าย", "กึ่งกลาง", "ชิดขวา", "", "ตัวหนา", "ตัวเอียง", "ขีดเส้นใต้", "ตัวปกติ", "", "ขนาดอักษร", ""})
        ' The page, envelope, font and logo settings on the left.
        Me.Panel15.Width = 430
        dock(Me.TabPage2, Me.Panel15, DockStyle.Left)
        For Each n As NumericUpDown In {Me.nPageW, Me.nPageH, Me.nEnvelopeW, Me.nEnvelopeH, Me.nLogoWidth, Me.nLogoHeight}
            n.DecimalPlaces = 1
            n.Increment = 0.5D
            n.Width = 80
        Next
        For Each n As NumericUpDown In {Me.nFontsize, Me.nEnSize}
            n.Minimum = 6
            n.Maximum = 72
            n.Value = 12
            n.Width = 80
        Next
        Me.txtFontname.Width = 160
        Me.txtEnFont.Width = 160
        Me.btnFont.Text = "..."
        Me.btnEnFont.Text = "..."
        Me.pbLogo.Size = New Size(80, 80)
        Me.pbLogo.BorderStyle = BorderStyle.FixedSingle
        Me.btnSave.Text = "บันทึก"
        form(Me.Panel15, Me.TableLayoutPanel10)
        field(Me.TableLayoutPanel10, Me.Label45, "แบบอักษรภาษาไทย", row({Me.txtFontname, Me.btnFont}))
        field(Me.TableLayoutPanel10, Me.Label46, "ขนาดอักษรภาษาไทย", Me.nFontsize)
        field(Me.TableLayoutPanel10, Me.Label63, "แบบอักษรภาษาอังกฤษ", row({Me.txtEnFont, Me.btnEnFont}))
        field(Me.TableLayoutPanel10, Me.Label64, "ขนาดอักษรภาษาอังกฤษ", Me.nEnSize)
        field(Me.TableLayoutPanel10, Me.Label51, "ความกว้างกระดาษ (ซม.)", Me.nPageW)
        field(Me.TableLayoutPanel10, Me.Label52, "ความสูงกระดาษ (ซม.)", Me.nPageH)
        field(Me.TableLayoutPanel10, Me.Label53, "ความกว้างซองจดหมาย (ซม.)", Me.nEnvelopeW)
        field(Me.TableLayoutPanel10, Me.Label57, "ความสูงซองจดหมาย (ซม.)", Me.nEnvelopeH)
        field(Me.TableLayoutPanel10, Me.Label47, "ความกว้างโลโก้ (ซม.)", Me.nLogoWidth)
        field(Me.TableLayoutPanel10, Me.Label48, "ความสูงโลโก้ (ซม.)", Me.nLogoHeight)
        field(Me.TableLayoutPanel10, Me.Label49, "โลโก้", Me.pbLogo)
        field(Me.TableLayoutPanel10, Nothing, "", row({Me.btnSave}))

        ' Only the organisation dorlavex keeps this page (the constructor drops the others').
        page(Me.tabSubDoc, Me.TabPage5, "รหัสเอกสาร")
        form(Me.TabPage5, Me.TableLayoutPanel14)
        Dim codes() As TextBox = {Me.D_CODE1, Me.D_CODE2, Me.D_CODE3, Me.D_CODE4, Me.D_CODE5, Me.D_CODE6, Me.D_CODE7, Me.D_CODE8, Me.D_CODE9, Me.D_CODE10, Me.D_CODE11, Me.D_CODE12, Me.D_CODE13, Me.D_CODE14}
        Dim codeCaptions() As Label = {Me.Label71, Me.Label72, Me.Label73, Me.Label74, Me.Label75, Me.Label76, Me.Label77, Me.Label78, Me.Label79, Me.Label80, Me.Label81, Me.Label82, Me.Label83, Me.Label84}
        For i As Integer = 0 To codes.Length - 1
            codes(i).Width = 220
            field(Me.TableLayoutPanel14, codeCaptions(i), "รหัส " & (i + 1).ToString, codes(i))
        Next
        Me.btnSaveSource.Text = "บันทึก"
        field(Me.TableLayoutPanel14, Nothing, "", row({Me.btnSaveSource}))

        page(Me.TCPOACQMain, Me.tpCashPolicy, "นโยบายการจัดซื้อ")
        dock(Me.tpCashPolicy, Me.tabSubCash, DockStyle.Fill)
        For Each t As TextBox In {Me.txtMaxAmount, Me.txtApprove, Me.txtOrder, Me.txtACQCashNormal, Me.txtACQCashMaxLimit, Me.txtDayPeriodA, Me.txtClaimPeriod, Me.txtSerialExtend, Me.txtWarningEDB}
            t.Width = 160
            t.TextAlign = HorizontalAlignment.Right
        Next
        page(Me.tabSubCash, Me.tbRepeat, "สั่งซื้อซ้ำ")
        form(Me.tbRepeat, Me.TableLayoutPanel3)
        Me.rbtApprove.Text = "อนุญาต"
        Me.rbtNotApprove.Text = "ไม่อนุญาต"
        field(Me.TableLayoutPanel3, Me.lblMaxRepeat, "สั่งซื้อรายการซ้ำ", row({Me.rbtApprove, Me.rbtNotApprove}))
        field(Me.TableLayoutPanel3, Me.Label5, "จำนวนที่สั่งซื้อได้มากที่สุด", Me.txtMaxAmount)
        Me.btnAddMaxRepeat.Text = "บันทึก"
        Me.btnDeleteMaxRepeat.Text = "ลบ"
        field(Me.TableLayoutPanel3, Me.lblMaxrepeat2, "", row({Me.btnAddMaxRepeat, Me.btnDeleteMaxRepeat}))
        page(Me.tabSubCash, Me.tbOrder, "วงเงินสั่งซื้อ")
        form(Me.tbOrder, Me.TableLayoutPanel5)
        Me.rbtorderUse.Text = "ใช้"
        Me.rbtOrderNouse.Text = "ไม่ใช้"
        field(Me.TableLayoutPanel5, Me.Label13, "ควบคุมวงเงินสั่งซื้อ", row({Me.rbtorderUse, Me.rbtOrderNouse}))
        field(Me.TableLayoutPanel5, Me.Label14, "วงเงินการขออนุมัติสั่งซื้อต่อครั้ง (บาท)", Me.txtApprove)
        field(Me.TableLayoutPanel5, Me.Label16, "วงเงินการสั่งซื้อต่อครั้ง (บาท)", Me.txtOrder)
        Me.btnSaveOrder.Text = "บันทึก"
        Me.btnDelOrder.Text = "ลบ"
        field(Me.TableLayoutPanel5, Me.Label17, "", row({Me.btnSaveOrder, Me.btnDelOrder}))
        page(Me.tabSubCash, Me.tbCash, "เงินสดเร่งด่วน")
        form(Me.tbCash, Me.TableLayoutPanel2)
        Me.rbtUseCash.Text = "ใช้"
        Me.rbtNouseCash.Text = "ไม่ใช้"
        field(Me.TableLayoutPanel2, Me.Label10, "จัดซื้อกรณีเร่งด่วน (เบิกเงินสด)", row({Me.rbtUseCash, Me.rbtNouseCash}))
        field(Me.TableLayoutPanel2, Me.Label11, "วงเงินการจัดซื้อกรณีเร่งด่วน (บาท)", Me.txtACQCashNormal)
        field(Me.TableLayoutPanel2, Me.Label12, "วงเงินสูงสุดที่ยืมได้ต่อครั้ง (บาท)", Me.txtACQCashMaxLimit)
        Me.btnSaveCashPolicy.Text = "บันทึก"
        Me.btnDeleteCashPolicy.Text = "ลบ"
        field(Me.TableLayoutPanel2, Me.lblACQPriorityName, "", row({Me.btnSaveCashPolicy, Me.btnDeleteCashPolicy}))
        page(Me.tabSubCash, Me.tbCycle, "รอบการเสนอซื้อ")
        Me.GroupBox8.Text = "รอบการเสนอซื้อ (แก้คำอธิบายของแต่ละรอบได้)"
        dock(Me.tbCycle, Me.GroupBox8, DockStyle.Fill)
        grid(Me.GroupBox8, Me.dtgvSugg)
        Me.dtgvSugg.RowHeadersVisible = True
        Me.btnSaveCycle.Text = "บันทึกรอบ"
        Me.btnDelCycle.Text = "ลบรอบทั้งหมด"
        dock(Me.GroupBox8, row({Me.btnSaveCycle, Me.btnDelCycle}), DockStyle.Bottom)
        form(Me.tbCycle, Me.TableLayoutPanel6)
        Me.DateTimeStartA.Format = DateTimePickerFormat.Custom
        Me.DateTimeStartA.CustomFormat = "d MMM yyyy"
        Me.DateTimeStartA.Width = 160
        field(Me.TableLayoutPanel6, Me.Label24, "วันเริ่มรอบแรก", Me.DateTimeStartA)
        field(Me.TableLayoutPanel6, Me.Label25, "จำนวนวันต่อรอบ", Me.txtDayPeriodA)
        Me.btnSuggCycle.Text = "แบ่งรอบ"
        Me.btnClearCycle.Text = "ล้าง"
        field(Me.TableLayoutPanel6, Me.Label26, "", row({Me.btnSuggCycle, Me.btnClearCycle}))
        page(Me.tabSubCash, Me.tbClaim, "ทวงถาม")
        form(Me.tbClaim, Me.TableLayoutPanel7)
        field(Me.TableLayoutPanel7, Me.Label35, "ทวงถามเมื่อเกินกำหนดส่งสินค้า (วัน)", Me.txtClaimPeriod)
        Me.cmdAddClaimA.Text = "บันทึก"
        Me.cmdDeClaimA.Text = "ลบ"
        field(Me.TableLayoutPanel7, Me.Label37, "", row({Me.cmdAddClaimA, Me.cmdDeClaimA}))
        page(Me.tabSubCash, Me.tbSugPos, "ตำแหน่งที่เสนอซื้อได้")
        grid(Me.tbSugPos, Me.dgvSelectedSugPosition)
        caption(Me.CheckBox6, "เลือกทั้งหมด")
        dock(Me.tbSugPos, Me.CheckBox6, DockStyle.Top)
        tools(Me.tbSugPos, Me.ToolStrip5, {Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripButton6}, {"เพิ่มตำแหน่ง", "", "ลบตำแหน่งที่เลือก"})
        page(Me.tabSubCash, Me.TabPage6, "สาเหตุที่ไม่สั่งซื้อ")
        grid(Me.TabPage6, Me.dgvCause)
        tools(Me.TabPage6, Me.ToolStrip2, {Me.tsbAddCause}, {"เพิ่มสาเหตุ"})

        page(Me.TCPOACQMain, Me.tbStatus, "สถานะที่แจ้งทางอีเมล")
        caption(Me.CheckBox3, "สถานะที่ไม่แจ้งทางอีเมล (เลือกทั้งหมด)")
        caption(Me.CheckBox4, "สถานะที่แจ้งทางอีเมล (เลือกทั้งหมด)")
        Me.btnSelectStatus.Text = "แจ้งทางอีเมล ▼"
        Me.btnUnSelectStatus.Text = "▲ ไม่แจ้ง"
        twoLists(Me.tbStatus, Me.SplitContainer3, Me.CheckBox3, Me.dgvUnselectStatus, row({Me.btnSelectStatus, Me.btnUnSelectStatus}), Me.CheckBox4, Me.dgvSelectedStatus)

        page(Me.TCPOACQMain, Me.tbCurrency, "สกุลเงิน")
        grid(Me.tbCurrency, Me.dgvCurrency)

        ' The constructor drops this page unless the parameter UseAcqSerial is on.
        page(Me.TCPOACQMain, Me.tbSerial, "วารสาร")
        dock(Me.tbSerial, Me.TabControl1, DockStyle.Fill)
        page(Me.TabControl1, Me.TabPage3, "แจ้งเตือนการต่ออายุ")
        form(Me.TabPage3, Me.TableLayoutPanel13)
        field(Me.TableLayoutPanel13, Me.Label68, "แจ้งเตือนการพิจารณาต่ออายุล่วงหน้า (วัน)", Me.txtSerialExtend)
        Me.btnSaveExtend.Text = "บันทึก"
        Me.btnDelExted.Text = "ลบ"
        field(Me.TableLayoutPanel13, Me.Label69, "", row({Me.btnSaveExtend, Me.btnDelExted}))

        ' The constructor drops this page unless the parameter UseEDatabase is on.
        page(Me.TCPOACQMain, Me.tbEDB, "ฐานข้อมูลออนไลน์")
        dock(Me.tbEDB, Me.TabControl2, DockStyle.Fill)
        page(Me.TabControl2, Me.TabPage7, "ตำแหน่งที่เสนอซื้อฐานข้อมูลได้")
        grid(Me.TabPage7, Me.dgvESuggest)
        tools(Me.TabPage7, Me.ToolStrip6, {Me.tsbAddESuggest}, {"เพิ่มตำแหน่ง"})
        page(Me.TabControl2, Me.TabPage8, "แจ้งเตือนการหมดอายุ")
        form(Me.TabPage8, Me.TableLayoutPanel15)
        field(Me.TableLayoutPanel15, Me.Label88, "แจ้งเตือนล่วงหน้าก่อนวันหมดอายุ (วัน)", Me.txtWarningEDB)
        Me.Button8.Text = "บันทึก"
        Me.Button6.Text = "ลบ"
        field(Me.TableLayoutPanel15, Me.Label89, "", row({Me.Button8, Me.Button6}))
        Me.imgLst.ImageSize = New Size(16, 16)
        For i As Integer = 0 To 5 : Me.imgLst.Images.Add(New Bitmap(16, 16)) : Next
        ' Grid columns, in the index order the handlers read (check box, running number, edit and
        ' delete icons, data); a column that binds a query field names it.
        Me.checkUnSelectMattype.HeaderText = ""
        Me.checkUnSelectMattype.Width = 30
        Me.checkUnSelectMattype.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvUnSelectMattype.Columns.Add(Me.checkUnSelectMattype)
        Me.MatTypeNo.HeaderText = "ลำดับ"
        Me.dgvUnSelectMattype.Columns.Add(Me.MatTypeNo)
        Me.MatTypeName.DataPropertyName = "mattypename"
        Me.MatTypeName.HeaderText = "ประเภทวัสดุ"
        Me.dgvUnSelectMattype.Columns.Add(Me.MatTypeName)
        Me.MatTypeID.DataPropertyName = "mattypeid"
        Me.MatTypeID.HeaderText = "รหัส"
        Me.MatTypeID.Visible = False
        Me.dgvUnSelectMattype.Columns.Add(Me.MatTypeID)
        Me.SelectedMatChk.HeaderText = ""
        Me.SelectedMatChk.Width = 30
        Me.SelectedMatChk.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvSelectedMatType.Columns.Add(Me.SelectedMatChk)
        Me.SelectMatTypeNo.HeaderText = "ลำดับ"
        Me.dgvSelectedMatType.Columns.Add(Me.SelectMatTypeNo)
        Me.SelectedMatTypeName.DataPropertyName = "mattypename"
        Me.SelectedMatTypeName.HeaderText = "ประเภทวัสดุ"
        Me.dgvSelectedMatType.Columns.Add(Me.SelectedMatTypeName)
        Me.SelectedMatTypeID.DataPropertyName = "mattypeid"
        Me.SelectedMatTypeID.HeaderText = "รหัส"
        Me.SelectedMatTypeID.Visible = False
        Me.dgvSelectedMatType.Columns.Add(Me.SelectedMatTypeID)
        Me.DataGridViewCheckBoxColumn1.HeaderText = ""
        Me.DataGridViewCheckBoxColumn1.Width = 30
        Me.DataGridViewCheckBoxColumn1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvUnSelectLang.Columns.Add(Me.DataGridViewCheckBoxColumn1)
        Me.DataGridViewTextBoxColumn1.HeaderText = "ลำดับ"
        Me.dgvUnSelectLang.Columns.Add(Me.DataGridViewTextBoxColumn1)
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "langnameeng"
        Me.DataGridViewTextBoxColumn2.HeaderText = "ภาษา"
        Me.dgvUnSelectLang.Columns.Add(Me.DataGridViewTextBoxColumn2)
        Me.LANGCODE.DataPropertyName = "langcode"
        Me.LANGCODE.HeaderText = "รหัส"
        Me.LANGCODE.Visible = False
        Me.dgvUnSelectLang.Columns.Add(Me.LANGCODE)
        Me.DataGridViewCheckBoxColumn2.HeaderText = ""
        Me.DataGridViewCheckBoxColumn2.Width = 30
        Me.DataGridViewCheckBoxColumn2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvSelectedLang.Columns.Add(Me.DataGridViewCheckBoxColumn2)
        Me.DataGridViewTextBoxColumn4.HeaderText = "ลำดับ"
        Me.dgvSelectedLang.Columns.Add(Me.DataGridViewTextBoxColumn4)
        Me.SELECTEDLANGNAMETHAI.DataPropertyName = "langnameeng"
        Me.SELECTEDLANGNAMETHAI.HeaderText = "ภาษา"
        Me.dgvSelectedLang.Columns.Add(Me.SELECTEDLANGNAMETHAI)
        Me.SELECTEDLANGCODE.DataPropertyName = "langcode"
        Me.SELECTEDLANGCODE.HeaderText = "รหัส"
        Me.SELECTEDLANGCODE.Visible = False
        Me.dgvSelectedLang.Columns.Add(Me.SELECTEDLANGCODE)
        Me.check.HeaderText = ""
        Me.check.Width = 30
        Me.check.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvPriority.Columns.Add(Me.check)
        Me.DataGridViewTextBoxColumn3.HeaderText = "ลำดับ"
        Me.dgvPriority.Columns.Add(Me.DataGridViewTextBoxColumn3)
        Me.edit.Image = My.Resources.GridEdit16
        Me.edit.HeaderText = ""
        Me.edit.Width = 30
        Me.edit.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvPriority.Columns.Add(Me.edit)
        Me.Del.Image = My.Resources.GridDelete16
        Me.Del.HeaderText = ""
        Me.Del.Width = 30
        Me.Del.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvPriority.Columns.Add(Me.Del)
        Me.PRIONAME.DataPropertyName = "prioname"
        Me.PRIONAME.HeaderText = "ระดับความต้องการ"
        Me.dgvPriority.Columns.Add(Me.PRIONAME)
        Me.PRIONAMEENG.DataPropertyName = "prionameeng"
        Me.PRIONAMEENG.HeaderText = "ชื่อภาษาอังกฤษ"
        Me.dgvPriority.Columns.Add(Me.PRIONAMEENG)
        Me.PrioDesc.DataPropertyName = "priodescript"
        Me.PrioDesc.HeaderText = "คำอธิบาย"
        Me.dgvPriority.Columns.Add(Me.PrioDesc)
        Me.PRIOID.DataPropertyName = "prioid"
        Me.PRIOID.HeaderText = "รหัส"
        Me.PRIOID.Visible = False
        Me.dgvPriority.Columns.Add(Me.PRIOID)
        Dim c_dgvAcqPosition_0 As New System.Windows.Forms.DataGridViewCheckBoxColumn With {.Name = "dgvAcqPositionCol0"}
        c_dgvAcqPosition_0.HeaderText = ""
        c_dgvAcqPosition_0.Width = 30
        c_dgvAcqPosition_0.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvAcqPosition.Columns.Add(c_dgvAcqPosition_0)
        Dim c_dgvAcqPosition_1 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "dgvAcqPositionCol1"}
        c_dgvAcqPosition_1.HeaderText = "ลำดับ"
        Me.dgvAcqPosition.Columns.Add(c_dgvAcqPosition_1)
        Me.DataGridViewImageColumn2.Image = My.Resources.GridEdit16
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Width = 30
        Me.DataGridViewImageColumn2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvAcqPosition.Columns.Add(Me.DataGridViewImageColumn2)
        Dim c_dgvAcqPosition_3 As New System.Windows.Forms.DataGridViewImageColumn With {.Name = "dgvAcqPositionCol3"}
        c_dgvAcqPosition_3.Image = My.Resources.GridDelete16
        c_dgvAcqPosition_3.HeaderText = ""
        c_dgvAcqPosition_3.Width = 30
        c_dgvAcqPosition_3.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvAcqPosition.Columns.Add(c_dgvAcqPosition_3)
        Me.POSITIONID.DataPropertyName = "positionid"
        Me.POSITIONID.HeaderText = "รหัส"
        Me.POSITIONID.Visible = False
        Me.dgvAcqPosition.Columns.Add(Me.POSITIONID)
        Dim c_dgvAcqPosition_5 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "POSITIONNAMETHAI"}
        c_dgvAcqPosition_5.DataPropertyName = "positionnamethai"
        c_dgvAcqPosition_5.HeaderText = "ตำแหน่ง"
        Me.dgvAcqPosition.Columns.Add(c_dgvAcqPosition_5)
        Dim c_dgvAcqPosition_6 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "POSITIONNAMEENG"}
        c_dgvAcqPosition_6.DataPropertyName = "positionnameeng"
        c_dgvAcqPosition_6.HeaderText = "ตำแหน่ง (อังกฤษ)"
        Me.dgvAcqPosition.Columns.Add(c_dgvAcqPosition_6)
        Me.DataGridViewCheckBoxColumn6.HeaderText = ""
        Me.DataGridViewCheckBoxColumn6.Width = 30
        Me.DataGridViewCheckBoxColumn6.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvUnselectStatus.Columns.Add(Me.DataGridViewCheckBoxColumn6)
        Me.DataGridViewTextBoxColumn8.HeaderText = "ลำดับ"
        Me.dgvUnselectStatus.Columns.Add(Me.DataGridViewTextBoxColumn8)
        Me.ColPCSDETAILTHAI.DataPropertyName = "pcsdetailthai"
        Me.ColPCSDETAILTHAI.HeaderText = "สถานะ"
        Me.dgvUnselectStatus.Columns.Add(Me.ColPCSDETAILTHAI)
        Me.ColPCSID.DataPropertyName = "pcsid"
        Me.ColPCSID.HeaderText = "รหัส"
        Me.ColPCSID.Visible = False
        Me.dgvUnselectStatus.Columns.Add(Me.ColPCSID)
        Me.DataGridViewCheckBoxColumn7.HeaderText = ""
        Me.DataGridViewCheckBoxColumn7.Width = 30
        Me.DataGridViewCheckBoxColumn7.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvSelectedStatus.Columns.Add(Me.DataGridViewCheckBoxColumn7)
        Me.DataGridViewTextBoxColumn11.HeaderText = "ลำดับ"
        Me.dgvSelectedStatus.Columns.Add(Me.DataGridViewTextBoxColumn11)
        Me.ColPCSDETAILTHAI2.DataPropertyName = "pcsdetailthai"
        Me.ColPCSDETAILTHAI2.HeaderText = "สถานะ"
        Me.dgvSelectedStatus.Columns.Add(Me.ColPCSDETAILTHAI2)
        Me.ColPCSID2.DataPropertyName = "pcsid"
        Me.ColPCSID2.HeaderText = "รหัส"
        Me.ColPCSID2.Visible = False
        Me.dgvSelectedStatus.Columns.Add(Me.ColPCSID2)
        Me.ColNo.HeaderText = "ลำดับ"
        Me.dtgvSugg.Columns.Add(Me.ColNo)
        Me.ColStartDate.HeaderText = "วันเริ่มต้น"
        Me.dtgvSugg.Columns.Add(Me.ColStartDate)
        Me.ColEndDate.HeaderText = "วันสิ้นสุด"
        Me.dtgvSugg.Columns.Add(Me.ColEndDate)
        Me.Coldescription.HeaderText = "คำอธิบาย"
        Me.dtgvSugg.Columns.Add(Me.Coldescription)
        Me.Colstart.Visible = False
        Me.dtgvSugg.Columns.Add(Me.Colstart)
        Me.Colend.Visible = False
        Me.dtgvSugg.Columns.Add(Me.Colend)
        Me.Colcycid.Visible = False
        Me.dtgvSugg.Columns.Add(Me.Colcycid)
        Me.Colcycleedit.Image = My.Resources.GridEdit16
        Me.Colcycleedit.HeaderText = ""
        Me.Colcycleedit.Width = 30
        Me.Colcycleedit.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dtgvSugg.Columns.Add(Me.Colcycleedit)
        Me.DataGridViewTextBoxColumn9.HeaderText = "ครั้งที่"
        Me.dtgvClaimPolicy.Columns.Add(Me.DataGridViewTextBoxColumn9)
        Me.Amount.HeaderText = "จำนวนวัน"
        Me.dtgvClaimPolicy.Columns.Add(Me.Amount)
        Me.DataGridViewCheckBoxColumn9.HeaderText = ""
        Me.DataGridViewCheckBoxColumn9.Width = 30
        Me.DataGridViewCheckBoxColumn9.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvSelectedSugPosition.Columns.Add(Me.DataGridViewCheckBoxColumn9)
        Me.DataGridViewTextBoxColumn14.HeaderText = "ลำดับ"
        Me.dgvSelectedSugPosition.Columns.Add(Me.DataGridViewTextBoxColumn14)
        Me.Column1.Image = My.Resources.GridDelete16
        Me.Column1.Width = 30
        Me.Column1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.Column1.HeaderText = ""
        Me.Column1.Width = 30
        Me.Column1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvSelectedSugPosition.Columns.Add(Me.Column1)
        Me.colpositionname.DataPropertyName = "positionname"
        Me.colpositionname.HeaderText = "ตำแหน่ง"
        Me.dgvSelectedSugPosition.Columns.Add(Me.colpositionname)
        Me.Colpositionid.DataPropertyName = "pttypeid"
        Me.Colpositionid.HeaderText = "รหัส"
        Me.Colpositionid.Visible = False
        Me.dgvSelectedSugPosition.Columns.Add(Me.Colpositionid)
        Me.Collocationid.DataPropertyName = "locationid"
        Me.Collocationid.HeaderText = "สาขา"
        Me.Collocationid.Visible = False
        Me.dgvSelectedSugPosition.Columns.Add(Me.Collocationid)
        Me.DataGridViewCheckBoxColumn10.HeaderText = ""
        Me.DataGridViewCheckBoxColumn10.Width = 30
        Me.DataGridViewCheckBoxColumn10.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvESuggest.Columns.Add(Me.DataGridViewCheckBoxColumn10)
        Me.DataGridViewTextBoxColumn13.HeaderText = "ลำดับ"
        Me.dgvESuggest.Columns.Add(Me.DataGridViewTextBoxColumn13)
        Me.DataGridViewImageColumn5.Image = My.Resources.GridDelete16
        Me.DataGridViewImageColumn5.HeaderText = ""
        Me.DataGridViewImageColumn5.Width = 30
        Me.DataGridViewImageColumn5.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvESuggest.Columns.Add(Me.DataGridViewImageColumn5)
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "positionname"
        Me.DataGridViewTextBoxColumn15.HeaderText = "ตำแหน่ง"
        Me.dgvESuggest.Columns.Add(Me.DataGridViewTextBoxColumn15)
        Me.Colepositionid.DataPropertyName = "pttypeid"
        Me.Colepositionid.HeaderText = "รหัส"
        Me.Colepositionid.Visible = False
        Me.dgvESuggest.Columns.Add(Me.Colepositionid)
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "locationid"
        Me.DataGridViewTextBoxColumn20.HeaderText = "สาขา"
        Me.DataGridViewTextBoxColumn20.Visible = False
        Me.dgvESuggest.Columns.Add(Me.DataGridViewTextBoxColumn20)
        Me.DataGridViewCheckBoxColumn11.HeaderText = ""
        Me.DataGridViewCheckBoxColumn11.Width = 30
        Me.DataGridViewCheckBoxColumn11.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvExaimeTeam.Columns.Add(Me.DataGridViewCheckBoxColumn11)
        Me.DataGridViewTextBoxColumn16.HeaderText = "ลำดับ"
        Me.dgvExaimeTeam.Columns.Add(Me.DataGridViewTextBoxColumn16)
        Me.DataGridViewTextBoxColumn21.HeaderText = "กลุ่มตรวจรับ"
        Me.dgvExaimeTeam.Columns.Add(Me.DataGridViewTextBoxColumn21)
        Me.ColEXCTEAMID1.HeaderText = "รหัส"
        Me.ColEXCTEAMID1.Visible = False
        Me.dgvExaimeTeam.Columns.Add(Me.ColEXCTEAMID1)
        Me.DataGridViewTextBoxColumn23.HeaderText = "ค่าเริ่มต้น"
        Me.dgvExaimeTeam.Columns.Add(Me.DataGridViewTextBoxColumn23)
        Me.DataGridViewTextBoxColumn24.HeaderText = "สถานะ"
        Me.dgvExaimeTeam.Columns.Add(Me.DataGridViewTextBoxColumn24)
        Me.DataGridViewImageColumn12.Image = My.Resources.GridEdit16
        Me.DataGridViewImageColumn12.HeaderText = ""
        Me.DataGridViewImageColumn12.Width = 30
        Me.DataGridViewImageColumn12.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvExaimeTeam.Columns.Add(Me.DataGridViewImageColumn12)
        Me.DataGridViewImageColumn13.Image = My.Resources.GridDelete16
        Me.DataGridViewImageColumn13.HeaderText = ""
        Me.DataGridViewImageColumn13.Width = 30
        Me.DataGridViewImageColumn13.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvExaimeTeam.Columns.Add(Me.DataGridViewImageColumn13)
        Me.DataGridViewTextBoxColumn17.HeaderText = "ลำดับ"
        Me.dgvExamineInTeam.Columns.Add(Me.DataGridViewTextBoxColumn17)
        Me.DataGridViewTextBoxColumn18.HeaderText = "ชื่อ"
        Me.dgvExamineInTeam.Columns.Add(Me.DataGridViewTextBoxColumn18)
        Me.DataGridViewTextBoxColumn19.HeaderText = "ตำแหน่ง"
        Me.dgvExamineInTeam.Columns.Add(Me.DataGridViewTextBoxColumn19)
        Me.DataGridViewCheckBoxColumn4.HeaderText = ""
        Me.DataGridViewCheckBoxColumn4.Width = 30
        Me.DataGridViewCheckBoxColumn4.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvDocList.Columns.Add(Me.DataGridViewCheckBoxColumn4)
        Me.DataGridViewTextBoxColumn6.HeaderText = "ลำดับ"
        Me.dgvDocList.Columns.Add(Me.DataGridViewTextBoxColumn6)
        Me.DOCNAME.HeaderText = "เอกสาร"
        Me.dgvDocList.Columns.Add(Me.DOCNAME)
        Me.TYPENAME.HeaderText = "ประเภท"
        Me.dgvDocList.Columns.Add(Me.TYPENAME)
        Me.DOCID.HeaderText = "รหัส"
        Me.DOCID.Visible = False
        Me.dgvDocList.Columns.Add(Me.DOCID)
        Me.Coldoctype.Visible = False
        Me.dgvDocList.Columns.Add(Me.Coldoctype)
        Me.DataGridViewImageColumn3.Image = My.Resources.GridEdit16
        Me.DataGridViewImageColumn3.HeaderText = ""
        Me.DataGridViewImageColumn3.Width = 30
        Me.DataGridViewImageColumn3.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvDocList.Columns.Add(Me.DataGridViewImageColumn3)
        Me.DataGridViewCheckBoxColumn5.HeaderText = ""
        Me.DataGridViewCheckBoxColumn5.Width = 30
        Me.DataGridViewCheckBoxColumn5.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvCause.Columns.Add(Me.DataGridViewCheckBoxColumn5)
        Me.DataGridViewTextBoxColumn7.HeaderText = "ลำดับ"
        Me.dgvCause.Columns.Add(Me.DataGridViewTextBoxColumn7)
        Me.Colcausethai.HeaderText = "สาเหตุ"
        Me.dgvCause.Columns.Add(Me.Colcausethai)
        Me.Colcauseeng.HeaderText = "สาเหตุ (อังกฤษ)"
        Me.dgvCause.Columns.Add(Me.Colcauseeng)
        Me.Colcauseid.HeaderText = "รหัส"
        Me.Colcauseid.Visible = False
        Me.dgvCause.Columns.Add(Me.Colcauseid)
        Me.Column2.Image = My.Resources.GridEdit16
        Me.Column2.Width = 30
        Me.Column2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.Column2.HeaderText = ""
        Me.Column2.Width = 30
        Me.Column2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvCause.Columns.Add(Me.Column2)
        Me.DataGridViewImageColumn4.Image = My.Resources.GridDelete16
        Me.DataGridViewImageColumn4.HeaderText = ""
        Me.DataGridViewImageColumn4.Width = 30
        Me.DataGridViewImageColumn4.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.dgvCause.Columns.Add(Me.DataGridViewImageColumn4)
        Dim c_dgvCurrency_0 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "dgvCurrencyCol0"}
        c_dgvCurrency_0.HeaderText = "ลำดับ"
        Me.dgvCurrency.Columns.Add(c_dgvCurrency_0)
        Dim c_dgvCurrency_1 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "dgvCurrencyCol1"}
        c_dgvCurrency_1.HeaderText = "ประเทศ"
        Me.dgvCurrency.Columns.Add(c_dgvCurrency_1)
        Dim c_dgvCurrency_2 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "dgvCurrencyCol2"}
        c_dgvCurrency_2.HeaderText = "สกุลเงิน"
        Me.dgvCurrency.Columns.Add(c_dgvCurrency_2)
        Dim c_dgvCurrency_3 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "dgvCurrencyCol3"}
        c_dgvCurrency_3.HeaderText = "อัตรา"
        Me.dgvCurrency.Columns.Add(c_dgvCurrency_3)
        Dim c_dgvCurrency_4 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "dgvCurrencyCol4"}
        c_dgvCurrency_4.HeaderText = "ปรับปรุงล่าสุด"
        Me.dgvCurrency.Columns.Add(c_dgvCurrency_4)
        Dim c_dgvCurrency_5 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "dgvCurrencyCol5"}
        c_dgvCurrency_5.Visible = False
        Me.dgvCurrency.Columns.Add(c_dgvCurrency_5)
        Dim c_dgvCurrency_6 As New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "dgvCurrencyCol6"}
        c_dgvCurrency_6.Visible = False
        Me.dgvCurrency.Columns.Add(c_dgvCurrency_6)
        pnlBackground.Controls.Add(Me.TCPOACQMain)
        Me.ClientSize = New Size(1100, 700)
        Me.Text = "นโยบายงานจัดซื้อ"
    End Sub
End Class
