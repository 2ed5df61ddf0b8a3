Partial Class UCUser
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCUser))
        Me.pnlUser = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.pnlUserdetail = New System.Windows.Forms.Panel()
        Me.gbxSelfcheck = New System.Windows.Forms.GroupBox()
        Me.lblsip2pwd = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtsip2pwd = New System.Windows.Forms.TextBox()
        Me.pbSelfcheckhelp = New System.Windows.Forms.PictureBox()
        Me.lklbChangeSelfcheckPassword = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlDD = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnEditDDlocation = New System.Windows.Forms.Button()
        Me.txtddLocation = New System.Windows.Forms.TextBox()
        Me.pnlDeposit = New System.Windows.Forms.Panel()
        Me.pnlbalance = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblcurrentDeposit = New System.Windows.Forms.Label()
        Me.mnuDeposit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuReill = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLastContactDate = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLastContactAct = New System.Windows.Forms.Label()
        Me.txtUserNote = New System.Windows.Forms.TextBox()
        Me.txtOfficerNote = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pnlOpaclogin = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtpwd = New System.Windows.Forms.TextBox()
        Me.lblrePwd = New System.Windows.Forms.Label()
        Me.lblpwd = New System.Windows.Forms.Label()
        Me.pbrepwdhelp = New System.Windows.Forms.PictureBox()
        Me.lblstarRePwd = New System.Windows.Forms.Label()
        Me.lblstarpwd = New System.Windows.Forms.Label()
        Me.pbpwdhelp = New System.Windows.Forms.PictureBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblstarusername = New System.Windows.Forms.Label()
        Me.lklbChangePassword = New System.Windows.Forms.LinkLabel()
        Me.chkLIBRARIANFLAG = New System.Windows.Forms.CheckBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.lblusername = New System.Windows.Forms.Label()
        Me.txtRePwd = New System.Windows.Forms.TextBox()
        Me.txtopacemail = New System.Windows.Forms.TextBox()
        Me.chkADMINFLAG = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkDASHBOARDFLAG = New System.Windows.Forms.CheckBox()
        Me.chkAPPROVEFLAG = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtUsercode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlStartexpired = New System.Windows.Forms.Panel()
        Me.dtpExpiredate = New System.Windows.Forms.DateTimePicker()
        Me.rbtSpfExpiredate = New System.Windows.Forms.RadioButton()
        Me.rbtNotSpfExpiredate = New System.Windows.Forms.RadioButton()
        Me.lblExpiredate = New System.Windows.Forms.Label()
        Me.btneditstartdate = New System.Windows.Forms.Button()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.cboPTType = New System.Windows.Forms.ComboBox()
        Me.lblLockStatus = New System.Windows.Forms.Label()
        Me.cbostatus = New System.Windows.Forms.ComboBox()
        Me.lblGrouptype = New System.Windows.Forms.Label()
        Me.btnEditStatus = New System.Windows.Forms.Button()
        Me.cboPTGroup = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblPTtype = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnGenBarcode = New System.Windows.Forms.Button()
        Me.lblUserbarcode = New System.Windows.Forms.Label()
        Me.btnPriority = New System.Windows.Forms.Button()
        Me.imgPriority = New System.Windows.Forms.ImageList(Me.components)
        Me.btneditexpiredate = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblLock = New System.Windows.Forms.Label()
        Me.btnLock = New System.Windows.Forms.Button()
        Me.rbtnewnotlock = New System.Windows.Forms.RadioButton()
        Me.rbtnewlock = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.gbstud = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.dtpStudEnd = New System.Windows.Forms.DateTimePicker()
        Me.rbtSpecifyStudEndDate = New System.Windows.Forms.RadioButton()
        Me.rbtNotSpecifyStudEnd = New System.Windows.Forms.RadioButton()
        Me.lblStudentIden = New System.Windows.Forms.Label()
        Me.txtStudentIDen = New System.Windows.Forms.TextBox()
        Me.lblStudEnd = New System.Windows.Forms.Label()
        Me.txtProgramName = New System.Windows.Forms.TextBox()
        Me.dtpStudStart = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblStudStart = New System.Windows.Forms.Label()
        Me.cboLevel = New System.Windows.Forms.ComboBox()
        Me.lblFaculty = New System.Windows.Forms.Label()
        Me.lblProgram = New System.Windows.Forms.Label()
        Me.btnFaculty = New System.Windows.Forms.Button()
        Me.txtfacultyName = New System.Windows.Forms.TextBox()
        Me.gbEmp = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblEmpID = New System.Windows.Forms.Label()
        Me.pnlempstart = New System.Windows.Forms.Panel()
        Me.dtpEmpStartdate = New System.Windows.Forms.DateTimePicker()
        Me.rbtSpfEmpstartdate = New System.Windows.Forms.RadioButton()
        Me.rbtNotSpfEmpstartdate = New System.Windows.Forms.RadioButton()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.cboPosition = New System.Windows.Forms.ComboBox()
        Me.lblEmpStartdate = New System.Windows.Forms.Label()
        Me.txtEmpID = New System.Windows.Forms.TextBox()
        Me.lsvAgencies = New System.Windows.Forms.ListView()
        Me.lblDivision = New System.Windows.Forms.Label()
        Me.btnSelectAgencies = New System.Windows.Forms.Button()
        Me.lblEmpExpiredate = New System.Windows.Forms.Label()
        Me.pnlempexpired = New System.Windows.Forms.Panel()
        Me.dtpEmpExpiredate = New System.Windows.Forms.DateTimePicker()
        Me.rbtSpfEmpExpiredate = New System.Windows.Forms.RadioButton()
        Me.rbtNotSpfEmpExpire = New System.Windows.Forms.RadioButton()
        Me.GbExt = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAddExtPerson = New System.Windows.Forms.Button()
        Me.lblExtAgenciesL1 = New System.Windows.Forms.Label()
        Me.cboExtPersonType = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPulinetID = New System.Windows.Forms.TextBox()
        Me.txtexthost = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.MenuStrip()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tsbSaveUser = New System.Windows.Forms.ToolStripButton()
        Me.pnlUser.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlUserdetail.SuspendLayout()
        Me.gbxSelfcheck.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        CType(Me.pbSelfcheckhelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlDD.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlDeposit.SuspendLayout()
        Me.pnlbalance.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.mnuDeposit.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlOpaclogin.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pbrepwdhelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbpwdhelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.pnlStartexpired.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbstud.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.gbEmp.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pnlempstart.SuspendLayout()
        Me.pnlempexpired.SuspendLayout()
        Me.GbExt.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlUser
        '
        Me.pnlUser.BackColor = System.Drawing.Color.Transparent
        Me.pnlUser.Controls.Add(Me.TabControl1)
        Me.pnlUser.Controls.Add(Me.cmdSave)
        resources.ApplyResources(Me.pnlUser, "pnlUser")
        Me.pnlUser.Name = "pnlUser"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.Panel8)
        Me.TabPage1.Name = "TabPage1"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel8.Controls.Add(Me.pnlUserdetail)
        Me.Panel8.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'pnlUserdetail
        '
        resources.ApplyResources(Me.pnlUserdetail, "pnlUserdetail")
        Me.pnlUserdetail.BackColor = System.Drawing.Color.Transparent
        Me.pnlUserdetail.Controls.Add(Me.gbxSelfcheck)
        Me.pnlUserdetail.Controls.Add(Me.Panel1)
        Me.pnlUserdetail.Controls.Add(Me.GroupBox2)
        Me.pnlUserdetail.Controls.Add(Me.GroupBox4)
        Me.pnlUserdetail.Controls.Add(Me.GroupBox1)
        Me.pnlUserdetail.Name = "pnlUserdetail"
        '
        'gbxSelfcheck
        '
        Me.gbxSelfcheck.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbxSelfcheck.Controls.Add(Me.lblsip2pwd)
        Me.gbxSelfcheck.Controls.Add(Me.FlowLayoutPanel3)
        resources.ApplyResources(Me.gbxSelfcheck, "gbxSelfcheck")
        Me.gbxSelfcheck.Name = "gbxSelfcheck"
        Me.gbxSelfcheck.TabStop = False
        '
        'lblsip2pwd
        '
        resources.ApplyResources(Me.lblsip2pwd, "lblsip2pwd")
        Me.lblsip2pwd.Name = "lblsip2pwd"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.txtsip2pwd)
        Me.FlowLayoutPanel3.Controls.Add(Me.pbSelfcheckhelp)
        Me.FlowLayoutPanel3.Controls.Add(Me.lklbChangeSelfcheckPassword)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'txtsip2pwd
        '
        resources.ApplyResources(Me.txtsip2pwd, "txtsip2pwd")
        Me.txtsip2pwd.Name = "txtsip2pwd"
        '
        'pbSelfcheckhelp
        '
        resources.ApplyResources(Me.pbSelfcheckhelp, "pbSelfcheckhelp")
        Me.pbSelfcheckhelp.Name = "pbSelfcheckhelp"
        Me.pbSelfcheckhelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbSelfcheckhelp, resources.GetString("pbSelfcheckhelp.ToolTip"))
        '
        'lklbChangeSelfcheckPassword
        '
        resources.ApplyResources(Me.lklbChangeSelfcheckPassword, "lklbChangeSelfcheckPassword")
        Me.lklbChangeSelfcheckPassword.Name = "lklbChangeSelfcheckPassword"
        Me.lklbChangeSelfcheckPassword.TabStop = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlDD)
        Me.Panel1.Controls.Add(Me.pnlDeposit)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'pnlDD
        '
        Me.pnlDD.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.pnlDD, "pnlDD")
        Me.pnlDD.Name = "pnlDD"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.btnEditDDlocation)
        Me.GroupBox3.Controls.Add(Me.txtddLocation)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'btnEditDDlocation
        '
        Me.btnEditDDlocation.BackgroundImage = My.Resources.Resources.Edit24
        resources.ApplyResources(Me.btnEditDDlocation, "btnEditDDlocation")
        Me.btnEditDDlocation.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.btnEditDDlocation.Name = "btnEditDDlocation"
        Me.ToolTip1.SetToolTip(Me.btnEditDDlocation, resources.GetString("btnEditDDlocation.ToolTip"))
        Me.btnEditDDlocation.UseVisualStyleBackColor = True
        '
        'txtddLocation
        '
        resources.ApplyResources(Me.txtddLocation, "txtddLocation")
        Me.txtddLocation.Name = "txtddLocation"
        Me.txtddLocation.ReadOnly = True
        '
        'pnlDeposit
        '
        Me.pnlDeposit.Controls.Add(Me.pnlbalance)
        resources.ApplyResources(Me.pnlDeposit, "pnlDeposit")
        Me.pnlDeposit.Name = "pnlDeposit"
        '
        'pnlbalance
        '
        resources.ApplyResources(Me.pnlbalance, "pnlbalance")
        Me.pnlbalance.Controls.Add(Me.Panel4)
        Me.pnlbalance.Controls.Add(Me.Panel5)
        Me.pnlbalance.Name = "pnlbalance"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblcurrentDeposit)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'lblcurrentDeposit
        '
        resources.ApplyResources(Me.lblcurrentDeposit, "lblcurrentDeposit")
        Me.lblcurrentDeposit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcurrentDeposit.ContextMenuStrip = Me.mnuDeposit
        Me.lblcurrentDeposit.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.lblcurrentDeposit.Name = "lblcurrentDeposit"
        '
        'mnuDeposit
        '
        Me.mnuDeposit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReill})
        Me.mnuDeposit.Name = "mnuDeposit"
        resources.ApplyResources(Me.mnuDeposit, "mnuDeposit")
        '
        'mnuReill
        '
        resources.ApplyResources(Me.mnuReill, "mnuReill")
        Me.mnuReill.Name = "mnuReill"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel5.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtLastContactDate, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtLastContactAct, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtUserNote, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtOfficerNote, 1, 4)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.TabStop = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtLastContactDate
        '
        resources.ApplyResources(Me.txtLastContactDate, "txtLastContactDate")
        Me.txtLastContactDate.BackColor = System.Drawing.Color.White
        Me.txtLastContactDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLastContactDate.Name = "txtLastContactDate"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtLastContactAct
        '
        Me.txtLastContactAct.BackColor = System.Drawing.Color.White
        Me.txtLastContactAct.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtLastContactAct, "txtLastContactAct")
        Me.txtLastContactAct.Name = "txtLastContactAct"
        '
        'txtUserNote
        '
        resources.ApplyResources(Me.txtUserNote, "txtUserNote")
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtUserNote, 3)
        Me.txtUserNote.Name = "txtUserNote"
        '
        'txtOfficerNote
        '
        resources.ApplyResources(Me.txtOfficerNote, "txtOfficerNote")
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtOfficerNote, 3)
        Me.txtOfficerNote.Name = "txtOfficerNote"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox4.Controls.Add(Me.pnlOpaclogin)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'pnlOpaclogin
        '
        Me.pnlOpaclogin.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlOpaclogin, "pnlOpaclogin")
        Me.pnlOpaclogin.Name = "pnlOpaclogin"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtpwd, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblrePwd, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpwd, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pbrepwdhelp, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblstarRePwd, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblstarpwd, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pbpwdhelp, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblstarusername, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lklbChangePassword, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkLIBRARIANFLAG, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUsername, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblusername, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRePwd, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtopacemail, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chkADMINFLAG, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkDASHBOARDFLAG, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.chkAPPROVEFLAG, 1, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtpwd
        '
        resources.ApplyResources(Me.txtpwd, "txtpwd")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtpwd, 2)
        Me.txtpwd.Name = "txtpwd"
        '
        'lblrePwd
        '
        resources.ApplyResources(Me.lblrePwd, "lblrePwd")
        Me.lblrePwd.Name = "lblrePwd"
        '
        'lblpwd
        '
        resources.ApplyResources(Me.lblpwd, "lblpwd")
        Me.lblpwd.Name = "lblpwd"
        '
        'pbrepwdhelp
        '
        resources.ApplyResources(Me.pbrepwdhelp, "pbrepwdhelp")
        Me.pbrepwdhelp.Name = "pbrepwdhelp"
        Me.pbrepwdhelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbrepwdhelp, resources.GetString("pbrepwdhelp.ToolTip"))
        '
        'lblstarRePwd
        '
        resources.ApplyResources(Me.lblstarRePwd, "lblstarRePwd")
        Me.lblstarRePwd.ForeColor = System.Drawing.Color.Red
        Me.lblstarRePwd.Name = "lblstarRePwd"
        '
        'lblstarpwd
        '
        resources.ApplyResources(Me.lblstarpwd, "lblstarpwd")
        Me.lblstarpwd.ForeColor = System.Drawing.Color.Red
        Me.lblstarpwd.Name = "lblstarpwd"
        '
        'pbpwdhelp
        '
        resources.ApplyResources(Me.pbpwdhelp, "pbpwdhelp")
        Me.pbpwdhelp.Name = "pbpwdhelp"
        Me.pbpwdhelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbpwdhelp, resources.GetString("pbpwdhelp.ToolTip"))
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'lblstarusername
        '
        resources.ApplyResources(Me.lblstarusername, "lblstarusername")
        Me.lblstarusername.ForeColor = System.Drawing.Color.Red
        Me.lblstarusername.Name = "lblstarusername"
        '
        'lklbChangePassword
        '
        resources.ApplyResources(Me.lklbChangePassword, "lklbChangePassword")
        Me.lklbChangePassword.Name = "lklbChangePassword"
        Me.lklbChangePassword.TabStop = True
        '
        'chkLIBRARIANFLAG
        '
        resources.ApplyResources(Me.chkLIBRARIANFLAG, "chkLIBRARIANFLAG")
        Me.chkLIBRARIANFLAG.Name = "chkLIBRARIANFLAG"
        Me.chkLIBRARIANFLAG.UseVisualStyleBackColor = True
        '
        'txtUsername
        '
        resources.ApplyResources(Me.txtUsername, "txtUsername")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtUsername, 2)
        Me.txtUsername.Name = "txtUsername"
        '
        'lblusername
        '
        resources.ApplyResources(Me.lblusername, "lblusername")
        Me.lblusername.Name = "lblusername"
        '
        'txtRePwd
        '
        resources.ApplyResources(Me.txtRePwd, "txtRePwd")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtRePwd, 2)
        Me.txtRePwd.Name = "txtRePwd"
        '
        'txtopacemail
        '
        resources.ApplyResources(Me.txtopacemail, "txtopacemail")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtopacemail, 2)
        Me.txtopacemail.Name = "txtopacemail"
        '
        'chkADMINFLAG
        '
        resources.ApplyResources(Me.chkADMINFLAG, "chkADMINFLAG")
        Me.chkADMINFLAG.Name = "chkADMINFLAG"
        Me.chkADMINFLAG.UseVisualStyleBackColor = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'chkDASHBOARDFLAG
        '
        resources.ApplyResources(Me.chkDASHBOARDFLAG, "chkDASHBOARDFLAG")
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkDASHBOARDFLAG, 3)
        Me.chkDASHBOARDFLAG.Name = "chkDASHBOARDFLAG"
        Me.chkDASHBOARDFLAG.UseVisualStyleBackColor = True
        '
        'chkAPPROVEFLAG
        '
        resources.ApplyResources(Me.chkAPPROVEFLAG, "chkAPPROVEFLAG")
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkAPPROVEFLAG, 4)
        Me.chkAPPROVEFLAG.Name = "chkAPPROVEFLAG"
        Me.chkAPPROVEFLAG.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.txtUsercode, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.pnlStartexpired, 1, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.lblExpiredate, 0, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.btneditstartdate, 2, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.dtpStartDate, 1, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.lblStartDate, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.cboPTType, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblLockStatus, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.cbostatus, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.lblGrouptype, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnEditStatus, 2, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.cboPTGroup, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblPTtype, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblStatus, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.lblLocation, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.cboLocation, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label6, 5, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label13, 5, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.btnGenBarcode, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblUserbarcode, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnPriority, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btneditexpiredate, 4, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.FlowLayoutPanel1, 1, 5)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.TabStop = True
        '
        'txtUsercode
        '
        resources.ApplyResources(Me.txtUsercode, "txtUsercode")
        Me.txtUsercode.Name = "txtUsercode"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'pnlStartexpired
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.pnlStartexpired, 3)
        Me.pnlStartexpired.Controls.Add(Me.dtpExpiredate)
        Me.pnlStartexpired.Controls.Add(Me.rbtSpfExpiredate)
        Me.pnlStartexpired.Controls.Add(Me.rbtNotSpfExpiredate)
        resources.ApplyResources(Me.pnlStartexpired, "pnlStartexpired")
        Me.pnlStartexpired.Name = "pnlStartexpired"
        Me.TableLayoutPanel5.SetRowSpan(Me.pnlStartexpired, 2)
        '
        'dtpExpiredate
        '
        resources.ApplyResources(Me.dtpExpiredate, "dtpExpiredate")
        Me.dtpExpiredate.Name = "dtpExpiredate"
        '
        'rbtSpfExpiredate
        '
        resources.ApplyResources(Me.rbtSpfExpiredate, "rbtSpfExpiredate")
        Me.rbtSpfExpiredate.Name = "rbtSpfExpiredate"
        Me.rbtSpfExpiredate.UseVisualStyleBackColor = True
        '
        'rbtNotSpfExpiredate
        '
        resources.ApplyResources(Me.rbtNotSpfExpiredate, "rbtNotSpfExpiredate")
        Me.rbtNotSpfExpiredate.Checked = True
        Me.rbtNotSpfExpiredate.Name = "rbtNotSpfExpiredate"
        Me.rbtNotSpfExpiredate.TabStop = True
        Me.rbtNotSpfExpiredate.UseVisualStyleBackColor = True
        '
        'lblExpiredate
        '
        resources.ApplyResources(Me.lblExpiredate, "lblExpiredate")
        Me.lblExpiredate.Name = "lblExpiredate"
        '
        'btneditstartdate
        '
        resources.ApplyResources(Me.btneditstartdate, "btneditstartdate")
        Me.btneditstartdate.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.btneditstartdate.Name = "btneditstartdate"
        Me.btneditstartdate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btneditstartdate, resources.GetString("btneditstartdate.ToolTip"))
        Me.btneditstartdate.UseVisualStyleBackColor = True
        '
        'dtpStartDate
        '
        resources.ApplyResources(Me.dtpStartDate, "dtpStartDate")
        Me.dtpStartDate.Name = "dtpStartDate"
        '
        'lblStartDate
        '
        resources.ApplyResources(Me.lblStartDate, "lblStartDate")
        Me.lblStartDate.Name = "lblStartDate"
        '
        'cboPTType
        '
        resources.ApplyResources(Me.cboPTType, "cboPTType")
        Me.TableLayoutPanel5.SetColumnSpan(Me.cboPTType, 4)
        Me.cboPTType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPTType.FormattingEnabled = True
        Me.cboPTType.Name = "cboPTType"
        '
        'lblLockStatus
        '
        resources.ApplyResources(Me.lblLockStatus, "lblLockStatus")
        Me.lblLockStatus.Name = "lblLockStatus"
        '
        'cbostatus
        '
        Me.cbostatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbostatus, "cbostatus")
        Me.cbostatus.FormattingEnabled = True
        Me.cbostatus.Name = "cbostatus"
        '
        'lblGrouptype
        '
        resources.ApplyResources(Me.lblGrouptype, "lblGrouptype")
        Me.lblGrouptype.Name = "lblGrouptype"
        '
        'btnEditStatus
        '
        resources.ApplyResources(Me.btnEditStatus, "btnEditStatus")
        Me.btnEditStatus.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.btnEditStatus.Name = "btnEditStatus"
        Me.btnEditStatus.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnEditStatus, resources.GetString("btnEditStatus.ToolTip"))
        Me.btnEditStatus.UseVisualStyleBackColor = True
        '
        'cboPTGroup
        '
        resources.ApplyResources(Me.cboPTGroup, "cboPTGroup")
        Me.cboPTGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPTGroup.FormattingEnabled = True
        Me.cboPTGroup.Name = "cboPTGroup"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Name = "Label7"
        '
        'lblPTtype
        '
        resources.ApplyResources(Me.lblPTtype, "lblPTtype")
        Me.lblPTtype.Name = "lblPTtype"
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.Name = "lblStatus"
        '
        'lblLocation
        '
        resources.ApplyResources(Me.lblLocation, "lblLocation")
        Me.lblLocation.Name = "lblLocation"
        '
        'cboLocation
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.cboLocation, 4)
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLocation, "cboLocation")
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Name = "cboLocation"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Name = "Label13"
        '
        'btnGenBarcode
        '
        Me.btnGenBarcode.BackgroundImage = My.Resources.Resources.AddMember24
        resources.ApplyResources(Me.btnGenBarcode, "btnGenBarcode")
        Me.btnGenBarcode.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.btnGenBarcode.Name = "btnGenBarcode"
        Me.btnGenBarcode.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnGenBarcode, resources.GetString("btnGenBarcode.ToolTip"))
        Me.btnGenBarcode.UseVisualStyleBackColor = True
        '
        'lblUserbarcode
        '
        resources.ApplyResources(Me.lblUserbarcode, "lblUserbarcode")
        Me.lblUserbarcode.Name = "lblUserbarcode"
        '
        'btnPriority
        '
        resources.ApplyResources(Me.btnPriority, "btnPriority")
        Me.btnPriority.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.btnPriority.ImageList = Me.imgPriority
        Me.btnPriority.Name = "btnPriority"
        Me.btnPriority.TabStop = False
        Me.btnPriority.UseVisualStyleBackColor = True
        '
        'imgPriority
        '
        Me.imgPriority.ImageStream = CType(resources.GetObject("imgPriority.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgPriority.TransparentColor = System.Drawing.Color.Transparent
        Me.imgPriority.Images.SetKeyName(0, "high.jpg")
        Me.imgPriority.Images.SetKeyName(1, "Medium.jpg")
        Me.imgPriority.Images.SetKeyName(2, "low.jpg")
        '
        'btneditexpiredate
        '
        resources.ApplyResources(Me.btneditexpiredate, "btneditexpiredate")
        Me.btneditexpiredate.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.btneditexpiredate.Name = "btneditexpiredate"
        Me.btneditexpiredate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btneditexpiredate, resources.GetString("btneditexpiredate.ToolTip"))
        Me.btneditexpiredate.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.FlowLayoutPanel1, 5)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblLock)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnLock)
        Me.FlowLayoutPanel1.Controls.Add(Me.rbtnewnotlock)
        Me.FlowLayoutPanel1.Controls.Add(Me.rbtnewlock)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'lblLock
        '
        Me.lblLock.BackColor = System.Drawing.SystemColors.Control
        Me.lblLock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblLock, "lblLock")
        Me.lblLock.Name = "lblLock"
        '
        'btnLock
        '
        Me.btnLock.BackgroundImage = My.Resources.Resources.Lock24
        resources.ApplyResources(Me.btnLock, "btnLock")
        Me.btnLock.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.btnLock.Name = "btnLock"
        Me.btnLock.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnLock, resources.GetString("btnLock.ToolTip"))
        Me.btnLock.UseVisualStyleBackColor = True
        '
        'rbtnewnotlock
        '
        resources.ApplyResources(Me.rbtnewnotlock, "rbtnewnotlock")
        Me.rbtnewnotlock.Checked = True
        Me.rbtnewnotlock.Name = "rbtnewnotlock"
        Me.rbtnewnotlock.TabStop = True
        Me.rbtnewnotlock.UseVisualStyleBackColor = True
        '
        'rbtnewlock
        '
        resources.ApplyResources(Me.rbtnewlock, "rbtnewlock")
        Me.rbtnewlock.Name = "rbtnewlock"
        Me.rbtnewlock.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Name = "TabPage2"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.gbstud)
        Me.Panel2.Controls.Add(Me.gbEmp)
        Me.Panel2.Controls.Add(Me.GbExt)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'gbstud
        '
        Me.gbstud.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbstud.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.gbstud, "gbstud")
        Me.gbstud.Name = "gbstud"
        Me.gbstud.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Panel6, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lblStudentIden, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtStudentIDen, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblStudEnd, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.txtProgramName, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.dtpStudStart, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblStudStart, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cboLevel, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblFaculty, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblProgram, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.btnFaculty, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtfacultyName, 1, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.TabStop = True
        '
        'Panel6
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.Panel6, 3)
        Me.Panel6.Controls.Add(Me.dtpStudEnd)
        Me.Panel6.Controls.Add(Me.rbtSpecifyStudEndDate)
        Me.Panel6.Controls.Add(Me.rbtNotSpecifyStudEnd)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        Me.TableLayoutPanel4.SetRowSpan(Me.Panel6, 2)
        '
        'dtpStudEnd
        '
        resources.ApplyResources(Me.dtpStudEnd, "dtpStudEnd")
        Me.dtpStudEnd.Name = "dtpStudEnd"
        '
        'rbtSpecifyStudEndDate
        '
        resources.ApplyResources(Me.rbtSpecifyStudEndDate, "rbtSpecifyStudEndDate")
        Me.rbtSpecifyStudEndDate.Name = "rbtSpecifyStudEndDate"
        Me.rbtSpecifyStudEndDate.UseVisualStyleBackColor = True
        '
        'rbtNotSpecifyStudEnd
        '
        resources.ApplyResources(Me.rbtNotSpecifyStudEnd, "rbtNotSpecifyStudEnd")
        Me.rbtNotSpecifyStudEnd.Checked = True
        Me.rbtNotSpecifyStudEnd.Name = "rbtNotSpecifyStudEnd"
        Me.rbtNotSpecifyStudEnd.TabStop = True
        Me.rbtNotSpecifyStudEnd.UseVisualStyleBackColor = True
        '
        'lblStudentIden
        '
        resources.ApplyResources(Me.lblStudentIden, "lblStudentIden")
        Me.lblStudentIden.Name = "lblStudentIden"
        '
        'txtStudentIDen
        '
        resources.ApplyResources(Me.txtStudentIDen, "txtStudentIDen")
        Me.txtStudentIDen.Name = "txtStudentIDen"
        '
        'lblStudEnd
        '
        resources.ApplyResources(Me.lblStudEnd, "lblStudEnd")
        Me.lblStudEnd.Name = "lblStudEnd"
        '
        'txtProgramName
        '
        resources.ApplyResources(Me.txtProgramName, "txtProgramName")
        Me.txtProgramName.Name = "txtProgramName"
        Me.txtProgramName.ReadOnly = True
        '
        'dtpStudStart
        '
        resources.ApplyResources(Me.dtpStudStart, "dtpStudStart")
        Me.dtpStudStart.Name = "dtpStudStart"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lblStudStart
        '
        resources.ApplyResources(Me.lblStudStart, "lblStudStart")
        Me.lblStudStart.Name = "lblStudStart"
        '
        'cboLevel
        '
        Me.cboLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLevel, "cboLevel")
        Me.cboLevel.FormattingEnabled = True
        Me.cboLevel.Name = "cboLevel"
        '
        'lblFaculty
        '
        resources.ApplyResources(Me.lblFaculty, "lblFaculty")
        Me.lblFaculty.Name = "lblFaculty"
        '
        'lblProgram
        '
        resources.ApplyResources(Me.lblProgram, "lblProgram")
        Me.lblProgram.Name = "lblProgram"
        '
        'btnFaculty
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.btnFaculty, 2)
        resources.ApplyResources(Me.btnFaculty, "btnFaculty")
        Me.btnFaculty.Image = My.Resources.Resources.FormSearch20
        Me.btnFaculty.Name = "btnFaculty"
        Me.ToolTip1.SetToolTip(Me.btnFaculty, resources.GetString("btnFaculty.ToolTip"))
        Me.btnFaculty.UseVisualStyleBackColor = True
        '
        'txtfacultyName
        '
        resources.ApplyResources(Me.txtfacultyName, "txtfacultyName")
        Me.txtfacultyName.Name = "txtfacultyName"
        Me.txtfacultyName.ReadOnly = True
        '
        'gbEmp
        '
        Me.gbEmp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbEmp.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.gbEmp, "gbEmp")
        Me.gbEmp.Name = "gbEmp"
        Me.gbEmp.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblEmpID, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.pnlempstart, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPosition, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cboPosition, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblEmpStartdate, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.txtEmpID, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lsvAgencies, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDivision, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSelectAgencies, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblEmpExpiredate, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.pnlempexpired, 1, 6)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.TabStop = True
        '
        'lblEmpID
        '
        resources.ApplyResources(Me.lblEmpID, "lblEmpID")
        Me.lblEmpID.Name = "lblEmpID"
        '
        'pnlempstart
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.pnlempstart, 2)
        Me.pnlempstart.Controls.Add(Me.dtpEmpStartdate)
        Me.pnlempstart.Controls.Add(Me.rbtSpfEmpstartdate)
        Me.pnlempstart.Controls.Add(Me.rbtNotSpfEmpstartdate)
        resources.ApplyResources(Me.pnlempstart, "pnlempstart")
        Me.pnlempstart.Name = "pnlempstart"
        Me.TableLayoutPanel3.SetRowSpan(Me.pnlempstart, 2)
        '
        'dtpEmpStartdate
        '
        resources.ApplyResources(Me.dtpEmpStartdate, "dtpEmpStartdate")
        Me.dtpEmpStartdate.Name = "dtpEmpStartdate"
        '
        'rbtSpfEmpstartdate
        '
        resources.ApplyResources(Me.rbtSpfEmpstartdate, "rbtSpfEmpstartdate")
        Me.rbtSpfEmpstartdate.Name = "rbtSpfEmpstartdate"
        Me.rbtSpfEmpstartdate.UseVisualStyleBackColor = True
        '
        'rbtNotSpfEmpstartdate
        '
        resources.ApplyResources(Me.rbtNotSpfEmpstartdate, "rbtNotSpfEmpstartdate")
        Me.rbtNotSpfEmpstartdate.Checked = True
        Me.rbtNotSpfEmpstartdate.Name = "rbtNotSpfEmpstartdate"
        Me.rbtNotSpfEmpstartdate.TabStop = True
        Me.rbtNotSpfEmpstartdate.UseVisualStyleBackColor = True
        '
        'lblPosition
        '
        resources.ApplyResources(Me.lblPosition, "lblPosition")
        Me.lblPosition.Name = "lblPosition"
        '
        'cboPosition
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.cboPosition, 2)
        Me.cboPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPosition, "cboPosition")
        Me.cboPosition.FormattingEnabled = True
        Me.cboPosition.Name = "cboPosition"
        '
        'lblEmpStartdate
        '
        resources.ApplyResources(Me.lblEmpStartdate, "lblEmpStartdate")
        Me.lblEmpStartdate.Name = "lblEmpStartdate"
        '
        'txtEmpID
        '
        resources.ApplyResources(Me.txtEmpID, "txtEmpID")
        Me.txtEmpID.Name = "txtEmpID"
        '
        'lsvAgencies
        '
        resources.ApplyResources(Me.lsvAgencies, "lsvAgencies")
        Me.TableLayoutPanel3.SetColumnSpan(Me.lsvAgencies, 2)
        Me.lsvAgencies.FullRowSelect = True
        Me.lsvAgencies.GridLines = True
        Me.lsvAgencies.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvAgencies.HideSelection = False
        Me.lsvAgencies.MultiSelect = False
        Me.lsvAgencies.Name = "lsvAgencies"
        Me.TableLayoutPanel3.SetRowSpan(Me.lsvAgencies, 2)
        Me.lsvAgencies.UseCompatibleStateImageBehavior = False
        Me.lsvAgencies.View = System.Windows.Forms.View.List
        '
        'lblDivision
        '
        resources.ApplyResources(Me.lblDivision, "lblDivision")
        Me.lblDivision.Name = "lblDivision"
        '
        'btnSelectAgencies
        '
        resources.ApplyResources(Me.btnSelectAgencies, "btnSelectAgencies")
        Me.btnSelectAgencies.Image = My.Resources.Resources.FormSearch20
        Me.btnSelectAgencies.Name = "btnSelectAgencies"
        Me.btnSelectAgencies.UseVisualStyleBackColor = True
        '
        'lblEmpExpiredate
        '
        resources.ApplyResources(Me.lblEmpExpiredate, "lblEmpExpiredate")
        Me.lblEmpExpiredate.Name = "lblEmpExpiredate"
        '
        'pnlempexpired
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.pnlempexpired, 2)
        Me.pnlempexpired.Controls.Add(Me.dtpEmpExpiredate)
        Me.pnlempexpired.Controls.Add(Me.rbtSpfEmpExpiredate)
        Me.pnlempexpired.Controls.Add(Me.rbtNotSpfEmpExpire)
        resources.ApplyResources(Me.pnlempexpired, "pnlempexpired")
        Me.pnlempexpired.Name = "pnlempexpired"
        Me.TableLayoutPanel3.SetRowSpan(Me.pnlempexpired, 2)
        '
        'dtpEmpExpiredate
        '
        resources.ApplyResources(Me.dtpEmpExpiredate, "dtpEmpExpiredate")
        Me.dtpEmpExpiredate.Name = "dtpEmpExpiredate"
        '
        'rbtSpfEmpExpiredate
        '
        resources.ApplyResources(Me.rbtSpfEmpExpiredate, "rbtSpfEmpExpiredate")
        Me.rbtSpfEmpExpiredate.Name = "rbtSpfEmpExpiredate"
        Me.rbtSpfEmpExpiredate.UseVisualStyleBackColor = True
        '
        'rbtNotSpfEmpExpire
        '
        resources.ApplyResources(Me.rbtNotSpfEmpExpire, "rbtNotSpfEmpExpire")
        Me.rbtNotSpfEmpExpire.Checked = True
        Me.rbtNotSpfEmpExpire.Name = "rbtNotSpfEmpExpire"
        Me.rbtNotSpfEmpExpire.TabStop = True
        Me.rbtNotSpfEmpExpire.UseVisualStyleBackColor = True
        '
        'GbExt
        '
        Me.GbExt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GbExt.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.GbExt, "GbExt")
        Me.GbExt.Name = "GbExt"
        Me.GbExt.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnAddExtPerson, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblExtAgenciesL1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cboExtPersonType, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPulinetID, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtexthost, 1, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.TabStop = True
        '
        'btnAddExtPerson
        '
        resources.ApplyResources(Me.btnAddExtPerson, "btnAddExtPerson")
        Me.btnAddExtPerson.Image = My.Resources.Resources.Add16
        Me.btnAddExtPerson.Name = "btnAddExtPerson"
        Me.btnAddExtPerson.UseVisualStyleBackColor = True
        '
        'lblExtAgenciesL1
        '
        resources.ApplyResources(Me.lblExtAgenciesL1, "lblExtAgenciesL1")
        Me.lblExtAgenciesL1.Name = "lblExtAgenciesL1"
        '
        'cboExtPersonType
        '
        Me.cboExtPersonType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboExtPersonType, "cboExtPersonType")
        Me.cboExtPersonType.FormattingEnabled = True
        Me.cboExtPersonType.Name = "cboExtPersonType"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtPulinetID
        '
        resources.ApplyResources(Me.txtPulinetID, "txtPulinetID")
        Me.txtPulinetID.Name = "txtPulinetID"
        '
        'txtexthost
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtexthost, 2)
        resources.ApplyResources(Me.txtexthost, "txtexthost")
        Me.txtexthost.Name = "txtexthost"
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tsbSaveUser
        '
        Me.tsbSaveUser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveUser.Image = My.Resources.Resources.Save24
        resources.ApplyResources(Me.tsbSaveUser, "tsbSaveUser")
        Me.tsbSaveUser.Name = "tsbSaveUser"
        '
        'UCUser
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.pnlUser)
        Me.Name = "UCUser"
        Me.pnlUser.ResumeLayout(False)
        Me.pnlUser.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.pnlUserdetail.ResumeLayout(False)
        Me.gbxSelfcheck.ResumeLayout(False)
        Me.gbxSelfcheck.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        CType(Me.pbSelfcheckhelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.pnlDD.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.pnlDeposit.ResumeLayout(False)
        Me.pnlbalance.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.mnuDeposit.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.pnlOpaclogin.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.pbrepwdhelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbpwdhelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.pnlStartexpired.ResumeLayout(False)
        Me.pnlStartexpired.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.gbstud.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.gbEmp.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.pnlempstart.ResumeLayout(False)
        Me.pnlempstart.PerformLayout()
        Me.pnlempexpired.ResumeLayout(False)
        Me.pnlempexpired.PerformLayout()
        Me.GbExt.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
