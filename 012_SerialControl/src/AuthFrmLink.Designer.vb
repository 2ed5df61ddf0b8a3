<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmLink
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthFrmLink))
        Me.GrpSearchDetail = New System.Windows.Forms.GroupBox()
        Me.txtSearchAuth = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSearchCate = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewCate = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvSearchAuth = New System.Windows.Forms.DataGridView()
        Me.ColAuthNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPicSt = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAuthDisplay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthRelation = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ColAuthStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeeAlsoStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRealContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAuthDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.GrpSearchDetail.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GrpSearchDetail)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GrpSearchDetail
        '
        resources.ApplyResources(Me.GrpSearchDetail, "GrpSearchDetail")
        Me.GrpSearchDetail.Controls.Add(Me.txtSearchAuth)
        Me.GrpSearchDetail.Controls.Add(Me.ToolStrip1)
        Me.GrpSearchDetail.Name = "GrpSearchDetail"
        Me.GrpSearchDetail.TabStop = False
        '
        'txtSearchAuth
        '
        resources.ApplyResources(Me.txtSearchAuth, "txtSearchAuth")
        Me.txtSearchAuth.Name = "txtSearchAuth"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearchCate, Me.tsbNewCate})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbSearchCate
        '
        Me.tsbSearchCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbSearchCate, "tsbSearchCate")
        Me.tsbSearchCate.Name = "tsbSearchCate"
        '
        'tsbNewCate
        '
        Me.tsbNewCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNewCate, "tsbNewCate")
        Me.tsbNewCate.Name = "tsbNewCate"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.dgvSearchAuth)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvSearchAuth
        '
        Me.dgvSearchAuth.AllowUserToAddRows = False
        Me.dgvSearchAuth.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSearchAuth.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearchAuth.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchAuth.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSearchAuth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchAuth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAuthNum, Me.ColAuthType, Me.ColAuthTag, Me.ColAuthID, Me.ColPicSt, Me.ColAuthDisplay, Me.ColAuthRelation, Me.ColAuthStatus, Me.ColSeeStatus, Me.ColSeeID, Me.ColSeeAlsoStatus, Me.ColRealContent, Me.ColAuthEdit, Me.ColAuthDelete})
        resources.ApplyResources(Me.dgvSearchAuth, "dgvSearchAuth")
        Me.dgvSearchAuth.Name = "dgvSearchAuth"
        Me.dgvSearchAuth.ReadOnly = True
        Me.dgvSearchAuth.RowHeadersVisible = False
        Me.dgvSearchAuth.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColAuthNum
        '
        resources.ApplyResources(Me.ColAuthNum, "ColAuthNum")
        Me.ColAuthNum.Name = "ColAuthNum"
        Me.ColAuthNum.ReadOnly = True
        '
        'ColAuthType
        '
        resources.ApplyResources(Me.ColAuthType, "ColAuthType")
        Me.ColAuthType.Name = "ColAuthType"
        Me.ColAuthType.ReadOnly = True
        '
        'ColAuthTag
        '
        resources.ApplyResources(Me.ColAuthTag, "ColAuthTag")
        Me.ColAuthTag.Name = "ColAuthTag"
        Me.ColAuthTag.ReadOnly = True
        '
        'ColAuthID
        '
        resources.ApplyResources(Me.ColAuthID, "ColAuthID")
        Me.ColAuthID.Name = "ColAuthID"
        Me.ColAuthID.ReadOnly = True
        '
        'ColPicSt
        '
        resources.ApplyResources(Me.ColPicSt, "ColPicSt")
        Me.ColPicSt.Name = "ColPicSt"
        Me.ColPicSt.ReadOnly = True
        '
        'ColAuthDisplay
        '
        Me.ColAuthDisplay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColAuthDisplay, "ColAuthDisplay")
        Me.ColAuthDisplay.Name = "ColAuthDisplay"
        Me.ColAuthDisplay.ReadOnly = True
        '
        'ColAuthRelation
        '
        Me.ColAuthRelation.ActiveLinkColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.ColAuthRelation, "ColAuthRelation")
        Me.ColAuthRelation.Name = "ColAuthRelation"
        Me.ColAuthRelation.ReadOnly = True
        Me.ColAuthRelation.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAuthRelation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColAuthStatus
        '
        resources.ApplyResources(Me.ColAuthStatus, "ColAuthStatus")
        Me.ColAuthStatus.Name = "ColAuthStatus"
        Me.ColAuthStatus.ReadOnly = True
        '
        'ColSeeStatus
        '
        resources.ApplyResources(Me.ColSeeStatus, "ColSeeStatus")
        Me.ColSeeStatus.Name = "ColSeeStatus"
        Me.ColSeeStatus.ReadOnly = True
        '
        'ColSeeID
        '
        resources.ApplyResources(Me.ColSeeID, "ColSeeID")
        Me.ColSeeID.Name = "ColSeeID"
        Me.ColSeeID.ReadOnly = True
        '
        'ColSeeAlsoStatus
        '
        resources.ApplyResources(Me.ColSeeAlsoStatus, "ColSeeAlsoStatus")
        Me.ColSeeAlsoStatus.Name = "ColSeeAlsoStatus"
        Me.ColSeeAlsoStatus.ReadOnly = True
        '
        'ColRealContent
        '
        resources.ApplyResources(Me.ColRealContent, "ColRealContent")
        Me.ColRealContent.Name = "ColRealContent"
        Me.ColRealContent.ReadOnly = True
        '
        'ColAuthEdit
        '
        resources.ApplyResources(Me.ColAuthEdit, "ColAuthEdit")
        Me.ColAuthEdit.Image = CType(resources.GetObject("ColAuthEdit.Image"), System.Drawing.Image)
        Me.ColAuthEdit.Name = "ColAuthEdit"
        Me.ColAuthEdit.ReadOnly = True
        '
        'ColAuthDelete
        '
        resources.ApplyResources(Me.ColAuthDelete, "ColAuthDelete")
        Me.ColAuthDelete.Name = "ColAuthDelete"
        Me.ColAuthDelete.ReadOnly = True
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Name = "Panel2"
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'PictureBox4
        '
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'btnCancle
        '
        resources.ApplyResources(Me.btnCancle, "btnCancle")
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'AuthFrmLink
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "AuthFrmLink"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GrpSearchDetail.ResumeLayout(False)
        Me.GrpSearchDetail.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvSearchAuth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpSearchDetail As System.Windows.Forms.GroupBox
    Friend WithEvents txtSearchAuth As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearchCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNewCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvSearchAuth As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAuthNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPicSt As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAuthDisplay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthRelation As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents ColAuthStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeeStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeeAlsoStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRealContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAuthDelete As System.Windows.Forms.DataGridViewImageColumn
End Class
