<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmItemList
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmItemList))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvHeader = New System.Windows.Forms.DataGridView()
        Me.ColHeader = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCover = New System.Windows.Forms.Button()
        Me.wbsCover = New System.Windows.Forms.WebBrowser()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbDel = New System.Windows.Forms.ToolStripButton()
        Me.tsbMove = New System.Windows.Forms.ToolStripButton()
        Me.tsbSymbol_I = New System.Windows.Forms.ToolStripButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvWorkSheet = New System.Windows.Forms.DataGridView()
        Me.ColTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbSymbol_B = New System.Windows.Forms.ToolStripButton()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCallNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCopy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAdd = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColStatusID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvHeader)
        Me.Panel1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvHeader
        '
        Me.dgvHeader.AllowUserToAddRows = False
        Me.dgvHeader.AllowUserToDeleteRows = False
        Me.dgvHeader.AllowUserToResizeColumns = False
        Me.dgvHeader.AllowUserToResizeRows = False
        Me.dgvHeader.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHeader.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvHeader.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvHeader.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHeader.ColumnHeadersVisible = False
        Me.dgvHeader.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHeader, Me.ColDetail})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeader.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgvHeader, "dgvHeader")
        Me.dgvHeader.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHeader.GridColor = System.Drawing.SystemColors.Window
        Me.dgvHeader.Name = "dgvHeader"
        Me.dgvHeader.RowHeadersVisible = False
        Me.dgvHeader.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHeader
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColHeader.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColHeader, "ColHeader")
        Me.ColHeader.Name = "ColHeader"
        Me.ColHeader.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColDetail
        '
        Me.ColDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDetail.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColDetail, "ColDetail")
        Me.ColDetail.Name = "ColDetail"
        Me.ColDetail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnCover)
        Me.Panel2.Controls.Add(Me.wbsCover)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'btnCover
        '
        Me.btnCover.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnCover, "btnCover")
        Me.btnCover.FlatAppearance.BorderSize = 0
        Me.btnCover.Name = "btnCover"
        Me.btnCover.UseVisualStyleBackColor = False
        '
        'wbsCover
        '
        resources.ApplyResources(Me.wbsCover, "wbsCover")
        Me.wbsCover.IsWebBrowserContextMenuEnabled = False
        Me.wbsCover.Name = "wbsCover"
        Me.wbsCover.ScrollBarsEnabled = False
        Me.wbsCover.WebBrowserShortcutsEnabled = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvItem)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvItem
        '
        Me.dgvItem.AllowUserToAddRows = False
        Me.dgvItem.AllowUserToDeleteRows = False
        Me.dgvItem.AllowUserToResizeColumns = False
        Me.dgvItem.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvItem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvItem.RowTemplate.MinimumHeight = 30 'Mono sizes the rows without the call number's padding, and then draws none of it
        Me.dgvItem.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvItem.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColItemID, Me.ColBarcode, Me.ColCallNo, Me.ColUnit, Me.ColCopy, Me.ColType, Me.ColLocation, Me.ColStatus, Me.ColAdd, Me.ColEdit, Me.ColDel, Me.ColStatusID})
        resources.ApplyResources(Me.dgvItem, "dgvItem")
        Me.dgvItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.RowHeadersVisible = False
        Me.dgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbDel, Me.tsbMove, Me.tsbSymbol_I})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbAdd
        '
        Me.tsbAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbAdd, "tsbAdd")
        Me.tsbAdd.Name = "tsbAdd"
        '
        'tsbDel
        '
        resources.ApplyResources(Me.tsbDel, "tsbDel")
        Me.tsbDel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDel.Name = "tsbDel"
        '
        'tsbMove
        '
        resources.ApplyResources(Me.tsbMove, "tsbMove")
        Me.tsbMove.ForeColor = System.Drawing.Color.DimGray
        Me.tsbMove.Name = "tsbMove"
        '
        'tsbSymbol_I
        '
        Me.tsbSymbol_I.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSymbol_I.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbSymbol_I, "tsbSymbol_I")
        Me.tsbSymbol_I.Name = "tsbSymbol_I"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvWorkSheet)
        Me.TabPage2.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvWorkSheet
        '
        Me.dgvWorkSheet.AllowUserToAddRows = False
        Me.dgvWorkSheet.AllowUserToDeleteRows = False
        Me.dgvWorkSheet.AllowUserToResizeColumns = False
        Me.dgvWorkSheet.AllowUserToResizeRows = False
        Me.dgvWorkSheet.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvWorkSheet.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvWorkSheet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvWorkSheet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWorkSheet.ColumnHeadersVisible = False
        Me.dgvWorkSheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTag, Me.ColInd1, Me.ColInd2, Me.ColData})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWorkSheet.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.dgvWorkSheet, "dgvWorkSheet")
        Me.dgvWorkSheet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvWorkSheet.GridColor = System.Drawing.SystemColors.Window
        Me.dgvWorkSheet.Name = "dgvWorkSheet"
        Me.dgvWorkSheet.RowHeadersVisible = False
        Me.dgvWorkSheet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColTag
        '
        resources.ApplyResources(Me.ColTag, "ColTag")
        Me.ColTag.Name = "ColTag"
        '
        'ColInd1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColInd1.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.ColInd1, "ColInd1")
        Me.ColInd1.Name = "ColInd1"
        '
        'ColInd2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColInd2.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColInd2, "ColInd2")
        Me.ColInd2.Name = "ColInd2"
        '
        'ColData
        '
        Me.ColData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColData.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColData, "ColData")
        Me.ColData.Name = "ColData"
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEdit, Me.tsbPrint, Me.tsbSymbol_B})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tsbEdit
        '
        Me.tsbEdit.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.Name = "tsbEdit"
        '
        'tsbPrint
        '
        Me.tsbPrint.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.Name = "tsbPrint"
        '
        'tsbSymbol_B
        '
        Me.tsbSymbol_B.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSymbol_B.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbSymbol_B, "tsbSymbol_B")
        Me.tsbSymbol_B.Name = "tsbSymbol_B"
        '
        'ColChk
        '
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        '
        'ColItemID
        '
        resources.ApplyResources(Me.ColItemID, "ColItemID")
        Me.ColItemID.Name = "ColItemID"
        Me.ColItemID.ReadOnly = True
        '
        'ColBarcode
        '
        Me.ColBarcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColBarcode.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ColBarcode, "ColBarcode")
        Me.ColBarcode.Name = "ColBarcode"
        Me.ColBarcode.ReadOnly = True
        '
        'ColCallNo
        '
        Me.ColCallNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(4)
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCallNo.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.ColCallNo, "ColCallNo")
        Me.ColCallNo.Name = "ColCallNo"
        Me.ColCallNo.ReadOnly = True
        '
        'ColUnit
        '
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColUnit.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.ColUnit, "ColUnit")
        Me.ColUnit.Name = "ColUnit"
        Me.ColUnit.ReadOnly = True
        '
        'ColCopy
        '
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCopy.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.ColCopy, "ColCopy")
        Me.ColCopy.Name = "ColCopy"
        Me.ColCopy.ReadOnly = True
        '
        'ColType
        '
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColType.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.ColType, "ColType")
        Me.ColType.Name = "ColType"
        Me.ColType.ReadOnly = True
        '
        'ColLocation
        '
        Me.ColLocation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColLocation, "ColLocation")
        Me.ColLocation.Name = "ColLocation"
        Me.ColLocation.ReadOnly = True
        '
        'ColStatus
        '
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColStatus.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.ColStatus, "ColStatus")
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.ReadOnly = True
        '
        'ColAdd
        '
        resources.ApplyResources(Me.ColAdd, "ColAdd")
        Me.ColAdd.Image = CType(resources.GetObject("ColAdd.Image"), System.Drawing.Image)
        Me.ColAdd.Name = "ColAdd"
        Me.ColAdd.ReadOnly = True
        Me.ColAdd.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'ColEdit
        '
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = CType(resources.GetObject("ColEdit.Image"), System.Drawing.Image)
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.ReadOnly = True
        Me.ColEdit.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'ColDel
        '
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Image = CType(resources.GetObject("ColDel.Image"), System.Drawing.Image)
        Me.ColDel.Name = "ColDel"
        Me.ColDel.ReadOnly = True
        Me.ColDel.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'ColStatusID
        '
        resources.ApplyResources(Me.ColStatusID, "ColStatusID")
        Me.ColStatusID.Name = "ColStatusID"
        '
        'FrmItemList
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmItemList"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSymbol_I As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvWorkSheet As System.Windows.Forms.DataGridView
    Friend WithEvents ColTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSymbol_B As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents wbsCover As System.Windows.Forms.WebBrowser
    Friend WithEvents btnCover As System.Windows.Forms.Button
    Friend WithEvents dgvHeader As System.Windows.Forms.DataGridView
    Friend WithEvents ColHeader As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbMove As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCallNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCopy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAdd As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColStatusID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
