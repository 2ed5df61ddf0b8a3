<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPreItem
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPreItem))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbSymbol = New System.Windows.Forms.ToolStripButton()
        Me.dgvPreItem = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tslTotalPage = New System.Windows.Forms.ToolStripLabel()
        Me.tstCurrentPage = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBibID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvPreItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvPreItem)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Controls.Add(Me.ToolStrip2)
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefresh, Me.tsbSymbol})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbRefresh, "tsbRefresh")
        Me.tsbRefresh.Name = "tsbRefresh"
        '
        'tsbSymbol
        '
        Me.tsbSymbol.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSymbol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbSymbol, "tsbSymbol")
        Me.tsbSymbol.Name = "tsbSymbol"
        '
        'dgvPreItem
        '
        Me.dgvPreItem.AllowUserToAddRows = False
        Me.dgvPreItem.AllowUserToDeleteRows = False
        Me.dgvPreItem.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPreItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPreItem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPreItem.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvPreItem.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPreItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPreItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPreItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColBibID, Me.ColTitle, Me.ColAmount, Me.ColEdit})
        resources.ApplyResources(Me.dgvPreItem, "dgvPreItem")
        Me.dgvPreItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPreItem.Name = "dgvPreItem"
        Me.dgvPreItem.RowHeadersVisible = False
        Me.dgvPreItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast, Me.tsbNext, Me.tslTotalPage, Me.tstCurrentPage, Me.tsbPrev, Me.tsbFirst, Me.ToolStripLabel1, Me.tscPage, Me.ToolStripLabel2})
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
        'tslTotalPage
        '
        resources.ApplyResources(Me.tslTotalPage, "tslTotalPage")
        Me.tslTotalPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslTotalPage.Name = "tslTotalPage"
        Me.tslTotalPage.Padding = New System.Windows.Forms.Padding(0, 0, 16, 0)
        '
        'tstCurrentPage
        '
        Me.tstCurrentPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tstCurrentPage, "tstCurrentPage")
        Me.tstCurrentPage.Control.MinimumSize = New System.Drawing.Size(Me.tstCurrentPage.Width, 0) 'Mono sizes a tool-strip text box by its text, not by its Size
        Me.tstCurrentPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstCurrentPage.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.tstCurrentPage.Name = "tstCurrentPage"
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
        'ColNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColBibID
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColBibID.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColBibID, "ColBibID")
        Me.ColBibID.Name = "ColBibID"
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColTitle, "ColTitle")
        Me.ColTitle.Name = "ColTitle"
        '
        'ColAmount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColAmount.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColAmount, "ColAmount")
        Me.ColAmount.Name = "ColAmount"
        '
        'ColEdit
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = resources.GetObject("DataGridViewCellStyle7.NullValue")
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(2)
        Me.ColEdit.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = CType(resources.GetObject("ColEdit.Image"), System.Drawing.Image)
        Me.ColEdit.Name = "ColEdit"
        '
        'FrmPreItem
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPreItem"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvPreItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvPreItem As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslTotalPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstCurrentPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSymbol As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBibID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
End Class
