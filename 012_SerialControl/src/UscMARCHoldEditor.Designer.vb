Partial Class UscMARCHoldEditor
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UscMARCHoldEditor))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.btnBtHelp = New System.Windows.Forms.Button()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.btnFont = New System.Windows.Forms.Button()
        Me.btnBkColor = New System.Windows.Forms.Button()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.btnLinkBib = New System.Windows.Forms.Button()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.bntView = New System.Windows.Forms.Button()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.btnLinkHolds = New System.Windows.Forms.Button()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.btnRepTag = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.btnRemTag = New System.Windows.Forms.Button()
        Me.btnHistory = New System.Windows.Forms.Button()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btnAddTag = New System.Windows.Forms.Button()
        Me.btnTemplate = New BelsaVik.SplitButton()
        Me.cmsTemplate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.tbBtDelHold = New System.Windows.Forms.Button()
        Me.tbBtNew = New System.Windows.Forms.Button()
        Me.tbBtExp = New System.Windows.Forms.Button()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.tbBtSave = New System.Windows.Forms.Button()
        Me.dgvHoldsWorkSheet = New System.Windows.Forms.DataGridView()
        Me.tagid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.I1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.I2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Line = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.myContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRepTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnpaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnIntelisense = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtHoldingid = New System.Windows.Forms.TextBox()
        Me.txtLeader = New System.Windows.Forms.TextBox()
        Me.lbl = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFreq = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.bntSplit = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BntaddAcqsub = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.myStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCreate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblLastUpd = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblMatType = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pgbProcess = New System.Windows.Forms.ToolStripProgressBar()
        Me.myFontDialog = New System.Windows.Forms.FontDialog()
        Me.myColorDialog = New System.Windows.Forms.ColorDialog()
        Me.MenuStripInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrintDlg = New System.Windows.Forms.PrintDialog()
        Me.imlTemplate = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsExport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiMarc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiXml = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiMods = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiDtd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvHoldsWorkSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.myContextMenuStrip.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.myStatusStrip.SuspendLayout()
        Me.cmsExport.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel12)
        Me.Panel4.Controls.Add(Me.Panel36)
        Me.Panel4.Controls.Add(Me.Panel27)
        Me.Panel4.Controls.Add(Me.Panel34)
        Me.Panel4.Controls.Add(Me.Panel32)
        Me.Panel4.Controls.Add(Me.Panel29)
        Me.Panel4.Controls.Add(Me.Panel30)
        Me.Panel4.Controls.Add(Me.Panel23)
        Me.Panel4.Controls.Add(Me.Panel22)
        Me.Panel4.Controls.Add(Me.Panel19)
        Me.Panel4.Controls.Add(Me.Panel14)
        Me.Panel4.Controls.Add(Me.Panel10)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'Panel36
        '
        Me.Panel36.Controls.Add(Me.Panel11)
        Me.Panel36.Controls.Add(Me.btnBtHelp)
        Me.Panel36.Controls.Add(Me.Panel37)
        resources.ApplyResources(Me.Panel36, "Panel36")
        Me.Panel36.Name = "Panel36"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        '
        'btnBtHelp
        '
        Me.btnBtHelp.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.btnBtHelp, "btnBtHelp")
        Me.btnBtHelp.FlatAppearance.BorderSize = 0
        Me.btnBtHelp.Name = "btnBtHelp"
        Me.btnBtHelp.UseVisualStyleBackColor = False
        '
        'Panel37
        '
        resources.ApplyResources(Me.Panel37, "Panel37")
        Me.Panel37.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel37.Name = "Panel37"
        '
        'Panel27
        '
        resources.ApplyResources(Me.Panel27, "Panel27")
        Me.Panel27.Controls.Add(Me.btnFont)
        Me.Panel27.Controls.Add(Me.btnBkColor)
        Me.Panel27.Controls.Add(Me.btnGrid)
        Me.Panel27.Name = "Panel27"
        '
        'btnFont
        '
        resources.ApplyResources(Me.btnFont, "btnFont")
        Me.btnFont.FlatAppearance.BorderSize = 0
        Me.btnFont.Name = "btnFont"
        Me.btnFont.UseCompatibleTextRendering = True
        Me.btnFont.UseVisualStyleBackColor = True
        '
        'btnBkColor
        '
        resources.ApplyResources(Me.btnBkColor, "btnBkColor")
        Me.btnBkColor.FlatAppearance.BorderSize = 0
        Me.btnBkColor.Name = "btnBkColor"
        Me.btnBkColor.UseCompatibleTextRendering = True
        Me.btnBkColor.UseVisualStyleBackColor = True
        '
        'btnGrid
        '
        resources.ApplyResources(Me.btnGrid, "btnGrid")
        Me.btnGrid.FlatAppearance.BorderSize = 0
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.UseVisualStyleBackColor = True
        '
        'Panel34
        '
        Me.Panel34.Controls.Add(Me.Panel35)
        Me.Panel34.Controls.Add(Me.btnLinkBib)
        resources.ApplyResources(Me.Panel34, "Panel34")
        Me.Panel34.Name = "Panel34"
        '
        'Panel35
        '
        Me.Panel35.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Panel35, "Panel35")
        Me.Panel35.Name = "Panel35"
        '
        'btnLinkBib
        '
        Me.btnLinkBib.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.btnLinkBib, "btnLinkBib")
        Me.btnLinkBib.FlatAppearance.BorderSize = 0
        Me.btnLinkBib.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLinkBib.Name = "btnLinkBib"
        Me.btnLinkBib.UseVisualStyleBackColor = False
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.Panel33)
        Me.Panel32.Controls.Add(Me.bntView)
        resources.ApplyResources(Me.Panel32, "Panel32")
        Me.Panel32.Name = "Panel32"
        '
        'Panel33
        '
        Me.Panel33.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Panel33, "Panel33")
        Me.Panel33.Name = "Panel33"
        '
        'bntView
        '
        resources.ApplyResources(Me.bntView, "bntView")
        Me.bntView.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bntView.FlatAppearance.BorderSize = 0
        Me.bntView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bntView.Name = "bntView"
        Me.bntView.UseVisualStyleBackColor = False
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.Panel13)
        Me.Panel29.Controls.Add(Me.btnLinkHolds)
        Me.Panel29.Controls.Add(Me.Panel31)
        resources.ApplyResources(Me.Panel29, "Panel29")
        Me.Panel29.Name = "Panel29"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Name = "Panel13"
        '
        'btnLinkHolds
        '
        resources.ApplyResources(Me.btnLinkHolds, "btnLinkHolds")
        Me.btnLinkHolds.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnLinkHolds.FlatAppearance.BorderSize = 0
        Me.btnLinkHolds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLinkHolds.Name = "btnLinkHolds"
        Me.btnLinkHolds.UseVisualStyleBackColor = False
        '
        'Panel31
        '
        resources.ApplyResources(Me.Panel31, "Panel31")
        Me.Panel31.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel31.Name = "Panel31"
        '
        'Panel30
        '
        resources.ApplyResources(Me.Panel30, "Panel30")
        Me.Panel30.Name = "Panel30"
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.Panel24)
        resources.ApplyResources(Me.Panel23, "Panel23")
        Me.Panel23.Name = "Panel23"
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.Panel17)
        Me.Panel24.Controls.Add(Me.btnRepTag)
        Me.Panel24.Controls.Add(Me.btnPrint)
        resources.ApplyResources(Me.Panel24, "Panel24")
        Me.Panel24.Name = "Panel24"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.Name = "Panel17"
        '
        'btnRepTag
        '
        resources.ApplyResources(Me.btnRepTag, "btnRepTag")
        Me.btnRepTag.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRepTag.FlatAppearance.BorderSize = 0
        Me.btnRepTag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRepTag.Name = "btnRepTag"
        Me.btnRepTag.UseMnemonic = False
        Me.btnRepTag.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseCompatibleTextRendering = True
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'Panel22
        '
        resources.ApplyResources(Me.Panel22, "Panel22")
        Me.Panel22.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel22.Name = "Panel22"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.Panel16)
        Me.Panel19.Controls.Add(Me.Panel21)
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.Name = "Panel19"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.btnRemTag)
        Me.Panel16.Controls.Add(Me.btnHistory)
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.Name = "Panel16"
        '
        'btnRemTag
        '
        resources.ApplyResources(Me.btnRemTag, "btnRemTag")
        Me.btnRemTag.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRemTag.FlatAppearance.BorderSize = 0
        Me.btnRemTag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRemTag.Name = "btnRemTag"
        Me.btnRemTag.UseMnemonic = False
        Me.btnRemTag.UseVisualStyleBackColor = False
        '
        'btnHistory
        '
        resources.ApplyResources(Me.btnHistory, "btnHistory")
        Me.btnHistory.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnHistory.FlatAppearance.BorderSize = 0
        Me.btnHistory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.UseCompatibleTextRendering = True
        Me.btnHistory.UseVisualStyleBackColor = False
        '
        'Panel21
        '
        resources.ApplyResources(Me.Panel21, "Panel21")
        Me.Panel21.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel21.Name = "Panel21"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Panel15)
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Name = "Panel15"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.btnAddTag)
        Me.Panel10.Controls.Add(Me.btnTemplate)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'btnAddTag
        '
        resources.ApplyResources(Me.btnAddTag, "btnAddTag")
        Me.btnAddTag.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddTag.FlatAppearance.BorderSize = 0
        Me.btnAddTag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddTag.Name = "btnAddTag"
        Me.btnAddTag.UseVisualStyleBackColor = False
        '
        'btnTemplate
        '
        resources.ApplyResources(Me.btnTemplate, "btnTemplate")
        Me.btnTemplate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTemplate.ContextMenuStrip = Me.cmsTemplate
        Me.btnTemplate.FlatAppearance.BorderSize = 0
        Me.btnTemplate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTemplate.Name = "btnTemplate"
        Me.btnTemplate.SplitDropDownMenu = Me.cmsTemplate
        Me.btnTemplate.UseCompatibleTextRendering = True
        Me.btnTemplate.UseVisualStyleBackColor = False
        '
        'cmsTemplate
        '
        resources.ApplyResources(Me.cmsTemplate, "cmsTemplate")
        Me.cmsTemplate.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsTemplate.Name = "MenuStripInd"
        Me.cmsTemplate.ShowImageMargin = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Panel39)
        Me.Panel8.Controls.Add(Me.Panel40)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'Panel39
        '
        Me.Panel39.Controls.Add(Me.tbBtDelHold)
        Me.Panel39.Controls.Add(Me.tbBtNew)
        Me.Panel39.Controls.Add(Me.tbBtExp)
        resources.ApplyResources(Me.Panel39, "Panel39")
        Me.Panel39.Name = "Panel39"
        '
        'tbBtDelHold
        '
        resources.ApplyResources(Me.tbBtDelHold, "tbBtDelHold")
        Me.tbBtDelHold.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbBtDelHold.FlatAppearance.BorderSize = 0
        Me.tbBtDelHold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbBtDelHold.Name = "tbBtDelHold"
        Me.tbBtDelHold.UseVisualStyleBackColor = False
        '
        'tbBtNew
        '
        resources.ApplyResources(Me.tbBtNew, "tbBtNew")
        Me.tbBtNew.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbBtNew.FlatAppearance.BorderSize = 0
        Me.tbBtNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbBtNew.Name = "tbBtNew"
        Me.tbBtNew.UseVisualStyleBackColor = False
        '
        'tbBtExp
        '
        resources.ApplyResources(Me.tbBtExp, "tbBtExp")
        Me.tbBtExp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbBtExp.FlatAppearance.BorderSize = 0
        Me.tbBtExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbBtExp.Name = "tbBtExp"
        Me.tbBtExp.UseCompatibleTextRendering = True
        Me.tbBtExp.UseVisualStyleBackColor = False
        '
        'Panel40
        '
        resources.ApplyResources(Me.Panel40, "Panel40")
        Me.Panel40.Name = "Panel40"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.tbBtSave)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'tbBtSave
        '
        resources.ApplyResources(Me.tbBtSave, "tbBtSave")
        Me.tbBtSave.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbBtSave.FlatAppearance.BorderSize = 0
        Me.tbBtSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbBtSave.Name = "tbBtSave"
        Me.tbBtSave.UseVisualStyleBackColor = False
        '
        'dgvHoldsWorkSheet
        '
        Me.dgvHoldsWorkSheet.AllowUserToAddRows = False
        Me.dgvHoldsWorkSheet.AllowUserToDeleteRows = False
        Me.dgvHoldsWorkSheet.AllowUserToResizeColumns = False
        Me.dgvHoldsWorkSheet.AllowUserToResizeRows = False
        Me.dgvHoldsWorkSheet.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHoldsWorkSheet.BackgroundColor = System.Drawing.Color.White
        Me.dgvHoldsWorkSheet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvHoldsWorkSheet.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHoldsWorkSheet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHoldsWorkSheet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvHoldsWorkSheet.ColumnHeadersVisible = False
        Me.dgvHoldsWorkSheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tagid, Me.I1, Me.I2, Me.Data, Me.Line})
        Me.dgvHoldsWorkSheet.ContextMenuStrip = Me.myContextMenuStrip
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHoldsWorkSheet.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvHoldsWorkSheet, "dgvHoldsWorkSheet")
        Me.dgvHoldsWorkSheet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHoldsWorkSheet.MultiSelect = False
        Me.dgvHoldsWorkSheet.Name = "dgvHoldsWorkSheet"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHoldsWorkSheet.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvHoldsWorkSheet.RowHeadersVisible = False
        Me.dgvHoldsWorkSheet.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvHoldsWorkSheet.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'tagid
        '
        Me.tagid.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Blue
        Me.tagid.DefaultCellStyle = DataGridViewCellStyle4
        Me.tagid.Frozen = True
        resources.ApplyResources(Me.tagid, "tagid")
        Me.tagid.Name = "tagid"
        '
        'I1
        '
        Me.I1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.I1.DefaultCellStyle = DataGridViewCellStyle5
        Me.I1.Frozen = True
        resources.ApplyResources(Me.I1, "I1")
        Me.I1.Name = "I1"
        '
        'I2
        '
        Me.I2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.I2.DefaultCellStyle = DataGridViewCellStyle6
        Me.I2.Frozen = True
        resources.ApplyResources(Me.I2, "I2")
        Me.I2.Name = "I2"
        '
        'Data
        '
        Me.Data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Data.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Data, "Data")
        Me.Data.Name = "Data"
        '
        'Line
        '
        resources.ApplyResources(Me.Line, "Line")
        Me.Line.Name = "Line"
        Me.Line.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'myContextMenuStrip
        '
        resources.ApplyResources(Me.myContextMenuStrip, "myContextMenuStrip")
        Me.myContextMenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.myContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddTag, Me.mnuRemTag, Me.mnuRepTag, Me.mnSave, Me.mnPrint, Me.mnpaste, Me.mnIntelisense})
        Me.myContextMenuStrip.Name = "myContextMenuStrip"
        '
        'mnuAddTag
        '
        resources.ApplyResources(Me.mnuAddTag, "mnuAddTag")
        Me.mnuAddTag.Name = "mnuAddTag"
        '
        'mnuRemTag
        '
        resources.ApplyResources(Me.mnuRemTag, "mnuRemTag")
        Me.mnuRemTag.Name = "mnuRemTag"
        '
        'mnuRepTag
        '
        resources.ApplyResources(Me.mnuRepTag, "mnuRepTag")
        Me.mnuRepTag.Name = "mnuRepTag"
        '
        'mnSave
        '
        resources.ApplyResources(Me.mnSave, "mnSave")
        Me.mnSave.Name = "mnSave"
        '
        'mnPrint
        '
        resources.ApplyResources(Me.mnPrint, "mnPrint")
        Me.mnPrint.Name = "mnPrint"
        '
        'mnpaste
        '
        resources.ApplyResources(Me.mnpaste, "mnpaste")
        Me.mnpaste.Name = "mnpaste"
        '
        'mnIntelisense
        '
        resources.ApplyResources(Me.mnIntelisense, "mnIntelisense")
        Me.mnIntelisense.Name = "mnIntelisense"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.Controls.Add(Me.txtHoldingid, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLeader, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFreq, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbLocation, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbVendor, 8, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.bntSplit, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BntaddAcqsub, 9, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtHoldingid
        '
        resources.ApplyResources(Me.txtHoldingid, "txtHoldingid")
        Me.txtHoldingid.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHoldingid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHoldingid.Name = "txtHoldingid"
        Me.txtHoldingid.ReadOnly = True
        '
        'txtLeader
        '
        Me.txtLeader.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtLeader, "txtLeader")
        Me.txtLeader.Name = "txtLeader"
        Me.txtLeader.ReadOnly = True
        '
        'lbl
        '
        resources.ApplyResources(Me.lbl, "lbl")
        Me.lbl.ForeColor = System.Drawing.Color.Black
        Me.lbl.Name = "lbl"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'txtFreq
        '
        Me.txtFreq.BackColor = System.Drawing.SystemColors.Control
        Me.txtFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtFreq, "txtFreq")
        Me.txtFreq.Name = "txtFreq"
        Me.txtFreq.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        '
        'cmbLocation
        '
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.FormattingEnabled = True
        Me.cmbLocation.Name = "cmbLocation"
        '
        'cmbVendor
        '
        resources.ApplyResources(Me.cmbVendor, "cmbVendor")
        Me.cmbVendor.FormattingEnabled = True
        Me.cmbVendor.Name = "cmbVendor"
        '
        'bntSplit
        '
        resources.ApplyResources(Me.bntSplit, "bntSplit")
        Me.bntSplit.BackColor = System.Drawing.Color.Transparent
        Me.bntSplit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bntSplit.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.bntSplit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bntSplit.ImageList = Me.ImageList1
        Me.bntSplit.Name = "bntSplit"
        Me.bntSplit.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ToUp24.png")
        Me.ImageList1.Images.SetKeyName(1, "ToDown24.png")
        '
        'BntaddAcqsub
        '
        Me.BntaddAcqsub.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BntaddAcqsub, "BntaddAcqsub")
        Me.BntaddAcqsub.FlatAppearance.BorderSize = 0
        Me.BntaddAcqsub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BntaddAcqsub.Name = "BntaddAcqsub"
        Me.BntaddAcqsub.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.myStatusStrip, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'myStatusStrip
        '
        Me.myStatusStrip.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.myStatusStrip, "myStatusStrip")
        Me.myStatusStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.myStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMode, Me.lblCreate, Me.lblLastUpd, Me.lblMatType, Me.pgbProcess})
        Me.myStatusStrip.Name = "myStatusStrip"
        Me.myStatusStrip.SizingGrip = False
        '
        'lblMode
        '
        resources.ApplyResources(Me.lblMode, "lblMode")
        Me.lblMode.BackColor = System.Drawing.SystemColors.Control
        Me.lblMode.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMode.Margin = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.lblMode.Name = "lblMode"
        '
        'lblCreate
        '
        Me.lblCreate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblCreate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblCreate.Name = "lblCreate"
        resources.ApplyResources(Me.lblCreate, "lblCreate")
        '
        'lblLastUpd
        '
        Me.lblLastUpd.BackColor = System.Drawing.SystemColors.Control
        Me.lblLastUpd.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        resources.ApplyResources(Me.lblLastUpd, "lblLastUpd")
        Me.lblLastUpd.ForeColor = System.Drawing.Color.Black
        Me.lblLastUpd.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblLastUpd.Name = "lblLastUpd"
        '
        'lblMatType
        '
        Me.lblMatType.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblMatType.Name = "lblMatType"
        resources.ApplyResources(Me.lblMatType, "lblMatType")
        Me.lblMatType.Spring = True
        '
        'pgbProcess
        '
        Me.pgbProcess.Margin = New System.Windows.Forms.Padding(1, 2, 1, 2)
        Me.pgbProcess.Name = "pgbProcess"
        resources.ApplyResources(Me.pgbProcess, "pgbProcess")
        '
        'MenuStripInd
        '
        Me.MenuStripInd.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStripInd.Name = "MenuStripInd"
        Me.MenuStripInd.ShowImageMargin = False
        resources.ApplyResources(Me.MenuStripInd, "MenuStripInd")
        '
        'PrintDlg
        '
        Me.PrintDlg.UseEXDialog = True
        '
        'imlTemplate
        '
        Me.imlTemplate.ImageStream = CType(resources.GetObject("imlTemplate.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTemplate.TransparentColor = System.Drawing.Color.Transparent
        Me.imlTemplate.Images.SetKeyName(0, "Template.png")
        Me.imlTemplate.Images.SetKeyName(1, "Public template.png")
        Me.imlTemplate.Images.SetKeyName(2, "Share Template.png")
        Me.imlTemplate.Images.SetKeyName(3, "Template Default.png")
        Me.imlTemplate.Images.SetKeyName(4, "Public Template Default.png")
        Me.imlTemplate.Images.SetKeyName(5, "Share Template Default.png")
        '
        'cmsExport
        '
        resources.ApplyResources(Me.cmsExport, "cmsExport")
        Me.cmsExport.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsExport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiMarc, Me.tmiXml, Me.tmiMods, Me.tmiDtd})
        Me.cmsExport.Name = "MenuStripInd"
        Me.cmsExport.ShowImageMargin = False
        '
        'tmiMarc
        '
        Me.tmiMarc.Name = "tmiMarc"
        resources.ApplyResources(Me.tmiMarc, "tmiMarc")
        '
        'tmiXml
        '
        Me.tmiXml.Name = "tmiXml"
        resources.ApplyResources(Me.tmiXml, "tmiXml")
        '
        'tmiMods
        '
        Me.tmiMods.Name = "tmiMods"
        resources.ApplyResources(Me.tmiMods, "tmiMods")
        '
        'tmiDtd
        '
        Me.tmiDtd.Name = "tmiDtd"
        resources.ApplyResources(Me.tmiDtd, "tmiDtd")
        '
        'mnuInd
        '
        resources.ApplyResources(Me.mnuInd, "mnuInd")
        Me.mnuInd.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuInd.Name = "MenuStripInd"
        Me.mnuInd.ShowImageMargin = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvHoldsWorkSheet)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'UscMARCHoldEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "UscMARCHoldEditor"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel34.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel39.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgvHoldsWorkSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.myContextMenuStrip.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.myStatusStrip.ResumeLayout(False)
        Me.myStatusStrip.PerformLayout()
        Me.cmsExport.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
