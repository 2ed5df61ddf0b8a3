<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmLinkTag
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthFrmLinkTag))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpLinkBib = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvLinkBibTag = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNewCate = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelCate = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpLinkArticle = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvLinkArticleTag = New System.Windows.Forms.DataGridView()
        Me.LnkJnCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LnkJnTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnAuthTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnLinkID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnBibTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnBibTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkJnEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.LnkJnDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LnkTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkAuthTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkLinkID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkBibTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkBibTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LnkEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.LnkDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tsbArticle = New System.Windows.Forms.ToolStrip()
        Me.tsbAddLinkArticle = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelLinkArticle = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        Me.grpLinkBib.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLinkBibTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpLinkArticle.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvLinkArticleTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.tsbArticle.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grpLinkBib
        '
        resources.ApplyResources(Me.grpLinkBib, "grpLinkBib")
        Me.grpLinkBib.Controls.Add(Me.Panel1)
        Me.grpLinkBib.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpLinkBib.Name = "grpLinkBib"
        Me.grpLinkBib.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.dgvLinkBibTag)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Name = "Panel1"
        '
        'dgvLinkBibTag
        '
        Me.dgvLinkBibTag.AllowUserToAddRows = False
        Me.dgvLinkBibTag.AllowUserToDeleteRows = False
        Me.dgvLinkBibTag.AllowUserToResizeColumns = False
        Me.dgvLinkBibTag.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLinkBibTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLinkBibTag.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkBibTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvLinkBibTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLinkBibTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LnkCheck, Me.LnkTypeID, Me.LnkType, Me.LnkAuthTag, Me.LnkAuthTagName, Me.LnkLinkID, Me.LnkBibTag, Me.LnkBibTagName, Me.LnkEdit, Me.LnkDelete})
        resources.ApplyResources(Me.dgvLinkBibTag, "dgvLinkBibTag")
        Me.dgvLinkBibTag.Name = "dgvLinkBibTag"
        Me.dgvLinkBibTag.RowHeadersVisible = False
        Me.dgvLinkBibTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewCate, Me.tsbDelCate})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbNewCate
        '
        Me.tsbNewCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewCate.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.tsbNewCate, "tsbNewCate")
        Me.tsbNewCate.Name = "tsbNewCate"
        '
        'tsbDelCate
        '
        Me.tsbDelCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelCate.Image = My.Resources.Resources.Delete24x24
        resources.ApplyResources(Me.tsbDelCate, "tsbDelCate")
        Me.tsbDelCate.Name = "tsbDelCate"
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
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.grpLinkBib)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.tsbArticle)
        Me.TabPage2.Controls.Add(Me.grpLinkArticle)
        Me.TabPage2.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'grpLinkArticle
        '
        resources.ApplyResources(Me.grpLinkArticle, "grpLinkArticle")
        Me.grpLinkArticle.Controls.Add(Me.Panel2)
        Me.grpLinkArticle.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpLinkArticle.Name = "grpLinkArticle"
        Me.grpLinkArticle.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.dgvLinkArticleTag)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Name = "Panel2"
        '
        'dgvLinkArticleTag
        '
        Me.dgvLinkArticleTag.AllowUserToAddRows = False
        Me.dgvLinkArticleTag.AllowUserToDeleteRows = False
        Me.dgvLinkArticleTag.AllowUserToResizeColumns = False
        Me.dgvLinkArticleTag.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLinkArticleTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvLinkArticleTag.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLinkArticleTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvLinkArticleTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLinkArticleTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LnkJnCheck, Me.LnkJnTypeID, Me.LnkJnType, Me.LnkJnAuthTag, Me.LnkJnAuthTagName, Me.LnkJnLinkID, Me.LnkJnBibTag, Me.LnkJnBibTagName, Me.LnkJnEdit, Me.LnkJnDelete})
        resources.ApplyResources(Me.dgvLinkArticleTag, "dgvLinkArticleTag")
        Me.dgvLinkArticleTag.Name = "dgvLinkArticleTag"
        Me.dgvLinkArticleTag.RowHeadersVisible = False
        Me.dgvLinkArticleTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'LnkJnCheck
        '
        resources.ApplyResources(Me.LnkJnCheck, "LnkJnCheck")
        Me.LnkJnCheck.Name = "LnkJnCheck"
        Me.LnkJnCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LnkJnCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'LnkJnTypeID
        '
        resources.ApplyResources(Me.LnkJnTypeID, "LnkJnTypeID")
        Me.LnkJnTypeID.Name = "LnkJnTypeID"
        '
        'LnkJnType
        '
        resources.ApplyResources(Me.LnkJnType, "LnkJnType")
        Me.LnkJnType.Name = "LnkJnType"
        '
        'LnkJnAuthTag
        '
        resources.ApplyResources(Me.LnkJnAuthTag, "LnkJnAuthTag")
        Me.LnkJnAuthTag.Name = "LnkJnAuthTag"
        '
        'LnkJnAuthTagName
        '
        Me.LnkJnAuthTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.LnkJnAuthTagName, "LnkJnAuthTagName")
        Me.LnkJnAuthTagName.Name = "LnkJnAuthTagName"
        '
        'LnkJnLinkID
        '
        resources.ApplyResources(Me.LnkJnLinkID, "LnkJnLinkID")
        Me.LnkJnLinkID.Name = "LnkJnLinkID"
        '
        'LnkJnBibTag
        '
        resources.ApplyResources(Me.LnkJnBibTag, "LnkJnBibTag")
        Me.LnkJnBibTag.Name = "LnkJnBibTag"
        '
        'LnkJnBibTagName
        '
        Me.LnkJnBibTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.LnkJnBibTagName, "LnkJnBibTagName")
        Me.LnkJnBibTagName.Name = "LnkJnBibTagName"
        '
        'LnkJnEdit
        '
        resources.ApplyResources(Me.LnkJnEdit, "LnkJnEdit")
        Me.LnkJnEdit.Image = My.Resources.Resources.Edit16x16
        Me.LnkJnEdit.Name = "LnkJnEdit"
        '
        'LnkJnDelete
        '
        resources.ApplyResources(Me.LnkJnDelete, "LnkJnDelete")
        Me.LnkJnDelete.Image = My.Resources.Resources.Delete16x16
        Me.LnkJnDelete.Name = "LnkJnDelete"
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton3})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.Delete24x24
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'DataGridViewTextBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'LnkCheck
        '
        resources.ApplyResources(Me.LnkCheck, "LnkCheck")
        Me.LnkCheck.Name = "LnkCheck"
        Me.LnkCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LnkCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'LnkTypeID
        '
        resources.ApplyResources(Me.LnkTypeID, "LnkTypeID")
        Me.LnkTypeID.Name = "LnkTypeID"
        '
        'LnkType
        '
        resources.ApplyResources(Me.LnkType, "LnkType")
        Me.LnkType.Name = "LnkType"
        '
        'LnkAuthTag
        '
        resources.ApplyResources(Me.LnkAuthTag, "LnkAuthTag")
        Me.LnkAuthTag.Name = "LnkAuthTag"
        '
        'LnkAuthTagName
        '
        Me.LnkAuthTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.LnkAuthTagName, "LnkAuthTagName")
        Me.LnkAuthTagName.Name = "LnkAuthTagName"
        '
        'LnkLinkID
        '
        resources.ApplyResources(Me.LnkLinkID, "LnkLinkID")
        Me.LnkLinkID.Name = "LnkLinkID"
        '
        'LnkBibTag
        '
        resources.ApplyResources(Me.LnkBibTag, "LnkBibTag")
        Me.LnkBibTag.Name = "LnkBibTag"
        '
        'LnkBibTagName
        '
        Me.LnkBibTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.LnkBibTagName, "LnkBibTagName")
        Me.LnkBibTagName.Name = "LnkBibTagName"
        '
        'LnkEdit
        '
        resources.ApplyResources(Me.LnkEdit, "LnkEdit")
        Me.LnkEdit.Image = My.Resources.Resources.Edit16x16
        Me.LnkEdit.Name = "LnkEdit"
        '
        'LnkDelete
        '
        resources.ApplyResources(Me.LnkDelete, "LnkDelete")
        Me.LnkDelete.Image = My.Resources.Resources.Delete16x16
        Me.LnkDelete.Name = "LnkDelete"
        '
        'tsbArticle
        '
        resources.ApplyResources(Me.tsbArticle, "tsbArticle")
        Me.tsbArticle.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddLinkArticle, Me.tsbDelLinkArticle})
        Me.tsbArticle.Name = "tsbArticle"
        '
        'tsbAddLinkArticle
        '
        Me.tsbAddLinkArticle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddLinkArticle.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.tsbAddLinkArticle, "tsbAddLinkArticle")
        Me.tsbAddLinkArticle.Name = "tsbAddLinkArticle"
        '
        'tsbDelLinkArticle
        '
        Me.tsbDelLinkArticle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelLinkArticle.Image = My.Resources.Resources.Delete24x24
        resources.ApplyResources(Me.tsbDelLinkArticle, "tsbDelLinkArticle")
        Me.tsbDelLinkArticle.Name = "tsbDelLinkArticle"
        '
        'AuthFrmLinkTag
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "AuthFrmLinkTag"
        Me.pnlBackground.ResumeLayout(False)
        Me.grpLinkBib.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvLinkBibTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.grpLinkArticle.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvLinkArticleTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.tsbArticle.ResumeLayout(False)
        Me.tsbArticle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpLinkBib As System.Windows.Forms.GroupBox
    Friend WithEvents dgvLinkBibTag As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNewCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpLinkArticle As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvLinkArticleTag As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LnkJnCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LnkJnTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnAuthTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnAuthTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnLinkID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnBibTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnBibTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkJnEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents LnkJnDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LnkTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkAuthTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkAuthTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkLinkID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkBibTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkBibTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LnkEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents LnkDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tsbArticle As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddLinkArticle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelLinkArticle As System.Windows.Forms.ToolStripButton
End Class
