Partial Class FrmSpineTemplate
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSpineTemplate))
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgPageSetting = New System.Windows.Forms.PageSetupDialog()
        Me.bgwPreview = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkG_ShowFooter = New System.Windows.Forms.CheckBox()
        Me.chkG_ShowBorder = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nudG_HorSapce = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudG_VerSpace = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.nudC_Height = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbG_Relation = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtG_LibName = New BelsaVik.WaterMarkTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ptbG_LibLogo = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkC_NewLine = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblC_LabelFont = New System.Windows.Forms.Label()
        Me.btnC_LabelFont = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudC_BarHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudC_BarCount = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbC_TextAlign = New System.Windows.Forms.ComboBox()
        Me.nudC_Padding = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudC_Width = New System.Windows.Forms.NumericUpDown()
        Me.chkC_Display = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.rdbCode128B = New System.Windows.Forms.RadioButton()
        Me.rdbCode39 = New System.Windows.Forms.RadioButton()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblB_TitleFont = New System.Windows.Forms.Label()
        Me.btnB_TitleFont = New System.Windows.Forms.Button()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkB_ShowAccNo = New System.Windows.Forms.CheckBox()
        Me.chkB_ShowTitle = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudB_LogoWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudB_LogoHeight = New System.Windows.Forms.NumericUpDown()
        Me.chkB_ShowLogo = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblB_LabelFont = New System.Windows.Forms.Label()
        Me.btnB_LabelFont = New System.Windows.Forms.Button()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkB_ShowNumber = New System.Windows.Forms.CheckBox()
        Me.chkB_ShowName = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudB_Width = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudB_Height = New System.Windows.Forms.NumericUpDown()
        Me.chkB_Display = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudN_LogoWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudN_LogoHeight = New System.Windows.Forms.NumericUpDown()
        Me.chkN_ShowLogo = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblN_LabelFont = New System.Windows.Forms.Label()
        Me.btnN_LabelFont = New System.Windows.Forms.Button()
        Me.chkN_ShowName = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudN_Width = New System.Windows.Forms.NumericUpDown()
        Me.chkN_Display = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.nudPaperH = New System.Windows.Forms.NumericUpDown()
        Me.nudPaperW = New System.Windows.Forms.NumericUpDown()
        Me.cmbPaper = New System.Windows.Forms.ComboBox()
        Me.nudMarginB = New System.Windows.Forms.NumericUpDown()
        Me.nudMarginT = New System.Windows.Forms.NumericUpDown()
        Me.nudMarginR = New System.Windows.Forms.NumericUpDown()
        Me.nudMarginL = New System.Windows.Forms.NumericUpDown()
        Me.cmbPrinter = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.rdbLandscape = New System.Windows.Forms.RadioButton()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.rdbPortrait = New System.Windows.Forms.RadioButton()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblTotalSize = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbDefault = New System.Windows.Forms.ToolStripButton()
        Me.tsbInsert = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscTemplate = New System.Windows.Forms.ToolStripComboBox()
        Me.rpvSample = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.nudG_HorSapce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudG_VerSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nudC_Height, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ptbG_LibLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.nudC_BarHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudC_BarCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.nudC_Padding, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.nudC_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.nudB_LogoWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudB_LogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        CType(Me.nudB_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudB_Height, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.nudN_LogoWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudN_LogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.nudN_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        CType(Me.nudPaperH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPaperW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.rpvSample)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dlgFont
        '
        Me.dlgFont.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.dlgFont.FontMustExist = True
        '
        'dlgOpen
        '
        Me.dlgOpen.RestoreDirectory = True
        '
        'dlgPageSetting
        '
        Me.dlgPageSetting.AllowMargins = False
        '
        'bgwPreview
        '
        Me.bgwPreview.WorkerReportsProgress = True
        Me.bgwPreview.WorkerSupportsCancellation = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.lblTotalSize)
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.chkG_ShowFooter, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.chkG_ShowBorder, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'chkG_ShowFooter
        '
        resources.ApplyResources(Me.chkG_ShowFooter, "chkG_ShowFooter")
        Me.chkG_ShowFooter.Checked = True
        Me.chkG_ShowFooter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkG_ShowFooter.Name = "chkG_ShowFooter"
        Me.chkG_ShowFooter.UseVisualStyleBackColor = True
        '
        'chkG_ShowBorder
        '
        resources.ApplyResources(Me.chkG_ShowBorder, "chkG_ShowBorder")
        Me.chkG_ShowBorder.Checked = True
        Me.chkG_ShowBorder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkG_ShowBorder.Name = "chkG_ShowBorder"
        Me.chkG_ShowBorder.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Label47, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label28, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label27, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.nudG_HorSapce, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.nudG_VerSpace, 5, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'nudG_HorSapce
        '
        Me.nudG_HorSapce.DecimalPlaces = 2
        Me.nudG_HorSapce.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudG_HorSapce, "nudG_HorSapce")
        Me.nudG_HorSapce.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudG_HorSapce.Name = "nudG_HorSapce"
        Me.nudG_HorSapce.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'nudG_VerSpace
        '
        Me.nudG_VerSpace.DecimalPlaces = 2
        Me.nudG_VerSpace.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudG_VerSpace, "nudG_VerSpace")
        Me.nudG_VerSpace.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudG_VerSpace.Name = "nudG_VerSpace"
        Me.nudG_VerSpace.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label24, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nudC_Height, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'nudC_Height
        '
        Me.nudC_Height.DecimalPlaces = 2
        Me.nudC_Height.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudC_Height, "nudC_Height")
        Me.nudC_Height.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudC_Height.Name = "nudC_Height"
        Me.nudC_Height.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbG_Relation, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtG_LibName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ptbG_LibLogo, 1, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmbG_Relation
        '
        Me.cmbG_Relation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbG_Relation.FormattingEnabled = True
        Me.cmbG_Relation.Items.AddRange(New Object() {resources.GetString("cmbG_Relation.Items"), resources.GetString("cmbG_Relation.Items1")})
        resources.ApplyResources(Me.cmbG_Relation, "cmbG_Relation")
        Me.cmbG_Relation.Name = "cmbG_Relation"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtG_LibName
        '
        resources.ApplyResources(Me.txtG_LibName, "txtG_LibName")
        Me.txtG_LibName.Name = "txtG_LibName"
        Me.txtG_LibName.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtG_LibName.WaterMarkText = "ชื่อห้องสมุด"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'ptbG_LibLogo
        '
        Me.ptbG_LibLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.ptbG_LibLogo, "ptbG_LibLogo")
        Me.ptbG_LibLogo.Name = "ptbG_LibLogo"
        Me.ptbG_LibLogo.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.chkC_NewLine)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel8)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage2.Controls.Add(Me.chkC_Display)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'chkC_NewLine
        '
        resources.ApplyResources(Me.chkC_NewLine, "chkC_NewLine")
        Me.chkC_NewLine.Checked = True
        Me.chkC_NewLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkC_NewLine.Name = "chkC_NewLine"
        Me.chkC_NewLine.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.Label35, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblC_LabelFont, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.btnC_LabelFont, 2, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'lblC_LabelFont
        '
        Me.lblC_LabelFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblC_LabelFont, "lblC_LabelFont")
        Me.lblC_LabelFont.Name = "lblC_LabelFont"
        '
        'btnC_LabelFont
        '
        Me.btnC_LabelFont.Image = My.Resources.Resources.Font16
        resources.ApplyResources(Me.btnC_LabelFont, "btnC_LabelFont")
        Me.btnC_LabelFont.Name = "btnC_LabelFont"
        Me.btnC_LabelFont.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.Label25, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.nudC_BarHeight, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label11, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.nudC_BarCount, 4, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'nudC_BarHeight
        '
        Me.nudC_BarHeight.DecimalPlaces = 2
        Me.nudC_BarHeight.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudC_BarHeight, "nudC_BarHeight")
        Me.nudC_BarHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudC_BarHeight.Name = "nudC_BarHeight"
        Me.nudC_BarHeight.Value = New Decimal(New Integer() {4, 0, 0, 65536})
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'nudC_BarCount
        '
        resources.ApplyResources(Me.nudC_BarCount, "nudC_BarCount")
        Me.nudC_BarCount.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudC_BarCount.Name = "nudC_BarCount"
        Me.nudC_BarCount.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label29, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbC_TextAlign, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.nudC_Padding, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label23, 2, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmbC_TextAlign
        '
        Me.cmbC_TextAlign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbC_TextAlign.FormattingEnabled = True
        resources.ApplyResources(Me.cmbC_TextAlign, "cmbC_TextAlign")
        Me.cmbC_TextAlign.Name = "cmbC_TextAlign"
        '
        'nudC_Padding
        '
        Me.nudC_Padding.DecimalPlaces = 2
        Me.nudC_Padding.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudC_Padding, "nudC_Padding")
        Me.nudC_Padding.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudC_Padding.Name = "nudC_Padding"
        Me.nudC_Padding.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label30, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.nudC_Width, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'nudC_Width
        '
        Me.nudC_Width.DecimalPlaces = 2
        Me.nudC_Width.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudC_Width, "nudC_Width")
        Me.nudC_Width.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudC_Width.Name = "nudC_Width"
        Me.nudC_Width.Value = New Decimal(New Integer() {30, 0, 0, 65536})
        '
        'chkC_Display
        '
        resources.ApplyResources(Me.chkC_Display, "chkC_Display")
        Me.chkC_Display.Checked = True
        Me.chkC_Display.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkC_Display.Name = "chkC_Display"
        Me.chkC_Display.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel19)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel17)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel16)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel15)
        Me.TabPage3.Controls.Add(Me.chkB_ShowLogo)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel14)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel13)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel12)
        Me.TabPage3.Controls.Add(Me.chkB_Display)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'TableLayoutPanel19
        '
        resources.ApplyResources(Me.TableLayoutPanel19, "TableLayoutPanel19")
        Me.TableLayoutPanel19.Controls.Add(Me.rdbCode128B, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.rdbCode39, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label48, 0, 0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'rdbCode128B
        '
        resources.ApplyResources(Me.rdbCode128B, "rdbCode128B")
        Me.rdbCode128B.Name = "rdbCode128B"
        Me.rdbCode128B.Tag = "29"
        Me.rdbCode128B.UseVisualStyleBackColor = True
        '
        'rdbCode39
        '
        resources.ApplyResources(Me.rdbCode39, "rdbCode39")
        Me.rdbCode39.Checked = True
        Me.rdbCode39.Name = "rdbCode39"
        Me.rdbCode39.TabStop = True
        Me.rdbCode39.Tag = "10"
        Me.rdbCode39.UseVisualStyleBackColor = True
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.lblB_TitleFont, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.btnB_TitleFont, 2, 0)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'lblB_TitleFont
        '
        Me.lblB_TitleFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblB_TitleFont, "lblB_TitleFont")
        Me.lblB_TitleFont.Name = "lblB_TitleFont"
        '
        'btnB_TitleFont
        '
        resources.ApplyResources(Me.btnB_TitleFont, "btnB_TitleFont")
        Me.btnB_TitleFont.Name = "btnB_TitleFont"
        Me.btnB_TitleFont.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.chkB_ShowAccNo, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.chkB_ShowTitle, 0, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'chkB_ShowAccNo
        '
        resources.ApplyResources(Me.chkB_ShowAccNo, "chkB_ShowAccNo")
        Me.chkB_ShowAccNo.Checked = True
        Me.chkB_ShowAccNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB_ShowAccNo.Name = "chkB_ShowAccNo"
        Me.chkB_ShowAccNo.UseVisualStyleBackColor = True
        '
        'chkB_ShowTitle
        '
        resources.ApplyResources(Me.chkB_ShowTitle, "chkB_ShowTitle")
        Me.chkB_ShowTitle.Checked = True
        Me.chkB_ShowTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB_ShowTitle.Name = "chkB_ShowTitle"
        Me.chkB_ShowTitle.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.Label38, 6, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label37, 3, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.nudB_LogoWidth, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label6, 4, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.nudB_LogoHeight, 5, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'nudB_LogoWidth
        '
        Me.nudB_LogoWidth.DecimalPlaces = 2
        Me.nudB_LogoWidth.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudB_LogoWidth, "nudB_LogoWidth")
        Me.nudB_LogoWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudB_LogoWidth.Name = "nudB_LogoWidth"
        Me.nudB_LogoWidth.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'nudB_LogoHeight
        '
        Me.nudB_LogoHeight.DecimalPlaces = 2
        Me.nudB_LogoHeight.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudB_LogoHeight, "nudB_LogoHeight")
        Me.nudB_LogoHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudB_LogoHeight.Name = "nudB_LogoHeight"
        Me.nudB_LogoHeight.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chkB_ShowLogo
        '
        resources.ApplyResources(Me.chkB_ShowLogo, "chkB_ShowLogo")
        Me.chkB_ShowLogo.Checked = True
        Me.chkB_ShowLogo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB_ShowLogo.Name = "chkB_ShowLogo"
        Me.chkB_ShowLogo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.Label15, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.lblB_LabelFont, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.btnB_LabelFont, 2, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'lblB_LabelFont
        '
        Me.lblB_LabelFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblB_LabelFont, "lblB_LabelFont")
        Me.lblB_LabelFont.Name = "lblB_LabelFont"
        '
        'btnB_LabelFont
        '
        resources.ApplyResources(Me.btnB_LabelFont, "btnB_LabelFont")
        Me.btnB_LabelFont.Name = "btnB_LabelFont"
        Me.btnB_LabelFont.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.chkB_ShowNumber, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.chkB_ShowName, 1, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'chkB_ShowNumber
        '
        resources.ApplyResources(Me.chkB_ShowNumber, "chkB_ShowNumber")
        Me.chkB_ShowNumber.Checked = True
        Me.chkB_ShowNumber.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB_ShowNumber.Name = "chkB_ShowNumber"
        Me.chkB_ShowNumber.UseVisualStyleBackColor = True
        '
        'chkB_ShowName
        '
        resources.ApplyResources(Me.chkB_ShowName, "chkB_ShowName")
        Me.chkB_ShowName.Checked = True
        Me.chkB_ShowName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB_ShowName.Name = "chkB_ShowName"
        Me.chkB_ShowName.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.Label36, 6, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label34, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.nudB_Width, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label3, 4, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.nudB_Height, 5, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'nudB_Width
        '
        Me.nudB_Width.DecimalPlaces = 2
        Me.nudB_Width.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudB_Width, "nudB_Width")
        Me.nudB_Width.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudB_Width.Name = "nudB_Width"
        Me.nudB_Width.Value = New Decimal(New Integer() {53, 0, 0, 65536})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'nudB_Height
        '
        Me.nudB_Height.DecimalPlaces = 2
        Me.nudB_Height.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudB_Height, "nudB_Height")
        Me.nudB_Height.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudB_Height.Name = "nudB_Height"
        Me.nudB_Height.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chkB_Display
        '
        resources.ApplyResources(Me.chkB_Display, "chkB_Display")
        Me.chkB_Display.Checked = True
        Me.chkB_Display.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB_Display.Name = "chkB_Display"
        Me.chkB_Display.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPage4.Controls.Add(Me.chkN_ShowLogo)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel10)
        Me.TabPage4.Controls.Add(Me.chkN_ShowName)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPage4.Controls.Add(Me.chkN_Display)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.Label33, 6, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label32, 3, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label16, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.nudN_LogoWidth, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label10, 4, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.nudN_LogoHeight, 5, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'nudN_LogoWidth
        '
        Me.nudN_LogoWidth.DecimalPlaces = 2
        Me.nudN_LogoWidth.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudN_LogoWidth, "nudN_LogoWidth")
        Me.nudN_LogoWidth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudN_LogoWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudN_LogoWidth.Name = "nudN_LogoWidth"
        Me.nudN_LogoWidth.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'nudN_LogoHeight
        '
        Me.nudN_LogoHeight.DecimalPlaces = 2
        Me.nudN_LogoHeight.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudN_LogoHeight, "nudN_LogoHeight")
        Me.nudN_LogoHeight.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudN_LogoHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudN_LogoHeight.Name = "nudN_LogoHeight"
        Me.nudN_LogoHeight.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'chkN_ShowLogo
        '
        resources.ApplyResources(Me.chkN_ShowLogo, "chkN_ShowLogo")
        Me.chkN_ShowLogo.Checked = True
        Me.chkN_ShowLogo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkN_ShowLogo.Name = "chkN_ShowLogo"
        Me.chkN_ShowLogo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblN_LabelFont, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.btnN_LabelFont, 2, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'lblN_LabelFont
        '
        Me.lblN_LabelFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblN_LabelFont, "lblN_LabelFont")
        Me.lblN_LabelFont.Name = "lblN_LabelFont"
        '
        'btnN_LabelFont
        '
        Me.btnN_LabelFont.Image = My.Resources.Resources.preferences_desktop_font
        resources.ApplyResources(Me.btnN_LabelFont, "btnN_LabelFont")
        Me.btnN_LabelFont.Name = "btnN_LabelFont"
        Me.btnN_LabelFont.UseVisualStyleBackColor = True
        '
        'chkN_ShowName
        '
        resources.ApplyResources(Me.chkN_ShowName, "chkN_ShowName")
        Me.chkN_ShowName.Checked = True
        Me.chkN_ShowName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkN_ShowName.Name = "chkN_ShowName"
        Me.chkN_ShowName.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.Label31, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.nudN_Width, 1, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'nudN_Width
        '
        Me.nudN_Width.DecimalPlaces = 2
        Me.nudN_Width.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudN_Width, "nudN_Width")
        Me.nudN_Width.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudN_Width.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudN_Width.Name = "nudN_Width"
        Me.nudN_Width.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'chkN_Display
        '
        resources.ApplyResources(Me.chkN_Display, "chkN_Display")
        Me.chkN_Display.Checked = True
        Me.chkN_Display.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkN_Display.Name = "chkN_Display"
        Me.chkN_Display.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel18)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'TableLayoutPanel18
        '
        resources.ApplyResources(Me.TableLayoutPanel18, "TableLayoutPanel18")
        Me.TableLayoutPanel18.Controls.Add(Me.nudPaperH, 3, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.nudPaperW, 1, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.cmbPaper, 1, 4)
        Me.TableLayoutPanel18.Controls.Add(Me.nudMarginB, 3, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.nudMarginT, 1, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.nudMarginR, 3, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.nudMarginL, 1, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.cmbPrinter, 1, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label46, 2, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.Label45, 0, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.Label44, 0, 4)
        Me.TableLayoutPanel18.Controls.Add(Me.rdbLandscape, 2, 3)
        Me.TableLayoutPanel18.Controls.Add(Me.Label43, 2, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.rdbPortrait, 1, 3)
        Me.TableLayoutPanel18.Controls.Add(Me.Label42, 2, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.Label41, 0, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.Label40, 0, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.Label39, 0, 0)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        '
        'nudPaperH
        '
        Me.nudPaperH.DecimalPlaces = 2
        Me.nudPaperH.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudPaperH, "nudPaperH")
        Me.nudPaperH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPaperH.Name = "nudPaperH"
        Me.nudPaperH.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPaperW
        '
        Me.nudPaperW.DecimalPlaces = 2
        Me.nudPaperW.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudPaperW, "nudPaperW")
        Me.nudPaperW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPaperW.Name = "nudPaperW"
        Me.nudPaperW.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmbPaper
        '
        Me.TableLayoutPanel18.SetColumnSpan(Me.cmbPaper, 3)
        Me.cmbPaper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaper.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPaper, "cmbPaper")
        Me.cmbPaper.Name = "cmbPaper"
        '
        'nudMarginB
        '
        Me.nudMarginB.DecimalPlaces = 2
        Me.nudMarginB.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudMarginB, "nudMarginB")
        Me.nudMarginB.Name = "nudMarginB"
        '
        'nudMarginT
        '
        Me.nudMarginT.DecimalPlaces = 2
        Me.nudMarginT.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudMarginT, "nudMarginT")
        Me.nudMarginT.Name = "nudMarginT"
        '
        'nudMarginR
        '
        Me.nudMarginR.DecimalPlaces = 2
        Me.nudMarginR.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudMarginR, "nudMarginR")
        Me.nudMarginR.Name = "nudMarginR"
        '
        'nudMarginL
        '
        Me.nudMarginL.DecimalPlaces = 2
        Me.nudMarginL.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nudMarginL, "nudMarginL")
        Me.nudMarginL.Name = "nudMarginL"
        '
        'cmbPrinter
        '
        Me.TableLayoutPanel18.SetColumnSpan(Me.cmbPrinter, 3)
        Me.cmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinter.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPrinter, "cmbPrinter")
        Me.cmbPrinter.Name = "cmbPrinter"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'rdbLandscape
        '
        resources.ApplyResources(Me.rdbLandscape, "rdbLandscape")
        Me.rdbLandscape.Name = "rdbLandscape"
        Me.rdbLandscape.UseVisualStyleBackColor = True
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'rdbPortrait
        '
        resources.ApplyResources(Me.rdbPortrait, "rdbPortrait")
        Me.rdbPortrait.Checked = True
        Me.rdbPortrait.Name = "rdbPortrait"
        Me.rdbPortrait.TabStop = True
        Me.rdbPortrait.UseVisualStyleBackColor = True
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'lblTotalSize
        '
        resources.ApplyResources(Me.lblTotalSize, "lblTotalSize")
        Me.lblTotalSize.Name = "lblTotalSize"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDefault, Me.tsbInsert, Me.tsbCopy, Me.tsbDelete})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbDefault
        '
        Me.tsbDefault.Checked = True
        Me.tsbDefault.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.tsbDefault.Image = My.Resources.Resources.SetDefaultData32
        resources.ApplyResources(Me.tsbDefault, "tsbDefault")
        Me.tsbDefault.Margin = New System.Windows.Forms.Padding(60, 1, 0, 2)
        Me.tsbDefault.Name = "tsbDefault"
        '
        'tsbInsert
        '
        Me.tsbInsert.Checked = True
        Me.tsbInsert.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.tsbInsert.Image = My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbInsert, "tsbInsert")
        Me.tsbInsert.Margin = New System.Windows.Forms.Padding(4, 1, 0, 2)
        Me.tsbInsert.Name = "tsbInsert"
        '
        'tsbCopy
        '
        Me.tsbCopy.Checked = True
        Me.tsbCopy.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.tsbCopy.Image = My.Resources.Resources.Copy32
        resources.ApplyResources(Me.tsbCopy, "tsbCopy")
        Me.tsbCopy.Margin = New System.Windows.Forms.Padding(4, 1, 0, 2)
        Me.tsbCopy.Name = "tsbCopy"
        '
        'tsbDelete
        '
        Me.tsbDelete.Checked = True
        Me.tsbDelete.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.tsbDelete.Image = My.Resources.Resources.Delete32
        resources.ApplyResources(Me.tsbDelete, "tsbDelete")
        Me.tsbDelete.Margin = New System.Windows.Forms.Padding(4, 1, 0, 2)
        Me.tsbDelete.Name = "tsbDelete"
        '
        'btnPreview
        '
        resources.ApplyResources(Me.btnPreview, "btnPreview")
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscTemplate})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'tscTemplate
        '
        Me.tscTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscTemplate, "tscTemplate")
        Me.tscTemplate.Name = "tscTemplate"
        '
        'rpvSample
        '
        resources.ApplyResources(Me.rpvSample, "rpvSample")
        Me.rpvSample.Name = "rpvSample"
        Me.rpvSample.ShowBackButton = False
        Me.rpvSample.ShowContextMenu = False
        Me.rpvSample.ShowCredentialPrompts = False
        Me.rpvSample.ShowDocumentMapButton = False
        Me.rpvSample.ShowExportButton = False
        Me.rpvSample.ShowFindControls = False
        Me.rpvSample.ShowStopButton = False
        Me.rpvSample.WaitControlDisplayAfter = 100
        Me.rpvSample.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.FullPage
        '
        'FrmSpineTemplate
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmSpineTemplate"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.nudG_HorSapce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudG_VerSpace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nudC_Height, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.ptbG_LibLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.nudC_BarHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudC_BarCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.nudC_Padding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.nudC_Width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        CType(Me.nudB_LogoWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudB_LogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        CType(Me.nudB_Width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudB_Height, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.nudN_LogoWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudN_LogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.nudN_Width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        CType(Me.nudPaperH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPaperW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
