<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFindUC
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFindUC))
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tscType = New System.Windows.Forms.ToolStripComboBox()
        Me.tstSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbSymbol = New System.Windows.Forms.ToolStripButton()
        Me.dgvSearch = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstPageNo = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tslKeyword = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslResult = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmsSearch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUCBibID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOpen = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColView = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.cmsSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvSearch)
        Me.pnlBackground.Controls.Add(Me.ToolStrip2)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.tscType, Me.tstSearch, Me.tsbSearch, Me.tsbSymbol})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'tscType
        '
        Me.tscType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscType, "tscType")
        Me.tscType.Name = "tscType"
        '
        'tstSearch
        '
        Me.tstSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.tstSearch, "tstSearch")
        Me.tstSearch.Control.MinimumSize = New System.Drawing.Size(Me.tstSearch.Width, 0) 'Mono sizes a tool-strip text box by its text, not by its Size
        Me.tstSearch.Margin = New System.Windows.Forms.Padding(4, 0, 1, 0)
        Me.tstSearch.Name = "tstSearch"
        '
        'tsbSearch
        '
        resources.ApplyResources(Me.tsbSearch, "tsbSearch")
        Me.tsbSearch.Name = "tsbSearch"
        '
        'tsbSymbol
        '
        Me.tsbSymbol.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSymbol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbSymbol, "tsbSymbol")
        Me.tsbSymbol.Name = "tsbSymbol"
        '
        'dgvSearch
        '
        Me.dgvSearch.AllowUserToAddRows = False
        Me.dgvSearch.AllowUserToDeleteRows = False
        Me.dgvSearch.AllowUserToResizeColumns = False
        Me.dgvSearch.AllowUserToResizeRows = False
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSearch.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvSearch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvSearch.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.dgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColKey, Me.ColUCBibID, Me.ColOpen, Me.ColView})
        Me.dgvSearch.ContextMenuStrip = Me.cmsSearch
        resources.ApplyResources(Me.dgvSearch, "dgvSearch")
        Me.dgvSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSearch.MultiSelect = False
        Me.dgvSearch.Name = "dgvSearch"
        Me.dgvSearch.RowHeadersVisible = False
        Me.dgvSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.NullValue = CType(resources.GetObject("DataGridViewCellStyle7.NullValue"), Object)
        DataGridViewCellStyle33.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.NullValue = CType(resources.GetObject("DataGridViewCellStyle8.NullValue"), Object)
        DataGridViewCellStyle34.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslAllPage, Me.tstPageNo, Me.tsbPrev, Me.tsbFirst, Me.tslKeyword, Me.ToolStripSeparator2, Me.tslResult, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tscPage, Me.ToolStripLabel2})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tsbLast
        '
        Me.tsbLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbLast, "tsbLast")
        Me.tsbLast.Name = "tsbLast"
        '
        'tsbNext
        '
        Me.tsbNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext, "tsbNext")
        Me.tsbNext.Name = "tsbNext"
        '
        'tslAllPage
        '
        resources.ApplyResources(Me.tslAllPage, "tslAllPage")
        Me.tslAllPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslAllPage.Name = "tslAllPage"
        Me.tslAllPage.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        '
        'tstPageNo
        '
        resources.ApplyResources(Me.tstPageNo, "tstPageNo")
        Me.tstPageNo.Control.MinimumSize = New System.Drawing.Size(Me.tstPageNo.Width, 0) 'Mono sizes a tool-strip text box by its text, not by its Size
        Me.tstPageNo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstPageNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstPageNo.Name = "tstPageNo"
        '
        'tsbPrev
        '
        Me.tsbPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbPrev, "tsbPrev")
        Me.tsbPrev.Name = "tsbPrev"
        '
        'tsbFirst
        '
        Me.tsbFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst, "tsbFirst")
        Me.tsbFirst.Name = "tsbFirst"
        '
        'tslKeyword
        '
        Me.tslKeyword.Name = "tslKeyword"
        resources.ApplyResources(Me.tslKeyword, "tslKeyword")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tslResult
        '
        Me.tslResult.Name = "tslResult"
        resources.ApplyResources(Me.tslResult, "tslResult")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'tscPage
        '
        resources.ApplyResources(Me.tscPage, "tscPage")
        Me.tscPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscPage.Items.AddRange(New Object() {resources.GetString("tscPage.Items"), resources.GetString("tscPage.Items1"), resources.GetString("tscPage.Items2"), resources.GetString("tscPage.Items3")})
        Me.tscPage.Name = "tscPage"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'cmsSearch
        '
        resources.ApplyResources(Me.cmsSearch, "cmsSearch")
        Me.cmsSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiOpen, Me.cmiView})
        Me.cmsSearch.Name = "cmsSearch"
        '
        'cmiOpen
        '
        resources.ApplyResources(Me.cmiOpen, "cmiOpen")
        Me.cmiOpen.Name = "cmiOpen"
        '
        'cmiView
        '
        resources.ApplyResources(Me.cmiView, "cmiView")
        Me.cmiView.Name = "cmiView"
        '
        'ColNo
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColKey
        '
        Me.ColKey.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColKey.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.ColKey, "ColKey")
        Me.ColKey.Name = "ColKey"
        Me.ColKey.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColUCBibID
        '
        resources.ApplyResources(Me.ColUCBibID, "ColUCBibID")
        Me.ColUCBibID.Name = "ColUCBibID"
        Me.ColUCBibID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColOpen
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.NullValue = CType(resources.GetObject("DataGridViewCellStyle5.NullValue"), Object)
        DataGridViewCellStyle30.Padding = New System.Windows.Forms.Padding(2)
        Me.ColOpen.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.ColOpen, "ColOpen")
        Me.ColOpen.Image = CType(resources.GetObject("ColOpen.Image"), System.Drawing.Image)
        Me.ColOpen.Name = "ColOpen"
        '
        'ColView
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.NullValue = CType(resources.GetObject("DataGridViewCellStyle6.NullValue"), Object)
        DataGridViewCellStyle35.Padding = New System.Windows.Forms.Padding(2)
        Me.ColView.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.ColView, "ColView")
        Me.ColView.Image = CType(resources.GetObject("ColView.Image"), System.Drawing.Image)
        Me.ColView.Name = "ColView"
        '
        'FrmFindUC
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmFindUC"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.cmsSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents dgvSearch As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tstSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tsbSymbol As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstPageNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslKeyword As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslResult As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmsSearch As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUCBibID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOpen As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColView As System.Windows.Forms.DataGridViewImageColumn
End Class
