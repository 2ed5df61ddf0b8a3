Partial Class UscMarcEditorMenu
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UscMarcEditorMenu))
        Me.tspRightMenu = New System.Windows.Forms.ToolStrip()
        Me.tspMainMenu = New System.Windows.Forms.ToolStrip()
        Me.tlpOther = New System.Windows.Forms.TableLayoutPanel()
        Me.btnGrid = New BelsaVik.SplitButton()
        Me.btnFont = New BelsaVik.SplitButton()
        Me.btnBkColor = New BelsaVik.SplitButton()
        Me.UscBookCover1 = New Cataloging.BookCover.UscBookCover()
        Me.tlpMenu7 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHistory = New BelsaVik.SplitButton()
        Me.btnHelp = New BelsaVik.SplitButton()
        Me.tlpMenu2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTemplate = New BelsaVik.SplitButton()
        Me.cmsTemplate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnRemTag = New BelsaVik.SplitButton()
        Me.btnUpLink = New BelsaVik.SplitButton()
        Me.btnAddTag = New BelsaVik.SplitButton()
        Me.btnSymbol = New BelsaVik.SplitButton()
        Me.btnRepTag = New BelsaVik.SplitButton()
        Me.tlpMenu1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnDelete = New BelsaVik.SplitButton()
        Me.btnNewBib = New BelsaVik.SplitButton()
        Me.btnSaveMarc = New BelsaVik.SplitButton()
        Me.cmsExport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiMarc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiXml = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiMods = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiDtd = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSave = New BelsaVik.SplitButton()
        Me.tlpMenu6 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnUCDown = New BelsaVik.SplitButton()
        Me.btnUCUp = New BelsaVik.SplitButton()
        Me.tlpMenu5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnView = New BelsaVik.SplitButton()
        Me.cmsView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiCardView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiDCView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiRDAView = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrint = New BelsaVik.SplitButton()
        Me.btnPreview = New BelsaVik.SplitButton()
        Me.tlpMenu4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHolding = New BelsaVik.SplitButton()
        Me.btnItem = New BelsaVik.SplitButton()
        Me.tlpMenu3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnNonMARC = New BelsaVik.SplitButton()
        Me.btnSetting = New BelsaVik.SplitButton()
        Me.btnCopy = New BelsaVik.SplitButton()
        Me.btnPaste = New BelsaVik.SplitButton()
        Me.btnOpenFile = New BelsaVik.SplitButton()
        Me.cmsOpenFile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiOpenMarc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiOpenDc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiOpenMedia = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDraft = New BelsaVik.SplitButton()
        Me.tlpMenu8 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSort = New BelsaVik.SplitButton()
        Me.btnMoveUp = New BelsaVik.SplitButton()
        Me.btnMoveDown = New BelsaVik.SplitButton()
        Me.imlTemplate = New System.Windows.Forms.ImageList(Me.components)
        Me.tlpOther.SuspendLayout()
        Me.tlpMenu7.SuspendLayout()
        Me.tlpMenu2.SuspendLayout()
        Me.tlpMenu1.SuspendLayout()
        Me.cmsExport.SuspendLayout()
        Me.tlpMenu6.SuspendLayout()
        Me.tlpMenu5.SuspendLayout()
        Me.cmsView.SuspendLayout()
        Me.tlpMenu4.SuspendLayout()
        Me.tlpMenu3.SuspendLayout()
        Me.cmsOpenFile.SuspendLayout()
        Me.tlpMenu8.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspRightMenu
        '
        Me.tspRightMenu.Dock = System.Windows.Forms.DockStyle.Right
        Me.tspRightMenu.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.tspRightMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspRightMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspRightMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tspRightMenu.Location = New System.Drawing.Point(997, 0)
        Me.tspRightMenu.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.tspRightMenu.Name = "tspRightMenu"
        Me.tspRightMenu.Size = New System.Drawing.Size(102, 111)
        Me.tspRightMenu.TabIndex = 28
        Me.tspRightMenu.Text = "ToolStrip1"
        '
        'tspMainMenu
        '
        Me.tspMainMenu.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.tspMainMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspMainMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.tspMainMenu.Name = "tspMainMenu"
        Me.tspMainMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tspMainMenu.Size = New System.Drawing.Size(997, 25)
        Me.tspMainMenu.TabIndex = 29
        Me.tspMainMenu.Text = "ToolStrip2"
        '
        'tlpOther
        '
        Me.tlpOther.AutoSize = True
        Me.tlpOther.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpOther.ColumnCount = 2
        Me.tlpOther.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpOther.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpOther.Controls.Add(Me.btnGrid, 1, 2)
        Me.tlpOther.Controls.Add(Me.btnFont, 1, 0)
        Me.tlpOther.Controls.Add(Me.btnBkColor, 1, 1)
        Me.tlpOther.Controls.Add(Me.UscBookCover1, 0, 0)
        Me.tlpOther.Location = New System.Drawing.Point(1000, 36)
        Me.tlpOther.Name = "tlpOther"
        Me.tlpOther.RowCount = 3
        Me.tlpOther.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpOther.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpOther.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpOther.Size = New System.Drawing.Size(96, 72)
        Me.tlpOther.TabIndex = 0
        '
        'btnGrid
        '
        Me.btnGrid.BackgroundImage = CType(resources.GetObject("btnGrid.BackgroundImage"), System.Drawing.Image)
        Me.btnGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnGrid.FlatAppearance.BorderSize = 0
        Me.btnGrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGrid.Location = New System.Drawing.Point(72, 48)
        Me.btnGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.ShowSplitButton = False
        Me.btnGrid.Size = New System.Drawing.Size(24, 24)
        Me.btnGrid.TabIndex = 1
        Me.btnGrid.UseVisualStyleBackColor = True
        '
        'btnFont
        '
        Me.btnFont.BackgroundImage = CType(resources.GetObject("btnFont.BackgroundImage"), System.Drawing.Image)
        Me.btnFont.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFont.FlatAppearance.BorderSize = 0
        Me.btnFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFont.Location = New System.Drawing.Point(72, 0)
        Me.btnFont.Margin = New System.Windows.Forms.Padding(0)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.ShowSplitButton = False
        Me.btnFont.Size = New System.Drawing.Size(24, 24)
        Me.btnFont.TabIndex = 0
        Me.btnFont.UseVisualStyleBackColor = True
        '
        'btnBkColor
        '
        Me.btnBkColor.BackgroundImage = CType(resources.GetObject("btnBkColor.BackgroundImage"), System.Drawing.Image)
        Me.btnBkColor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBkColor.FlatAppearance.BorderSize = 0
        Me.btnBkColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBkColor.Location = New System.Drawing.Point(72, 24)
        Me.btnBkColor.Margin = New System.Windows.Forms.Padding(0)
        Me.btnBkColor.Name = "btnBkColor"
        Me.btnBkColor.ShowSplitButton = False
        Me.btnBkColor.Size = New System.Drawing.Size(24, 24)
        Me.btnBkColor.TabIndex = 1
        Me.btnBkColor.UseVisualStyleBackColor = True
        '
        'UscBookCover1
        '
        Me.UscBookCover1.BackColor = System.Drawing.Color.Silver
        Me.UscBookCover1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.UscBookCover1.Location = New System.Drawing.Point(0, 0)
        Me.UscBookCover1.Margin = New System.Windows.Forms.Padding(0)
        Me.UscBookCover1.Name = "UscBookCover1"
        Me.UscBookCover1.Padding = New System.Windows.Forms.Padding(1)
        Me.tlpOther.SetRowSpan(Me.UscBookCover1, 3)
        Me.UscBookCover1.Size = New System.Drawing.Size(72, 72)
        Me.UscBookCover1.TabIndex = 30
        Me.UscBookCover1.ViewOnly = False
        '
        'tlpMenu7
        '
        Me.tlpMenu7.AutoSize = True
        Me.tlpMenu7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMenu7.ColumnCount = 1
        Me.tlpMenu7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu7.Controls.Add(Me.btnHistory, 0, 1)
        Me.tlpMenu7.Controls.Add(Me.btnHelp, 0, 0)
        Me.tlpMenu7.Location = New System.Drawing.Point(920, 36)
        Me.tlpMenu7.Name = "tlpMenu7"
        Me.tlpMenu7.RowCount = 2
        Me.tlpMenu7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMenu7.Size = New System.Drawing.Size(78, 72)
        Me.tlpMenu7.TabIndex = 1
        '
        'btnHistory
        '
        Me.btnHistory.FlatAppearance.BorderSize = 0
        Me.btnHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHistory.Image = CType(resources.GetObject("btnHistory.Image"), System.Drawing.Image)
        Me.btnHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHistory.Location = New System.Drawing.Point(0, 36)
        Me.btnHistory.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.ShowSplitButton = False
        Me.btnHistory.Size = New System.Drawing.Size(78, 36)
        Me.btnHistory.TabIndex = 2
        Me.btnHistory.Text = "        Record" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        History"
        Me.btnHistory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHistory.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
        Me.btnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHelp.Location = New System.Drawing.Point(0, 0)
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.ShowSplitButton = False
        Me.btnHelp.Size = New System.Drawing.Size(78, 36)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Text = "        MARC21 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        manual"
        Me.btnHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'tlpMenu2
        '
        Me.tlpMenu2.AutoSize = True
        Me.tlpMenu2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMenu2.ColumnCount = 4
        Me.tlpMenu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMenu2.Controls.Add(Me.btnTemplate, 0, 1)
        Me.tlpMenu2.Controls.Add(Me.btnRemTag, 2, 1)
        Me.tlpMenu2.Controls.Add(Me.btnUpLink, 1, 0)
        Me.tlpMenu2.Controls.Add(Me.btnAddTag, 1, 1)
        Me.tlpMenu2.Controls.Add(Me.btnSymbol, 0, 0)
        Me.tlpMenu2.Controls.Add(Me.btnRepTag, 3, 1)
        Me.tlpMenu2.Location = New System.Drawing.Point(128, 36)
        Me.tlpMenu2.Name = "tlpMenu2"
        Me.tlpMenu2.RowCount = 2
        Me.tlpMenu2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu2.Size = New System.Drawing.Size(212, 72)
        Me.tlpMenu2.TabIndex = 6
        '
        'btnTemplate
        '
        Me.btnTemplate.FlatAppearance.BorderSize = 0
        Me.btnTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTemplate.Image = CType(resources.GetObject("btnTemplate.Image"), System.Drawing.Image)
        Me.btnTemplate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTemplate.Location = New System.Drawing.Point(0, 24)
        Me.btnTemplate.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTemplate.Name = "btnTemplate"
        Me.btnTemplate.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.btnTemplate.Size = New System.Drawing.Size(62, 48)
        Me.btnTemplate.SplitDropDownMenu = Me.cmsTemplate
        Me.btnTemplate.SplitHeight = 10
        Me.btnTemplate.SplitWidth = 10
        Me.btnTemplate.TabIndex = 28
        Me.btnTemplate.Text = "Template"
        Me.btnTemplate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTemplate.UseVisualStyleBackColor = True
        '
        'cmsTemplate
        '
        Me.cmsTemplate.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsTemplate.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsTemplate.Name = "MenuStripInd"
        Me.cmsTemplate.ShowImageMargin = False
        Me.cmsTemplate.Size = New System.Drawing.Size(36, 4)
        '
        'btnRemTag
        '
        Me.btnRemTag.FlatAppearance.BorderSize = 0
        Me.btnRemTag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemTag.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.btnRemTag.Image = CType(resources.GetObject("btnRemTag.Image"), System.Drawing.Image)
        Me.btnRemTag.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRemTag.Location = New System.Drawing.Point(112, 24)
        Me.btnRemTag.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRemTag.Name = "btnRemTag"
        Me.btnRemTag.ShowSplitButton = False
        Me.btnRemTag.Size = New System.Drawing.Size(50, 48)
        Me.btnRemTag.TabIndex = 7
        Me.btnRemTag.Text = "Remove" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tag"
        Me.btnRemTag.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemTag.UseVisualStyleBackColor = True
        '
        'btnUpLink
        '
        Me.tlpMenu2.SetColumnSpan(Me.btnUpLink, 3)
        Me.btnUpLink.FlatAppearance.BorderSize = 0
        Me.btnUpLink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpLink.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.btnUpLink.Image = CType(resources.GetObject("btnUpLink.Image"), System.Drawing.Image)
        Me.btnUpLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpLink.Location = New System.Drawing.Point(62, 0)
        Me.btnUpLink.Margin = New System.Windows.Forms.Padding(0)
        Me.btnUpLink.Name = "btnUpLink"
        Me.btnUpLink.ShowSplitButton = False
        Me.btnUpLink.Size = New System.Drawing.Size(150, 24)
        Me.btnUpLink.TabIndex = 27
        Me.btnUpLink.Text = "     Upload medias (856)"
        Me.btnUpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpLink.UseVisualStyleBackColor = True
        '
        'btnAddTag
        '
        Me.btnAddTag.FlatAppearance.BorderSize = 0
        Me.btnAddTag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddTag.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.btnAddTag.Image = CType(resources.GetObject("btnAddTag.Image"), System.Drawing.Image)
        Me.btnAddTag.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddTag.Location = New System.Drawing.Point(62, 24)
        Me.btnAddTag.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAddTag.Name = "btnAddTag"
        Me.btnAddTag.ShowSplitButton = False
        Me.btnAddTag.Size = New System.Drawing.Size(50, 48)
        Me.btnAddTag.TabIndex = 2
        Me.btnAddTag.Text = "Insert" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tag"
        Me.btnAddTag.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddTag.UseVisualStyleBackColor = True
        '
        'btnSymbol
        '
        Me.btnSymbol.FlatAppearance.BorderSize = 0
        Me.btnSymbol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSymbol.Image = CType(resources.GetObject("btnSymbol.Image"), System.Drawing.Image)
        Me.btnSymbol.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSymbol.Location = New System.Drawing.Point(0, 0)
        Me.btnSymbol.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSymbol.Name = "btnSymbol"
        Me.btnSymbol.ShowSplitButton = False
        Me.btnSymbol.Size = New System.Drawing.Size(62, 24)
        Me.btnSymbol.TabIndex = 28
        Me.btnSymbol.Text = "     Symbol"
        Me.btnSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSymbol.UseVisualStyleBackColor = True
        '
        'btnRepTag
        '
        Me.btnRepTag.FlatAppearance.BorderSize = 0
        Me.btnRepTag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRepTag.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.btnRepTag.Image = CType(resources.GetObject("btnRepTag.Image"), System.Drawing.Image)
        Me.btnRepTag.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRepTag.Location = New System.Drawing.Point(162, 24)
        Me.btnRepTag.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRepTag.Name = "btnRepTag"
        Me.btnRepTag.ShowSplitButton = False
        Me.btnRepTag.Size = New System.Drawing.Size(50, 48)
        Me.btnRepTag.TabIndex = 7
        Me.btnRepTag.Text = "Repeat" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tag"
        Me.btnRepTag.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRepTag.UseVisualStyleBackColor = True
        '
        'tlpMenu1
        '
        Me.tlpMenu1.AutoSize = True
        Me.tlpMenu1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMenu1.ColumnCount = 2
        Me.tlpMenu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMenu1.Controls.Add(Me.btnDelete, 1, 2)
        Me.tlpMenu1.Controls.Add(Me.btnNewBib, 1, 1)
        Me.tlpMenu1.Controls.Add(Me.btnSaveMarc, 1, 0)
        Me.tlpMenu1.Controls.Add(Me.btnSave, 0, 0)
        Me.tlpMenu1.Location = New System.Drawing.Point(8, 36)
        Me.tlpMenu1.Name = "tlpMenu1"
        Me.tlpMenu1.RowCount = 3
        Me.tlpMenu1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu1.Size = New System.Drawing.Size(116, 72)
        Me.tlpMenu1.TabIndex = 0
        '
        'btnDelete
        '
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(46, 48)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.ShowSplitButton = False
        Me.btnDelete.Size = New System.Drawing.Size(70, 24)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "     Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNewBib
        '
        Me.btnNewBib.FlatAppearance.BorderSize = 0
        Me.btnNewBib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewBib.Image = CType(resources.GetObject("btnNewBib.Image"), System.Drawing.Image)
        Me.btnNewBib.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNewBib.Location = New System.Drawing.Point(46, 24)
        Me.btnNewBib.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNewBib.Name = "btnNewBib"
        Me.btnNewBib.ShowSplitButton = False
        Me.btnNewBib.Size = New System.Drawing.Size(70, 24)
        Me.btnNewBib.TabIndex = 2
        Me.btnNewBib.Text = "     New"
        Me.btnNewBib.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNewBib.UseVisualStyleBackColor = True
        '
        'btnSaveMarc
        '
        Me.btnSaveMarc.FlatAppearance.BorderSize = 0
        Me.btnSaveMarc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveMarc.Image = CType(resources.GetObject("btnSaveMarc.Image"), System.Drawing.Image)
        Me.btnSaveMarc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveMarc.Location = New System.Drawing.Point(46, 0)
        Me.btnSaveMarc.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSaveMarc.Name = "btnSaveMarc"
        Me.btnSaveMarc.Size = New System.Drawing.Size(70, 24)
        Me.btnSaveMarc.SplitDropDownMenu = Me.cmsExport
        Me.btnSaveMarc.SplitHeight = 10
        Me.btnSaveMarc.SplitWidth = 10
        Me.btnSaveMarc.TabIndex = 1
        Me.btnSaveMarc.Text = "      Export"
        Me.btnSaveMarc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveMarc.UseVisualStyleBackColor = True
        '
        'cmsExport
        '
        Me.cmsExport.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsExport.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsExport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiMarc, Me.tmiXml, Me.tmiMods, Me.tmiDtd})
        Me.cmsExport.Name = "MenuStripInd"
        Me.cmsExport.ShowImageMargin = False
        Me.cmsExport.Size = New System.Drawing.Size(156, 114)
        '
        'tmiMarc
        '
        Me.tmiMarc.Name = "tmiMarc"
        Me.tmiMarc.Size = New System.Drawing.Size(155, 22)
        Me.tmiMarc.Text = "MARC"
        '
        'tmiXml
        '
        Me.tmiXml.Name = "tmiXml"
        Me.tmiXml.Size = New System.Drawing.Size(155, 22)
        Me.tmiXml.Text = "MARC XML"
        '
        'tmiMods
        '
        Me.tmiMods.Name = "tmiMods"
        Me.tmiMods.Size = New System.Drawing.Size(155, 22)
        Me.tmiMods.Text = "MODS"
        '
        'tmiDtd
        '
        Me.tmiDtd.Name = "tmiDtd"
        Me.tmiDtd.Size = New System.Drawing.Size(155, 22)
        Me.tmiDtd.Text = "MARC DTD"
        '
        'btnSave
        '
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.Location = New System.Drawing.Point(0, 0)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSave.Name = "btnSave"
        Me.tlpMenu1.SetRowSpan(Me.btnSave, 3)
        Me.btnSave.ShowSplitButton = False
        Me.btnSave.Size = New System.Drawing.Size(46, 72)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save Record"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tlpMenu6
        '
        Me.tlpMenu6.AutoSize = True
        Me.tlpMenu6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMenu6.ColumnCount = 1
        Me.tlpMenu6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMenu6.Controls.Add(Me.btnUCDown, 0, 1)
        Me.tlpMenu6.Controls.Add(Me.btnUCUp, 0, 0)
        Me.tlpMenu6.Location = New System.Drawing.Point(836, 36)
        Me.tlpMenu6.Name = "tlpMenu6"
        Me.tlpMenu6.RowCount = 2
        Me.tlpMenu6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu6.Size = New System.Drawing.Size(82, 72)
        Me.tlpMenu6.TabIndex = 2
        '
        'btnUCDown
        '
        Me.btnUCDown.FlatAppearance.BorderSize = 0
        Me.btnUCDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUCDown.Image = CType(resources.GetObject("btnUCDown.Image"), System.Drawing.Image)
        Me.btnUCDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUCDown.Location = New System.Drawing.Point(0, 36)
        Me.btnUCDown.Margin = New System.Windows.Forms.Padding(0)
        Me.btnUCDown.Name = "btnUCDown"
        Me.btnUCDown.ShowSplitButton = False
        Me.btnUCDown.Size = New System.Drawing.Size(82, 36)
        Me.btnUCDown.TabIndex = 2
        Me.btnUCDown.Text = "        UC-TAL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        download"
        Me.btnUCDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUCDown.UseVisualStyleBackColor = True
        '
        'btnUCUp
        '
        Me.btnUCUp.FlatAppearance.BorderSize = 0
        Me.btnUCUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUCUp.Image = CType(resources.GetObject("btnUCUp.Image"), System.Drawing.Image)
        Me.btnUCUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUCUp.Location = New System.Drawing.Point(0, 0)
        Me.btnUCUp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnUCUp.Name = "btnUCUp"
        Me.btnUCUp.ShowSplitButton = False
        Me.btnUCUp.Size = New System.Drawing.Size(82, 36)
        Me.btnUCUp.TabIndex = 1
        Me.btnUCUp.Text = "        UC-TAL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        upload"
        Me.btnUCUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUCUp.UseVisualStyleBackColor = True
        '
        'tlpMenu5
        '
        Me.tlpMenu5.AutoSize = True
        Me.tlpMenu5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMenu5.ColumnCount = 2
        Me.tlpMenu5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMenu5.Controls.Add(Me.btnView, 1, 0)
        Me.tlpMenu5.Controls.Add(Me.btnPrint, 1, 1)
        Me.tlpMenu5.Controls.Add(Me.btnPreview, 0, 0)
        Me.tlpMenu5.Location = New System.Drawing.Point(724, 36)
        Me.tlpMenu5.Name = "tlpMenu5"
        Me.tlpMenu5.RowCount = 2
        Me.tlpMenu5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu5.Size = New System.Drawing.Size(108, 72)
        Me.tlpMenu5.TabIndex = 3
        '
        'btnView
        '
        Me.btnView.FlatAppearance.BorderSize = 0
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = CType(resources.GetObject("btnView.Image"), System.Drawing.Image)
        Me.btnView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnView.Location = New System.Drawing.Point(44, 0)
        Me.btnView.Margin = New System.Windows.Forms.Padding(0)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(64, 36)
        Me.btnView.SplitDropDownMenu = Me.cmsView
        Me.btnView.SplitHeight = 10
        Me.btnView.SplitWidth = 10
        Me.btnView.TabIndex = 44
        Me.btnView.Text = "        View" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        data"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnView.UseVisualStyleBackColor = True
        '
        'cmsView
        '
        Me.cmsView.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsView.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiCardView, Me.tmiDCView, Me.tmiRDAView})
        Me.cmsView.Name = "MenuStripInd"
        Me.cmsView.ShowImageMargin = False
        Me.cmsView.Size = New System.Drawing.Size(135, 70)
        '
        'tmiCardView
        '
        Me.tmiCardView.Name = "tmiCardView"
        Me.tmiCardView.Size = New System.Drawing.Size(134, 22)
        Me.tmiCardView.Text = "Card view"
        '
        'tmiDCView
        '
        Me.tmiDCView.Name = "tmiDCView"
        Me.tmiDCView.Size = New System.Drawing.Size(134, 22)
        Me.tmiDCView.Text = "Metadata view"
        '
        'tmiRDAView
        '
        Me.tmiRDAView.Name = "tmiRDAView"
        Me.tmiRDAView.Size = New System.Drawing.Size(134, 22)
        Me.tmiRDAView.Text = "RDA format"
        '
        'btnPrint
        '
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(44, 36)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.ShowSplitButton = False
        Me.btnPrint.Size = New System.Drawing.Size(64, 36)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "        Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.FlatAppearance.BorderSize = 0
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPreview.Location = New System.Drawing.Point(0, 0)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPreview.Name = "btnPreview"
        Me.tlpMenu5.SetRowSpan(Me.btnPreview, 2)
        Me.btnPreview.ShowSplitButton = False
        Me.btnPreview.Size = New System.Drawing.Size(44, 72)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "View OPAC"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'tlpMenu4
        '
        Me.tlpMenu4.AutoSize = True
        Me.tlpMenu4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMenu4.ColumnCount = 2
        Me.tlpMenu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMenu4.Controls.Add(Me.btnHolding, 1, 0)
        Me.tlpMenu4.Controls.Add(Me.btnItem, 0, 0)
        Me.tlpMenu4.Location = New System.Drawing.Point(620, 36)
        Me.tlpMenu4.Name = "tlpMenu4"
        Me.tlpMenu4.RowCount = 1
        Me.tlpMenu4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu4.Size = New System.Drawing.Size(100, 72)
        Me.tlpMenu4.TabIndex = 4
        '
        'btnHolding
        '
        Me.btnHolding.FlatAppearance.BorderSize = 0
        Me.btnHolding.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHolding.Image = CType(resources.GetObject("btnHolding.Image"), System.Drawing.Image)
        Me.btnHolding.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHolding.Location = New System.Drawing.Point(48, 0)
        Me.btnHolding.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHolding.Name = "btnHolding"
        Me.btnHolding.ShowSplitButton = False
        Me.btnHolding.Size = New System.Drawing.Size(52, 72)
        Me.btnHolding.TabIndex = 1
        Me.btnHolding.Text = "Holdings records"
        Me.btnHolding.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHolding.UseVisualStyleBackColor = True
        '
        'btnItem
        '
        Me.btnItem.FlatAppearance.BorderSize = 0
        Me.btnItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItem.Image = CType(resources.GetObject("btnItem.Image"), System.Drawing.Image)
        Me.btnItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnItem.Location = New System.Drawing.Point(0, 0)
        Me.btnItem.Margin = New System.Windows.Forms.Padding(0)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.ShowSplitButton = False
        Me.btnItem.Size = New System.Drawing.Size(48, 72)
        Me.btnItem.TabIndex = 1
        Me.btnItem.Text = "Item Record"
        Me.btnItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'tlpMenu3
        '
        Me.tlpMenu3.AutoSize = True
        Me.tlpMenu3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMenu3.ColumnCount = 4
        Me.tlpMenu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMenu3.Controls.Add(Me.btnNonMARC, 0, 0)
        Me.tlpMenu3.Controls.Add(Me.btnSetting, 2, 0)
        Me.tlpMenu3.Controls.Add(Me.btnCopy, 2, 2)
        Me.tlpMenu3.Controls.Add(Me.btnPaste, 3, 2)
        Me.tlpMenu3.Controls.Add(Me.btnOpenFile, 1, 0)
        Me.tlpMenu3.Controls.Add(Me.btnDraft, 1, 3)
        Me.tlpMenu3.Location = New System.Drawing.Point(428, 36)
        Me.tlpMenu3.Name = "tlpMenu3"
        Me.tlpMenu3.RowCount = 6
        Me.tlpMenu3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu3.Size = New System.Drawing.Size(190, 72)
        Me.tlpMenu3.TabIndex = 5
        '
        'btnNonMARC
        '
        Me.btnNonMARC.FlatAppearance.BorderSize = 0
        Me.btnNonMARC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNonMARC.Image = CType(resources.GetObject("btnNonMARC.Image"), System.Drawing.Image)
        Me.btnNonMARC.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNonMARC.Location = New System.Drawing.Point(0, 0)
        Me.btnNonMARC.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNonMARC.Name = "btnNonMARC"
        Me.tlpMenu3.SetRowSpan(Me.btnNonMARC, 6)
        Me.btnNonMARC.ShowSplitButton = False
        Me.btnNonMARC.Size = New System.Drawing.Size(44, 72)
        Me.btnNonMARC.TabIndex = 1
        Me.btnNonMARC.Text = "Non MARC"
        Me.btnNonMARC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNonMARC.UseVisualStyleBackColor = True
        '
        'btnSetting
        '
        Me.tlpMenu3.SetColumnSpan(Me.btnSetting, 2)
        Me.btnSetting.FlatAppearance.BorderSize = 0
        Me.btnSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetting.Image = CType(resources.GetObject("btnSetting.Image"), System.Drawing.Image)
        Me.btnSetting.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSetting.Location = New System.Drawing.Point(114, 0)
        Me.btnSetting.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSetting.Name = "btnSetting"
        Me.tlpMenu3.SetRowSpan(Me.btnSetting, 2)
        Me.btnSetting.ShowSplitButton = False
        Me.btnSetting.Size = New System.Drawing.Size(76, 24)
        Me.btnSetting.TabIndex = 8
        Me.btnSetting.Text = "     Config"
        Me.btnSetting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSetting.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.FlatAppearance.BorderSize = 0
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCopy.Location = New System.Drawing.Point(114, 24)
        Me.btnCopy.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCopy.Name = "btnCopy"
        Me.tlpMenu3.SetRowSpan(Me.btnCopy, 4)
        Me.btnCopy.ShowSplitButton = False
        Me.btnCopy.Size = New System.Drawing.Size(38, 48)
        Me.btnCopy.TabIndex = 6
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnPaste
        '
        Me.btnPaste.FlatAppearance.BorderSize = 0
        Me.btnPaste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPaste.Image = CType(resources.GetObject("btnPaste.Image"), System.Drawing.Image)
        Me.btnPaste.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPaste.Location = New System.Drawing.Point(152, 24)
        Me.btnPaste.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPaste.Name = "btnPaste"
        Me.tlpMenu3.SetRowSpan(Me.btnPaste, 4)
        Me.btnPaste.ShowSplitButton = False
        Me.btnPaste.Size = New System.Drawing.Size(38, 48)
        Me.btnPaste.TabIndex = 7
        Me.btnPaste.Text = "Paste"
        Me.btnPaste.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'btnOpenFile
        '
        Me.btnOpenFile.FlatAppearance.BorderSize = 0
        Me.btnOpenFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenFile.Image = CType(resources.GetObject("btnOpenFile.Image"), System.Drawing.Image)
        Me.btnOpenFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenFile.Location = New System.Drawing.Point(44, 0)
        Me.btnOpenFile.Margin = New System.Windows.Forms.Padding(0)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.tlpMenu3.SetRowSpan(Me.btnOpenFile, 3)
        Me.btnOpenFile.Size = New System.Drawing.Size(70, 36)
        Me.btnOpenFile.SplitDropDownMenu = Me.cmsOpenFile
        Me.btnOpenFile.SplitHeight = 10
        Me.btnOpenFile.SplitWidth = 10
        Me.btnOpenFile.TabIndex = 9
        Me.btnOpenFile.Text = "         Open" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         file"
        Me.btnOpenFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'cmsOpenFile
        '
        Me.cmsOpenFile.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmsOpenFile.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsOpenFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiOpenMarc, Me.tmiOpenDc, Me.tmiOpenMedia})
        Me.cmsOpenFile.Name = "MenuStripInd"
        Me.cmsOpenFile.ShowImageMargin = False
        Me.cmsOpenFile.Size = New System.Drawing.Size(161, 70)
        '
        'tmiOpenMarc
        '
        Me.tmiOpenMarc.Name = "tmiOpenMarc"
        Me.tmiOpenMarc.Size = New System.Drawing.Size(160, 22)
        Me.tmiOpenMarc.Text = "Open MARC file"
        '
        'tmiOpenDc
        '
        Me.tmiOpenDc.Name = "tmiOpenDc"
        Me.tmiOpenDc.Size = New System.Drawing.Size(160, 22)
        Me.tmiOpenDc.Text = "Open metadata file"
        '
        'tmiOpenMedia
        '
        Me.tmiOpenMedia.Name = "tmiOpenMedia"
        Me.tmiOpenMedia.Size = New System.Drawing.Size(160, 22)
        Me.tmiOpenMedia.Text = "Open media file"
        '
        'btnDraft
        '
        Me.btnDraft.FlatAppearance.BorderSize = 0
        Me.btnDraft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDraft.Image = CType(resources.GetObject("btnDraft.Image"), System.Drawing.Image)
        Me.btnDraft.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDraft.Location = New System.Drawing.Point(44, 36)
        Me.btnDraft.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDraft.Name = "btnDraft"
        Me.tlpMenu3.SetRowSpan(Me.btnDraft, 3)
        Me.btnDraft.ShowSplitButton = False
        Me.btnDraft.Size = New System.Drawing.Size(70, 36)
        Me.btnDraft.TabIndex = 2
        Me.btnDraft.Text = "        Draft" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        record"
        Me.btnDraft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDraft.UseVisualStyleBackColor = True
        '
        'tlpMenu8
        '
        Me.tlpMenu8.AutoSize = True
        Me.tlpMenu8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMenu8.ColumnCount = 1
        Me.tlpMenu8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMenu8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMenu8.Controls.Add(Me.btnSort, 0, 0)
        Me.tlpMenu8.Controls.Add(Me.btnMoveUp, 0, 1)
        Me.tlpMenu8.Controls.Add(Me.btnMoveDown, 0, 2)
        Me.tlpMenu8.Location = New System.Drawing.Point(344, 36)
        Me.tlpMenu8.Name = "tlpMenu8"
        Me.tlpMenu8.RowCount = 3
        Me.tlpMenu8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMenu8.Size = New System.Drawing.Size(82, 72)
        Me.tlpMenu8.TabIndex = 28
        '
        'btnSort
        '
        Me.btnSort.FlatAppearance.BorderSize = 0
        Me.btnSort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSort.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.btnSort.Image = CType(resources.GetObject("btnSort.Image"), System.Drawing.Image)
        Me.btnSort.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSort.Location = New System.Drawing.Point(0, 0)
        Me.btnSort.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.ShowSplitButton = False
        Me.btnSort.Size = New System.Drawing.Size(82, 24)
        Me.btnSort.TabIndex = 1
        Me.btnSort.Text = "     Sort Auto"
        Me.btnSort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSort.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Enabled = False
        Me.btnMoveUp.FlatAppearance.BorderSize = 0
        Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveUp.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.btnMoveUp.Image = CType(resources.GetObject("btnMoveUp.Image"), System.Drawing.Image)
        Me.btnMoveUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMoveUp.Location = New System.Drawing.Point(0, 24)
        Me.btnMoveUp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.ShowSplitButton = False
        Me.btnMoveUp.Size = New System.Drawing.Size(82, 24)
        Me.btnMoveUp.TabIndex = 7
        Me.btnMoveUp.Text = "     Move up"
        Me.btnMoveUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Enabled = False
        Me.btnMoveDown.FlatAppearance.BorderSize = 0
        Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveDown.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.btnMoveDown.Image = CType(resources.GetObject("btnMoveDown.Image"), System.Drawing.Image)
        Me.btnMoveDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMoveDown.Location = New System.Drawing.Point(0, 48)
        Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.ShowSplitButton = False
        Me.btnMoveDown.Size = New System.Drawing.Size(82, 24)
        Me.btnMoveDown.TabIndex = 7
        Me.btnMoveDown.Text = "     Move down"
        Me.btnMoveDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMoveDown.UseVisualStyleBackColor = True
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
        'UscMarcEditorMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tlpOther)
        Me.Controls.Add(Me.tlpMenu7)
        Me.Controls.Add(Me.tspMainMenu)
        Me.Controls.Add(Me.tlpMenu2)
        Me.Controls.Add(Me.tspRightMenu)
        Me.Controls.Add(Me.tlpMenu1)
        Me.Controls.Add(Me.tlpMenu6)
        Me.Controls.Add(Me.tlpMenu8)
        Me.Controls.Add(Me.tlpMenu5)
        Me.Controls.Add(Me.tlpMenu3)
        Me.Controls.Add(Me.tlpMenu4)
        Me.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "UscMarcEditorMenu"
        Me.Size = New System.Drawing.Size(1099, 111)
        Me.tlpOther.ResumeLayout(False)
        Me.tlpMenu7.ResumeLayout(False)
        Me.tlpMenu2.ResumeLayout(False)
        Me.tlpMenu1.ResumeLayout(False)
        Me.cmsExport.ResumeLayout(False)
        Me.tlpMenu6.ResumeLayout(False)
        Me.tlpMenu5.ResumeLayout(False)
        Me.cmsView.ResumeLayout(False)
        Me.tlpMenu4.ResumeLayout(False)
        Me.tlpMenu3.ResumeLayout(False)
        Me.cmsOpenFile.ResumeLayout(False)
        Me.tlpMenu8.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
