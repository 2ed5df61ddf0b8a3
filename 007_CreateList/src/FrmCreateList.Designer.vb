Partial NotInheritable Class FrmCreateList
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreateList))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvStatement = New System.Windows.Forms.DataGridView()
        Me.txtStatement = New System.Windows.Forms.TextBox()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbStmSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbStmSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.tsbStmView = New System.Windows.Forms.ToolStripButton()
        Me.tsbStatement = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbpGen = New System.Windows.Forms.TabPage()
        Me.lsvGen = New System.Windows.Forms.ListView()
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tbpLdr = New System.Windows.Forms.TabPage()
        Me.lsvLdr = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tbp008 = New System.Windows.Forms.TabPage()
        Me.lsv008 = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tbp007 = New System.Windows.Forms.TabPage()
        Me.lsv007 = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tslType = New System.Windows.Forms.ToolStripLabel()
        Me.tsbSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCrlName = New System.Windows.Forms.TextBox()
        Me.chkCrlPrivacy = New System.Windows.Forms.CheckBox()
        Me.txtCrlDesc = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvRecord = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRvfSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbRvfSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.tsbRvfExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRvfEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslTotal = New System.Windows.Forms.ToolStripLabel()
        Me.tsbRvfSort = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRvfName = New System.Windows.Forms.TextBox()
        Me.chkRvfPrivacy = New System.Windows.Forms.CheckBox()
        Me.txtRvfDesc = New System.Windows.Forms.TextBox()
        Me.cmsValue = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsBool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsField = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsCond = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsGroup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cmsExport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuExpExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExpCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.cmsType = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ColBoolean = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValue1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValue2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColTagField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvStatement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbpGen.SuspendLayout()
        Me.tbpLdr.SuspendLayout()
        Me.tbp008.SuspendLayout()
        Me.tbp007.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.cmsBool.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.cmsExport.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvStatement)
        Me.Panel1.Controls.Add(Me.txtStatement)
        Me.Panel1.Controls.Add(Me.ToolStrip3)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvStatement
        '
        Me.dgvStatement.AllowUserToAddRows = False
        Me.dgvStatement.AllowUserToDeleteRows = False
        Me.dgvStatement.AllowUserToResizeColumns = False
        Me.dgvStatement.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvStatement.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvStatement.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvStatement.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStatement.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvStatement.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvStatement.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBoolean, Me.ColType, Me.ColField, Me.ColCond, Me.ColValue1, Me.ColValue2, Me.ColGroup, Me.ColDel, Me.ColTagField})
        resources.ApplyResources(Me.dgvStatement, "dgvStatement")
        Me.dgvStatement.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvStatement.Name = "dgvStatement"
        Me.dgvStatement.RowHeadersVisible = False
        '
        'txtStatement
        '
        resources.ApplyResources(Me.txtStatement, "txtStatement")
        Me.txtStatement.Name = "txtStatement"
        Me.txtStatement.ReadOnly = True
        '
        'ToolStrip3
        '
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator1, Me.tsbStmSave, Me.tsbStmSaveAs, Me.tsbStmView, Me.tsbStatement})
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbStmSave
        '
        Me.tsbStmSave.Image = My.Resources.Resources.Save24
        resources.ApplyResources(Me.tsbStmSave, "tsbStmSave")
        Me.tsbStmSave.Name = "tsbStmSave"
        '
        'tsbStmSaveAs
        '
        Me.tsbStmSaveAs.Image = My.Resources.Resources.SaveAs24
        resources.ApplyResources(Me.tsbStmSaveAs, "tsbStmSaveAs")
        Me.tsbStmSaveAs.Name = "tsbStmSaveAs"
        '
        'tsbStmView
        '
        Me.tsbStmView.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.tsbStmView, "tsbStmView")
        Me.tsbStmView.Name = "tsbStmView"
        '
        'tsbStatement
        '
        Me.tsbStatement.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbStatement.Image = My.Resources.Resources.FormAdd
        resources.ApplyResources(Me.tsbStatement, "tsbStatement")
        Me.tsbStatement.Name = "tsbStatement"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpGen)
        Me.TabControl1.Controls.Add(Me.tbpLdr)
        Me.TabControl1.Controls.Add(Me.tbp008)
        Me.TabControl1.Controls.Add(Me.tbp007)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tbpGen
        '
        Me.tbpGen.Controls.Add(Me.lsvGen)
        resources.ApplyResources(Me.tbpGen, "tbpGen")
        Me.tbpGen.Name = "tbpGen"
        Me.tbpGen.UseVisualStyleBackColor = True
        '
        'lsvGen
        '
        Me.lsvGen.CheckBoxes = True
        Me.lsvGen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25})
        resources.ApplyResources(Me.lsvGen, "lsvGen")
        Me.lsvGen.GridLines = True
        Me.lsvGen.Name = "lsvGen"
        Me.lsvGen.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lsvGen.UseCompatibleStateImageBehavior = False
        Me.lsvGen.View = System.Windows.Forms.View.List
        '
        'ColumnHeader21
        '
        resources.ApplyResources(Me.ColumnHeader21, "ColumnHeader21")
        '
        'ColumnHeader22
        '
        resources.ApplyResources(Me.ColumnHeader22, "ColumnHeader22")
        '
        'ColumnHeader23
        '
        resources.ApplyResources(Me.ColumnHeader23, "ColumnHeader23")
        '
        'ColumnHeader24
        '
        resources.ApplyResources(Me.ColumnHeader24, "ColumnHeader24")
        '
        'ColumnHeader25
        '
        resources.ApplyResources(Me.ColumnHeader25, "ColumnHeader25")
        '
        'tbpLdr
        '
        Me.tbpLdr.Controls.Add(Me.lsvLdr)
        resources.ApplyResources(Me.tbpLdr, "tbpLdr")
        Me.tbpLdr.Name = "tbpLdr"
        Me.tbpLdr.UseVisualStyleBackColor = True
        '
        'lsvLdr
        '
        Me.lsvLdr.CheckBoxes = True
        Me.lsvLdr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        resources.ApplyResources(Me.lsvLdr, "lsvLdr")
        Me.lsvLdr.GridLines = True
        Me.lsvLdr.Name = "lsvLdr"
        Me.lsvLdr.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lsvLdr.UseCompatibleStateImageBehavior = False
        Me.lsvLdr.View = System.Windows.Forms.View.List
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'ColumnHeader5
        '
        resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
        '
        'tbp008
        '
        Me.tbp008.Controls.Add(Me.lsv008)
        resources.ApplyResources(Me.tbp008, "tbp008")
        Me.tbp008.Name = "tbp008"
        Me.tbp008.UseVisualStyleBackColor = True
        '
        'lsv008
        '
        Me.lsv008.CheckBoxes = True
        Me.lsv008.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        resources.ApplyResources(Me.lsv008, "lsv008")
        Me.lsv008.GridLines = True
        Me.lsv008.Name = "lsv008"
        Me.lsv008.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lsv008.UseCompatibleStateImageBehavior = False
        Me.lsv008.View = System.Windows.Forms.View.List
        '
        'ColumnHeader6
        '
        resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
        '
        'ColumnHeader7
        '
        resources.ApplyResources(Me.ColumnHeader7, "ColumnHeader7")
        '
        'ColumnHeader8
        '
        resources.ApplyResources(Me.ColumnHeader8, "ColumnHeader8")
        '
        'ColumnHeader9
        '
        resources.ApplyResources(Me.ColumnHeader9, "ColumnHeader9")
        '
        'ColumnHeader10
        '
        resources.ApplyResources(Me.ColumnHeader10, "ColumnHeader10")
        '
        'tbp007
        '
        Me.tbp007.Controls.Add(Me.lsv007)
        resources.ApplyResources(Me.tbp007, "tbp007")
        Me.tbp007.Name = "tbp007"
        Me.tbp007.UseVisualStyleBackColor = True
        '
        'lsv007
        '
        Me.lsv007.CheckBoxes = True
        Me.lsv007.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        resources.ApplyResources(Me.lsv007, "lsv007")
        Me.lsv007.GridLines = True
        Me.lsv007.Name = "lsv007"
        Me.lsv007.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lsv007.UseCompatibleStateImageBehavior = False
        Me.lsv007.View = System.Windows.Forms.View.List
        '
        'ColumnHeader11
        '
        resources.ApplyResources(Me.ColumnHeader11, "ColumnHeader11")
        '
        'ColumnHeader12
        '
        resources.ApplyResources(Me.ColumnHeader12, "ColumnHeader12")
        '
        'ColumnHeader13
        '
        resources.ApplyResources(Me.ColumnHeader13, "ColumnHeader13")
        '
        'ColumnHeader14
        '
        resources.ApplyResources(Me.ColumnHeader14, "ColumnHeader14")
        '
        'ColumnHeader15
        '
        resources.ApplyResources(Me.ColumnHeader15, "ColumnHeader15")
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tslType, Me.tsbSelectAll})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'tslType
        '
        Me.tslType.ForeColor = System.Drawing.Color.Blue
        Me.tslType.Name = "tslType"
        resources.ApplyResources(Me.tslType, "tslType")
        '
        'tsbSelectAll
        '
        Me.tsbSelectAll.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSelectAll.CheckOnClick = True
        Me.tsbSelectAll.Image = My.Resources.Resources.Ok_icon
        resources.ApplyResources(Me.tsbSelectAll, "tsbSelectAll")
        Me.tsbSelectAll.Name = "tsbSelectAll"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCrlName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkCrlPrivacy, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCrlDesc, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtCrlName
        '
        resources.ApplyResources(Me.txtCrlName, "txtCrlName")
        Me.txtCrlName.Name = "txtCrlName"
        '
        'chkCrlPrivacy
        '
        resources.ApplyResources(Me.chkCrlPrivacy, "chkCrlPrivacy")
        Me.chkCrlPrivacy.Name = "chkCrlPrivacy"
        Me.chkCrlPrivacy.UseVisualStyleBackColor = True
        '
        'txtCrlDesc
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtCrlDesc, 3)
        resources.ApplyResources(Me.txtCrlDesc, "txtCrlDesc")
        Me.txtCrlDesc.Name = "txtCrlDesc"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvRecord)
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgvRecord
        '
        Me.dgvRecord.AllowUserToAddRows = False
        Me.dgvRecord.AllowUserToDeleteRows = False
        Me.dgvRecord.AllowUserToResizeRows = False
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRecord.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle32
        Me.dgvRecord.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvRecord.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvRecord.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.dgvRecord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo})
        resources.ApplyResources(Me.dgvRecord, "dgvRecord")
        Me.dgvRecord.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRecord.Name = "dgvRecord"
        Me.dgvRecord.RowHeadersVisible = False
        Me.dgvRecord.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.ToolStripSeparator2, Me.tsbRvfSave, Me.tsbRvfSaveAs, Me.tsbRvfExport, Me.ToolStripSeparator3, Me.tsbRvfEdit, Me.ToolStripSeparator4, Me.tslTotal, Me.tsbRvfSort})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tsbRvfSave
        '
        Me.tsbRvfSave.Image = My.Resources.Resources.Save24
        resources.ApplyResources(Me.tsbRvfSave, "tsbRvfSave")
        Me.tsbRvfSave.Name = "tsbRvfSave"
        '
        'tsbRvfSaveAs
        '
        Me.tsbRvfSaveAs.Image = My.Resources.Resources.SaveAs24
        resources.ApplyResources(Me.tsbRvfSaveAs, "tsbRvfSaveAs")
        Me.tsbRvfSaveAs.Name = "tsbRvfSaveAs"
        '
        'tsbRvfExport
        '
        Me.tsbRvfExport.Image = My.Resources.Resources.Export24
        resources.ApplyResources(Me.tsbRvfExport, "tsbRvfExport")
        Me.tsbRvfExport.Name = "tsbRvfExport"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tsbRvfEdit
        '
        Me.tsbRvfEdit.Image = My.Resources.Resources.Edit24
        resources.ApplyResources(Me.tsbRvfEdit, "tsbRvfEdit")
        Me.tsbRvfEdit.Name = "tsbRvfEdit"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'tslTotal
        '
        resources.ApplyResources(Me.tslTotal, "tslTotal")
        Me.tslTotal.Name = "tslTotal"
        '
        'tsbRvfSort
        '
        Me.tsbRvfSort.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbRvfSort.Image = My.Resources.Resources.OrderColumn24
        resources.ApplyResources(Me.tsbRvfSort, "tsbRvfSort")
        Me.tsbRvfSort.Name = "tsbRvfSort"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtRvfName, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkRvfPrivacy, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtRvfDesc, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtRvfName
        '
        resources.ApplyResources(Me.txtRvfName, "txtRvfName")
        Me.txtRvfName.Name = "txtRvfName"
        '
        'chkRvfPrivacy
        '
        resources.ApplyResources(Me.chkRvfPrivacy, "chkRvfPrivacy")
        Me.chkRvfPrivacy.Name = "chkRvfPrivacy"
        Me.chkRvfPrivacy.UseVisualStyleBackColor = True
        '
        'txtRvfDesc
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtRvfDesc, 3)
        resources.ApplyResources(Me.txtRvfDesc, "txtRvfDesc")
        Me.txtRvfDesc.Name = "txtRvfDesc"
        '
        'cmsValue
        '
        resources.ApplyResources(Me.cmsValue, "cmsValue")
        Me.cmsValue.Name = "cmsField"
        Me.cmsValue.ShowImageMargin = False
        '
        'cmsBool
        '
        resources.ApplyResources(Me.cmsBool, "cmsBool")
        Me.cmsBool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.cmsBool.Name = "cmsField"
        Me.cmsBool.ShowImageMargin = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'cmsField
        '
        resources.ApplyResources(Me.cmsField, "cmsField")
        Me.cmsField.Name = "cmsField"
        Me.cmsField.ShowImageMargin = False
        '
        'cmsCond
        '
        resources.ApplyResources(Me.cmsCond, "cmsCond")
        Me.cmsCond.Name = "cmsField"
        Me.cmsCond.ShowImageMargin = False
        '
        'cmsGroup
        '
        resources.ApplyResources(Me.cmsGroup, "cmsGroup")
        Me.cmsGroup.Name = "cmsField"
        Me.cmsGroup.ShowImageMargin = False
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        '
        'cmsExport
        '
        Me.cmsExport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExpExcel, Me.mnuExpCSV})
        Me.cmsExport.Name = "cmsExport"
        resources.ApplyResources(Me.cmsExport, "cmsExport")
        '
        'mnuExpExcel
        '
        Me.mnuExpExcel.Image = My.Resources.Resources.page_excel
        resources.ApplyResources(Me.mnuExpExcel, "mnuExpExcel")
        Me.mnuExpExcel.Name = "mnuExpExcel"
        '
        'mnuExpCSV
        '
        Me.mnuExpCSV.Image = My.Resources.Resources.Csv
        Me.mnuExpCSV.Name = "mnuExpCSV"
        resources.ApplyResources(Me.mnuExpCSV, "mnuExpCSV")
        '
        'miniToolStrip
        '
        resources.ApplyResources(Me.miniToolStrip, "miniToolStrip")
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.Name = "miniToolStrip"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripSplitButton1, "ToolStripSplitButton1")
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1})
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'cmsType
        '
        resources.ApplyResources(Me.cmsType, "cmsType")
        Me.cmsType.Name = "cmsField"
        Me.cmsType.ShowImageMargin = False
        '
        'ColBoolean
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColBoolean.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColBoolean, "ColBoolean")
        Me.ColBoolean.Name = "ColBoolean"
        Me.ColBoolean.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColType
        '
        resources.ApplyResources(Me.ColType, "ColType")
        Me.ColType.Name = "ColType"
        Me.ColType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColField
        '
        resources.ApplyResources(Me.ColField, "ColField")
        Me.ColField.Name = "ColField"
        Me.ColField.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCond
        '
        resources.ApplyResources(Me.ColCond, "ColCond")
        Me.ColCond.Name = "ColCond"
        Me.ColCond.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColValue1
        '
        Me.ColValue1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColValue1, "ColValue1")
        Me.ColValue1.Name = "ColValue1"
        Me.ColValue1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColValue2
        '
        Me.ColValue2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColValue2, "ColValue2")
        Me.ColValue2.Name = "ColValue2"
        Me.ColValue2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColGroup
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColGroup.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ColGroup, "ColGroup")
        Me.ColGroup.Name = "ColGroup"
        Me.ColGroup.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColDel
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.NullValue = Nothing
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(2)
        Me.ColDel.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Image = My.Resources.Resources.GridDelete16
        Me.ColDel.Name = "ColDel"
        '
        'ColTagField
        '
        resources.ApplyResources(Me.ColTagField, "ColTagField")
        Me.ColTagField.Name = "ColTagField"
        '
        'FrmCreateList
        '
        resources.ApplyResources(Me, "$this")
        Me.MinimizeBox = False
        Me.Name = "FrmCreateList"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvStatement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tbpGen.ResumeLayout(False)
        Me.tbpLdr.ResumeLayout(False)
        Me.tbp008.ResumeLayout(False)
        Me.tbp007.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.cmsBool.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.cmsExport.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
