<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddArticles
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddArticles))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvHeader = New System.Windows.Forms.DataGridView()
        Me.ColHeader = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnCover = New System.Windows.Forms.Button()
        Me.wbsCover = New System.Windows.Forms.WebBrowser()
        Me.TabCtArt = New System.Windows.Forms.TabControl()
        Me.T1 = New System.Windows.Forms.TabPage()
        Me.T2 = New System.Windows.Forms.TabPage()
        Me.PanelCatalog = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChkArtiAll = New System.Windows.Forms.CheckBox()
        Me.dgvAllidx = New System.Windows.Forms.DataGridView()
        Me.ColArtChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJmarcID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbDel = New System.Windows.Forms.ToolStripButton()
        Me.bgwCover = New System.ComponentModel.BackgroundWorker()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabCtArt.SuspendLayout()
        Me.T2.SuspendLayout()
        Me.PanelCatalog.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvAllidx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabCtArt)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvHeader)
        Me.Panel3.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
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
        Me.dgvHeader.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHeader.ColumnHeadersVisible = False
        Me.dgvHeader.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHeader, Me.ColDetail})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeader.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvHeader, "dgvHeader")
        Me.dgvHeader.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHeader.GridColor = System.Drawing.SystemColors.Window
        Me.dgvHeader.Name = "dgvHeader"
        Me.dgvHeader.RowHeadersVisible = False
        Me.dgvHeader.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHeader
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColHeader.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColHeader, "ColHeader")
        Me.ColHeader.Name = "ColHeader"
        '
        'ColDetail
        '
        Me.ColDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDetail.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColDetail, "ColDetail")
        Me.ColDetail.Name = "ColDetail"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.btnCover)
        Me.Panel4.Controls.Add(Me.wbsCover)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'btnCover
        '
        Me.btnCover.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCover.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCover.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnCover, "btnCover")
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
        'TabCtArt
        '
        Me.TabCtArt.Controls.Add(Me.T1)
        Me.TabCtArt.Controls.Add(Me.T2)
        resources.ApplyResources(Me.TabCtArt, "TabCtArt")
        Me.TabCtArt.Name = "TabCtArt"
        Me.TabCtArt.SelectedIndex = 0
        '
        'T1
        '
        Me.T1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.T1, "T1")
        Me.T1.Name = "T1"
        Me.T1.UseVisualStyleBackColor = True
        '
        'T2
        '
        Me.T2.BackColor = System.Drawing.Color.Transparent
        Me.T2.Controls.Add(Me.PanelCatalog)
        resources.ApplyResources(Me.T2, "T2")
        Me.T2.Name = "T2"
        Me.T2.UseVisualStyleBackColor = True
        '
        'PanelCatalog
        '
        Me.PanelCatalog.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelCatalog.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.PanelCatalog, "PanelCatalog")
        Me.PanelCatalog.Name = "PanelCatalog"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Menu
        Me.Panel1.Controls.Add(Me.ChkArtiAll)
        Me.Panel1.Controls.Add(Me.dgvAllidx)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ChkArtiAll
        '
        resources.ApplyResources(Me.ChkArtiAll, "ChkArtiAll")
        Me.ChkArtiAll.Name = "ChkArtiAll"
        Me.ChkArtiAll.UseVisualStyleBackColor = True
        '
        'dgvAllidx
        '
        Me.dgvAllidx.AllowUserToAddRows = False
        Me.dgvAllidx.AllowUserToDeleteRows = False
        Me.dgvAllidx.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvAllidx.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvAllidx.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvAllidx.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvAllidx.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvAllidx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAllidx.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColArtChk, Me.ColNum, Me.ColJmarcID, Me.ColTitle, Me.ColAuthor, Me.ColPage, Me.ColEdit, Me.ColDel})
        resources.ApplyResources(Me.dgvAllidx, "dgvAllidx")
        Me.dgvAllidx.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvAllidx.Name = "dgvAllidx"
        Me.dgvAllidx.RowHeadersVisible = False
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvAllidx.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvAllidx.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColArtChk
        '
        Me.ColArtChk.FillWeight = 25.0!
        resources.ApplyResources(Me.ColArtChk, "ColArtChk")
        Me.ColArtChk.Name = "ColArtChk"
        Me.ColArtChk.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColArtChk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColNum
        '
        Me.ColNum.FillWeight = 45.0!
        resources.ApplyResources(Me.ColNum, "ColNum")
        Me.ColNum.Name = "ColNum"
        '
        'ColJmarcID
        '
        resources.ApplyResources(Me.ColJmarcID, "ColJmarcID")
        Me.ColJmarcID.Name = "ColJmarcID"
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColTitle, "ColTitle")
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        '
        'ColAuthor
        '
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAuthor.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColAuthor.FillWeight = 200.0!
        resources.ApplyResources(Me.ColAuthor, "ColAuthor")
        Me.ColAuthor.Name = "ColAuthor"
        Me.ColAuthor.ReadOnly = True
        '
        'ColPage
        '
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPage.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColPage, "ColPage")
        Me.ColPage.Name = "ColPage"
        Me.ColPage.ReadOnly = True
        '
        'ColEdit
        '
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = My.Resources.Resources.Edit16x16
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.ReadOnly = True
        Me.ColEdit.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'ColDel
        '
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Image = My.Resources.Resources.Delete16x16
        Me.ColDel.Name = "ColDel"
        Me.ColDel.ReadOnly = True
        Me.ColDel.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDel})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbDel
        '
        Me.tsbDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbDel, "tsbDel")
        Me.tsbDel.Name = "tsbDel"
        '
        'bgwCover
        '
        Me.bgwCover.WorkerReportsProgress = True
        Me.bgwCover.WorkerSupportsCancellation = True
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewImageColumn2
        '
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'FrmAddArticles
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmAddArticles"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.TabCtArt.ResumeLayout(False)
        Me.T2.ResumeLayout(False)
        Me.PanelCatalog.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvAllidx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TabCtArt As TabControl
    Friend WithEvents T2 As TabPage
    Friend WithEvents PanelCatalog As Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvHeader As System.Windows.Forms.DataGridView
    Friend WithEvents ColHeader As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel4 As Panel
    Friend WithEvents bgwCover As System.ComponentModel.BackgroundWorker
    Friend WithEvents dgvAllidx As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ChkArtiAll As CheckBox
    Friend WithEvents ColArtChk As DataGridViewCheckBoxColumn
    Friend WithEvents ColNum As DataGridViewTextBoxColumn
    Friend WithEvents ColJmarcID As DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As DataGridViewTextBoxColumn
    Friend WithEvents ColAuthor As DataGridViewTextBoxColumn
    Friend WithEvents ColPage As DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As DataGridViewImageColumn
    Friend WithEvents ColDel As DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    Friend WithEvents wbsCover As WebBrowser
    Friend WithEvents btnCover As Button
    Friend WithEvents T1 As TabPage
End Class
