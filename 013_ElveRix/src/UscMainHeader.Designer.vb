<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UscMainHeader
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UscMainHeader))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.lblModuleVer = New System.Windows.Forms.Label()
        Me.btnChildMin = New System.Windows.Forms.Button()
        Me.btnChildMax = New System.Windows.Forms.Button()
        Me.btnChildClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblExpire = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnLang = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnMainMin = New System.Windows.Forms.Button()
        Me.btnMainMax = New System.Windows.Forms.Button()
        Me.btnMainClose = New System.Windows.Forms.Button()
        Me.cmsProfile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiEditProfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiEditClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiLogout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiTH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiEN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsLang = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsConfig = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiProxy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiPrinter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiShortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnChildPin = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnSetting = New System.Windows.Forms.Button()
        Me.btnProfile = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.cmsProfile.SuspendLayout()
        Me.cmsLang.SuspendLayout()
        Me.cmsConfig.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Controls.Add(Me.lblTitle)
        Me.Panel2.Controls.Add(Me.lblConnection)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.lblModuleVer)
        Me.Panel2.Controls.Add(Me.btnChildPin)
        Me.Panel2.Controls.Add(Me.btnChildMin)
        Me.Panel2.Controls.Add(Me.btnChildMax)
        Me.Panel2.Controls.Add(Me.btnChildClose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 45)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(870, 23)
        Me.Panel2.TabIndex = 3
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.DimGray
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitle.Location = New System.Drawing.Point(612, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.lblTitle.Size = New System.Drawing.Size(73, 23)
        Me.lblTitle.TabIndex = 17
        Me.lblTitle.Text = "Title"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblConnection
        '
        Me.lblConnection.AutoSize = True
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblConnection.Location = New System.Drawing.Point(306, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Padding = New System.Windows.Forms.Padding(0, 2, 25, 0)
        Me.lblConnection.Size = New System.Drawing.Size(306, 15)
        Me.lblConnection.TabIndex = 17
        Me.lblConnection.Text = "v. [BuildDate]     [Server]/[Service]/[Location]/[Username]"
        '
        'lblModuleVer
        '
        Me.lblModuleVer.AutoSize = True
        Me.lblModuleVer.BackColor = System.Drawing.Color.DimGray
        Me.lblModuleVer.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblModuleVer.ForeColor = System.Drawing.Color.White
        Me.lblModuleVer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblModuleVer.Location = New System.Drawing.Point(685, 0)
        Me.lblModuleVer.Name = "lblModuleVer"
        Me.lblModuleVer.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblModuleVer.Size = New System.Drawing.Size(85, 17)
        Me.lblModuleVer.TabIndex = 14
        Me.lblModuleVer.Text = "Module Version |"
        Me.lblModuleVer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnChildMin
        '
        Me.btnChildMin.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChildMin.FlatAppearance.BorderSize = 0
        Me.btnChildMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChildMin.Font = New System.Drawing.Font("Marlett", 8.0!)
        Me.btnChildMin.ForeColor = System.Drawing.Color.White
        Me.btnChildMin.Location = New System.Drawing.Point(795, 0)
        Me.btnChildMin.Name = "btnChildMin"
        Me.btnChildMin.Size = New System.Drawing.Size(25, 23)
        Me.btnChildMin.TabIndex = 7
        Me.btnChildMin.Text = "0"
        Me.btnChildMin.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnChildMin.UseCompatibleTextRendering = True
        Me.btnChildMin.UseVisualStyleBackColor = False
        '
        'btnChildMax
        '
        Me.btnChildMax.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChildMax.FlatAppearance.BorderSize = 0
        Me.btnChildMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChildMax.Font = New System.Drawing.Font("Marlett", 8.0!)
        Me.btnChildMax.ForeColor = System.Drawing.Color.White
        Me.btnChildMax.Location = New System.Drawing.Point(820, 0)
        Me.btnChildMax.Name = "btnChildMax"
        Me.btnChildMax.Size = New System.Drawing.Size(25, 23)
        Me.btnChildMax.TabIndex = 6
        Me.btnChildMax.Text = "2"
        Me.btnChildMax.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnChildMax.UseCompatibleTextRendering = True
        Me.btnChildMax.UseVisualStyleBackColor = False
        '
        'btnChildClose
        '
        Me.btnChildClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChildClose.FlatAppearance.BorderSize = 0
        Me.btnChildClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChildClose.Font = New System.Drawing.Font("Marlett", 8.0!)
        Me.btnChildClose.ForeColor = System.Drawing.Color.White
        Me.btnChildClose.Location = New System.Drawing.Point(845, 0)
        Me.btnChildClose.Name = "btnChildClose"
        Me.btnChildClose.Size = New System.Drawing.Size(25, 23)
        Me.btnChildClose.TabIndex = 5
        Me.btnChildClose.Text = "r"
        Me.btnChildClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnChildClose.UseCompatibleTextRendering = True
        Me.btnChildClose.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(870, 1)
        Me.Label1.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.Panel1.Size = New System.Drawing.Size(870, 44)
        Me.Panel1.TabIndex = 5
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblExpire, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNext, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnBack, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(156, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(608, 43)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'lblExpire
        '
        Me.lblExpire.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblExpire.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblExpire, 3)
        Me.lblExpire.Location = New System.Drawing.Point(543, 2)
        Me.lblExpire.Name = "lblExpire"
        Me.lblExpire.Size = New System.Drawing.Size(62, 13)
        Me.lblExpire.TabIndex = 6
        Me.lblExpire.Text = "Expire Date"
        Me.lblExpire.Visible = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Marlett", 10.0!)
        Me.btnNext.ForeColor = System.Drawing.Color.Transparent
        Me.btnNext.Location = New System.Drawing.Point(591, 20)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(16, 20)
        Me.btnNext.TabIndex = 28
        Me.btnNext.Text = "4"
        Me.btnNext.UseCompatibleTextRendering = True
        Me.btnNext.UseVisualStyleBackColor = False
        Me.btnNext.Visible = False
        '
        'btnBack
        '
        Me.btnBack.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Marlett", 10.0!)
        Me.btnBack.ForeColor = System.Drawing.Color.Transparent
        Me.btnBack.Location = New System.Drawing.Point(574, 20)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(16, 20)
        Me.btnBack.TabIndex = 29
        Me.btnBack.Text = "3"
        Me.btnBack.UseCompatibleTextRendering = True
        Me.btnBack.UseVisualStyleBackColor = False
        Me.btnBack.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowMerge = False
        Me.ToolStrip1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Location = New System.Drawing.Point(472, 18)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(102, 25)
        Me.ToolStrip1.TabIndex = 29
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel5, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(764, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(106, 43)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnLang)
        Me.Panel5.Controls.Add(Me.btnSetting)
        Me.Panel5.Controls.Add(Me.btnProfile)
        Me.Panel5.Controls.Add(Me.btnHelp)
        Me.Panel5.Controls.Add(Me.PictureBox5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 21)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(106, 22)
        Me.Panel5.TabIndex = 21
        '
        'btnLang
        '
        Me.btnLang.AccessibleName = "0"
        Me.btnLang.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnLang.FlatAppearance.BorderSize = 0
        Me.btnLang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLang.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnLang.ForeColor = System.Drawing.Color.White
        Me.btnLang.Location = New System.Drawing.Point(-2, 0)
        Me.btnLang.Name = "btnLang"
        Me.btnLang.Size = New System.Drawing.Size(36, 22)
        Me.btnLang.TabIndex = 36
        Me.btnLang.Text = "EN"
        Me.btnLang.UseCompatibleTextRendering = True
        Me.btnLang.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnMainMin)
        Me.Panel4.Controls.Add(Me.btnMainMax)
        Me.Panel4.Controls.Add(Me.btnMainClose)
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(106, 21)
        Me.Panel4.TabIndex = 20
        '
        'btnMainMin
        '
        Me.btnMainMin.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMainMin.FlatAppearance.BorderSize = 0
        Me.btnMainMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainMin.Font = New System.Drawing.Font("Marlett", 10.0!)
        Me.btnMainMin.ForeColor = System.Drawing.Color.White
        Me.btnMainMin.Location = New System.Drawing.Point(-2, 0)
        Me.btnMainMin.Name = "btnMainMin"
        Me.btnMainMin.Size = New System.Drawing.Size(36, 21)
        Me.btnMainMin.TabIndex = 32
        Me.btnMainMin.Text = "0"
        Me.btnMainMin.UseCompatibleTextRendering = True
        Me.btnMainMin.UseVisualStyleBackColor = False
        '
        'btnMainMax
        '
        Me.btnMainMax.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMainMax.FlatAppearance.BorderSize = 0
        Me.btnMainMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainMax.Font = New System.Drawing.Font("Marlett", 10.0!)
        Me.btnMainMax.ForeColor = System.Drawing.Color.White
        Me.btnMainMax.Location = New System.Drawing.Point(34, 0)
        Me.btnMainMax.Name = "btnMainMax"
        Me.btnMainMax.Size = New System.Drawing.Size(36, 21)
        Me.btnMainMax.TabIndex = 31
        Me.btnMainMax.Text = "1"
        Me.btnMainMax.UseCompatibleTextRendering = True
        Me.btnMainMax.UseVisualStyleBackColor = False
        '
        'btnMainClose
        '
        Me.btnMainClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMainClose.FlatAppearance.BorderSize = 0
        Me.btnMainClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainClose.Font = New System.Drawing.Font("Marlett", 10.0!)
        Me.btnMainClose.ForeColor = System.Drawing.Color.White
        Me.btnMainClose.Location = New System.Drawing.Point(70, 0)
        Me.btnMainClose.Name = "btnMainClose"
        Me.btnMainClose.Size = New System.Drawing.Size(36, 21)
        Me.btnMainClose.TabIndex = 30
        Me.btnMainClose.Text = "r"
        Me.btnMainClose.UseCompatibleTextRendering = True
        Me.btnMainClose.UseVisualStyleBackColor = False
        '
        'cmsProfile
        '
        Me.cmsProfile.AllowMerge = False
        Me.cmsProfile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmsProfile.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsProfile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiEditProfile, Me.tmiEditClient, Me.ToolStripSeparator1, Me.tmiPassword, Me.ToolStripSeparator7, Me.tmiLogout})
        Me.cmsProfile.Name = "cmsTaskOverFlow"
        Me.cmsProfile.ShowImageMargin = False
        Me.cmsProfile.Size = New System.Drawing.Size(154, 104)
        '
        'tmiEditProfile
        '
        Me.tmiEditProfile.Name = "tmiEditProfile"
        Me.tmiEditProfile.Size = New System.Drawing.Size(153, 22)
        Me.tmiEditProfile.Text = "ข้อมูลผู้ใช้ระบบ"
        '
        'tmiEditClient
        '
        Me.tmiEditClient.Name = "tmiEditClient"
        Me.tmiEditClient.Size = New System.Drawing.Size(153, 22)
        Me.tmiEditClient.Text = "ข้อมูลเครื่องลูกข่าย"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(150, 6)
        '
        'tmiPassword
        '
        Me.tmiPassword.Name = "tmiPassword"
        Me.tmiPassword.Size = New System.Drawing.Size(153, 22)
        Me.tmiPassword.Text = "เปลี่ยนรหัสผ่าน"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(150, 6)
        '
        'tmiLogout
        '
        Me.tmiLogout.Name = "tmiLogout"
        Me.tmiLogout.Size = New System.Drawing.Size(153, 22)
        Me.tmiLogout.Text = "ออกจากระบบ"
        '
        'tmiTH
        '
        Me.tmiTH.Name = "tmiTH"
        Me.tmiTH.Size = New System.Drawing.Size(134, 22)
        Me.tmiTH.Text = "TH - ภาษาไทย"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(131, 6)
        '
        'tmiEN
        '
        Me.tmiEN.Name = "tmiEN"
        Me.tmiEN.Size = New System.Drawing.Size(134, 22)
        Me.tmiEN.Text = "EN - English"
        '
        'cmsLang
        '
        Me.cmsLang.AllowMerge = False
        Me.cmsLang.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsLang.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiTH, Me.ToolStripSeparator6, Me.tmiEN})
        Me.cmsLang.Name = "cmsTaskOverFlow"
        Me.cmsLang.ShowImageMargin = False
        Me.cmsLang.Size = New System.Drawing.Size(135, 54)
        '
        'cmsConfig
        '
        Me.cmsConfig.AllowMerge = False
        Me.cmsConfig.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsConfig.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiFont, Me.ToolStripSeparator8, Me.tmiProxy, Me.ToolStripSeparator9, Me.tmiEmail, Me.ToolStripSeparator10, Me.tmiPrinter, Me.ToolStripSeparator11, Me.tmiShortcut, Me.ToolStripSeparator12, Me.tmiVersion})
        Me.cmsConfig.Name = "cmsTaskOverFlow"
        Me.cmsConfig.ShowImageMargin = False
        Me.cmsConfig.Size = New System.Drawing.Size(152, 166)
        '
        'tmiFont
        '
        Me.tmiFont.Name = "tmiFont"
        Me.tmiFont.Size = New System.Drawing.Size(151, 22)
        Me.tmiFont.Text = "ขนาดตัวอักษร"
        Me.tmiFont.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(148, 6)
        Me.ToolStripSeparator8.Visible = False
        '
        'tmiProxy
        '
        Me.tmiProxy.Name = "tmiProxy"
        Me.tmiProxy.Size = New System.Drawing.Size(151, 22)
        Me.tmiProxy.Text = "ตั้งค่า Proxy"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(148, 6)
        '
        'tmiEmail
        '
        Me.tmiEmail.Name = "tmiEmail"
        Me.tmiEmail.Size = New System.Drawing.Size(151, 22)
        Me.tmiEmail.Text = "ตั้งค่าอีเมล"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(148, 6)
        '
        'tmiPrinter
        '
        Me.tmiPrinter.Name = "tmiPrinter"
        Me.tmiPrinter.Size = New System.Drawing.Size(151, 22)
        Me.tmiPrinter.Text = "ตั้งค่าเครื่องพิมพ์"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(148, 6)
        '
        'tmiShortcut
        '
        Me.tmiShortcut.Name = "tmiShortcut"
        Me.tmiShortcut.Size = New System.Drawing.Size(151, 22)
        Me.tmiShortcut.Text = "ตั้งค่าเมนู Shortcut"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(148, 6)
        '
        'tmiVersion
        '
        Me.tmiVersion.Name = "tmiVersion"
        Me.tmiVersion.Size = New System.Drawing.Size(151, 22)
        Me.tmiVersion.Text = "โปรแกรมเวอร์ชั่น"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(306, 23)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'btnChildPin
        '
        Me.btnChildPin.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChildPin.FlatAppearance.BorderSize = 0
        Me.btnChildPin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChildPin.Font = New System.Drawing.Font("Marlett", 8.0!)
        Me.btnChildPin.ForeColor = System.Drawing.Color.Transparent
        Me.btnChildPin.Image = My.Resources.Resources.PinHide_White16
        Me.btnChildPin.Location = New System.Drawing.Point(770, 0)
        Me.btnChildPin.Name = "btnChildPin"
        Me.btnChildPin.Size = New System.Drawing.Size(25, 23)
        Me.btnChildPin.TabIndex = 8
        Me.btnChildPin.UseCompatibleTextRendering = True
        Me.btnChildPin.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(156, 43)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 17
        Me.PictureBox2.TabStop = False
        '
        'btnSetting
        '
        Me.btnSetting.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSetting.FlatAppearance.BorderSize = 0
        Me.btnSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetting.ForeColor = System.Drawing.Color.White
        Me.btnSetting.Image = CType(resources.GetObject("btnSetting.Image"), System.Drawing.Image)
        Me.btnSetting.Location = New System.Drawing.Point(34, 0)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Size = New System.Drawing.Size(24, 22)
        Me.btnSetting.TabIndex = 35
        Me.btnSetting.UseCompatibleTextRendering = True
        Me.btnSetting.UseVisualStyleBackColor = False
        '
        'btnProfile
        '
        Me.btnProfile.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnProfile.FlatAppearance.BorderSize = 0
        Me.btnProfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProfile.ForeColor = System.Drawing.Color.White
        Me.btnProfile.Image = CType(resources.GetObject("btnProfile.Image"), System.Drawing.Image)
        Me.btnProfile.Location = New System.Drawing.Point(58, 0)
        Me.btnProfile.Name = "btnProfile"
        Me.btnProfile.Size = New System.Drawing.Size(24, 22)
        Me.btnProfile.TabIndex = 34
        Me.btnProfile.UseCompatibleTextRendering = True
        Me.btnProfile.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.ForeColor = System.Drawing.Color.White
        Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
        Me.btnHelp.Location = New System.Drawing.Point(82, 0)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(24, 22)
        Me.btnHelp.TabIndex = 33
        Me.btnHelp.UseCompatibleTextRendering = True
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(106, 22)
        Me.PictureBox5.TabIndex = 19
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(106, 21)
        Me.PictureBox4.TabIndex = 18
        Me.PictureBox4.TabStop = False
        '
        'UscMainHeader
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UscMainHeader"
        Me.Size = New System.Drawing.Size(870, 122)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.cmsProfile.ResumeLayout(False)
        Me.cmsLang.ResumeLayout(False)
        Me.cmsConfig.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblTitle As Label
    Private WithEvents lblModuleVer As Label
    Private WithEvents Panel2 As Panel
    Private WithEvents lblConnection As Label
    Private WithEvents PictureBox1 As PictureBox
    Private WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Private WithEvents btnChildClose As Button
    Private WithEvents btnChildPin As Button
    Private WithEvents btnChildMin As Button
    Private WithEvents btnChildMax As Button
    Private WithEvents btnLang As Button
    Private WithEvents btnSetting As Button
    Private WithEvents btnProfile As Button
    Private WithEvents btnHelp As Button
    Private WithEvents btnMainMin As Button
    Private WithEvents btnMainMax As Button
    Private WithEvents PictureBox2 As PictureBox
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private btnMainClose As Button
    Private WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel5 As Panel
    Private WithEvents PictureBox5 As PictureBox
    Friend WithEvents Panel4 As Panel
    Private WithEvents PictureBox4 As PictureBox
    Friend WithEvents cmsProfile As ContextMenuStrip
    Friend WithEvents tmiEditProfile As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tmiPassword As ToolStripMenuItem
    Friend WithEvents tmiTH As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tmiEN As ToolStripMenuItem
    Friend WithEvents cmsLang As ContextMenuStrip
    Friend WithEvents tmiEditClient As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents tmiLogout As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Private WithEvents btnNext As Button
    Private WithEvents btnBack As Button
    Friend WithEvents cmsConfig As ContextMenuStrip
    Friend WithEvents tmiFont As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents tmiProxy As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents tmiEmail As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents tmiPrinter As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents tmiShortcut As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents tmiVersion As ToolStripMenuItem
    Friend WithEvents lblExpire As System.Windows.Forms.Label
End Class
