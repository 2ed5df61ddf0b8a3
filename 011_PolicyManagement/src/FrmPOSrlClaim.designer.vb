<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOSrlClaim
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOSrlClaim))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TsDclaimAdd = New System.Windows.Forms.ToolStripButton()
        Me.TsDclaimDel = New System.Windows.Forms.ToolStripButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.grbfilter = New System.Windows.Forms.GroupBox()
        Me.cmbAcq = New System.Windows.Forms.ComboBox()
        Me.lblAcqtype = New System.Windows.Forms.Label()
        Me.cmbLang = New System.Windows.Forms.ComboBox()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.lblFilLoc = New System.Windows.Forms.Label()
        Me.lblFilLang = New System.Windows.Forms.Label()
        Me.lblFilSelect = New System.Windows.Forms.Label()
        Me.ChkDcAll = New System.Windows.Forms.CheckBox()
        Me.dgvDocClaim2 = New System.Windows.Forms.DataGridView()
        Me.ColDclaimChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColDclaimLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDocAcq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDocLang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDcEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDcDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDclaimId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDcAcqType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDcLocID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDclaimData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.grbfilter.SuspendLayout()
        CType(Me.dgvDocClaim2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.ChkDcAll)
        Me.pnlBackground.Controls.Add(Me.dgvDocClaim2)
        Me.pnlBackground.Controls.Add(Me.ToolStrip3)
        Me.pnlBackground.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsDclaimAdd, Me.TsDclaimDel})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'TsDclaimAdd
        '
        resources.ApplyResources(Me.TsDclaimAdd, "TsDclaimAdd")
        Me.TsDclaimAdd.Image = Global.PolicyManagement.My.Resources.Resources.Add24
        Me.TsDclaimAdd.Name = "TsDclaimAdd"
        '
        'TsDclaimDel
        '
        resources.ApplyResources(Me.TsDclaimDel, "TsDclaimDel")
        Me.TsDclaimDel.Image = Global.PolicyManagement.My.Resources.Resources.Delete24
        Me.TsDclaimDel.Name = "TsDclaimDel"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.grbfilter)
        Me.Panel5.Controls.Add(Me.lblFilSelect)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'grbfilter
        '
        resources.ApplyResources(Me.grbfilter, "grbfilter")
        Me.grbfilter.Controls.Add(Me.cmbAcq)
        Me.grbfilter.Controls.Add(Me.lblAcqtype)
        Me.grbfilter.Controls.Add(Me.cmbLang)
        Me.grbfilter.Controls.Add(Me.cmbLocation)
        Me.grbfilter.Controls.Add(Me.lblFilLoc)
        Me.grbfilter.Controls.Add(Me.lblFilLang)
        Me.grbfilter.Name = "grbfilter"
        Me.grbfilter.TabStop = False
        '
        'cmbAcq
        '
        resources.ApplyResources(Me.cmbAcq, "cmbAcq")
        Me.cmbAcq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbAcq.Items.AddRange(New Object() {resources.GetString("cmbAcq.Items"), resources.GetString("cmbAcq.Items1"), resources.GetString("cmbAcq.Items2"), resources.GetString("cmbAcq.Items3"), resources.GetString("cmbAcq.Items4"), resources.GetString("cmbAcq.Items5"), resources.GetString("cmbAcq.Items6"), resources.GetString("cmbAcq.Items7"), resources.GetString("cmbAcq.Items8"), resources.GetString("cmbAcq.Items9"), resources.GetString("cmbAcq.Items10")})
        Me.cmbAcq.Name = "cmbAcq"
        '
        'lblAcqtype
        '
        resources.ApplyResources(Me.lblAcqtype, "lblAcqtype")
        Me.lblAcqtype.Name = "lblAcqtype"
        '
        'cmbLang
        '
        Me.cmbLang.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbLang.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbLang, "cmbLang")
        Me.cmbLang.FormattingEnabled = True
        Me.cmbLang.Items.AddRange(New Object() {resources.GetString("cmbLang.Items"), resources.GetString("cmbLang.Items1"), resources.GetString("cmbLang.Items2")})
        Me.cmbLang.Name = "cmbLang"
        '
        'cmbLocation
        '
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.FormattingEnabled = True
        Me.cmbLocation.Name = "cmbLocation"
        '
        'lblFilLoc
        '
        resources.ApplyResources(Me.lblFilLoc, "lblFilLoc")
        Me.lblFilLoc.Name = "lblFilLoc"
        '
        'lblFilLang
        '
        resources.ApplyResources(Me.lblFilLang, "lblFilLang")
        Me.lblFilLang.Name = "lblFilLang"
        '
        'lblFilSelect
        '
        resources.ApplyResources(Me.lblFilSelect, "lblFilSelect")
        Me.lblFilSelect.Name = "lblFilSelect"
        '
        'ChkDcAll
        '
        resources.ApplyResources(Me.ChkDcAll, "ChkDcAll")
        Me.ChkDcAll.Name = "ChkDcAll"
        Me.ChkDcAll.UseVisualStyleBackColor = True
        '
        'dgvDocClaim2
        '
        Me.dgvDocClaim2.AllowUserToAddRows = False
        Me.dgvDocClaim2.AllowUserToDeleteRows = False
        Me.dgvDocClaim2.AllowUserToOrderColumns = True
        Me.dgvDocClaim2.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDocClaim2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDocClaim2.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDocClaim2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDocClaim2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDocClaim2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDclaimChk, Me.ColDclaimLoc, Me.ColDocAcq, Me.ColDocLang, Me.ColDcEdit, Me.ColDcDel, Me.ColDclaimId, Me.ColDcAcqType, Me.ColDcLocID, Me.ColDclaimData})
        resources.ApplyResources(Me.dgvDocClaim2, "dgvDocClaim2")
        Me.dgvDocClaim2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvDocClaim2.MultiSelect = False
        Me.dgvDocClaim2.Name = "dgvDocClaim2"
        Me.dgvDocClaim2.RowHeadersVisible = False
        Me.dgvDocClaim2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColDclaimChk
        '
        Me.ColDclaimChk.FalseValue = "False"
        resources.ApplyResources(Me.ColDclaimChk, "ColDclaimChk")
        Me.ColDclaimChk.Name = "ColDclaimChk"
        Me.ColDclaimChk.TrueValue = "True"
        '
        'ColDclaimLoc
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColDclaimLoc.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColDclaimLoc, "ColDclaimLoc")
        Me.ColDclaimLoc.Name = "ColDclaimLoc"
        Me.ColDclaimLoc.ReadOnly = True
        '
        'ColDocAcq
        '
        Me.ColDocAcq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDocAcq.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColDocAcq, "ColDocAcq")
        Me.ColDocAcq.Name = "ColDocAcq"
        Me.ColDocAcq.ReadOnly = True
        '
        'ColDocLang
        '
        resources.ApplyResources(Me.ColDocLang, "ColDocLang")
        Me.ColDocLang.Name = "ColDocLang"
        '
        'ColDcEdit
        '
        resources.ApplyResources(Me.ColDcEdit, "ColDcEdit")
        Me.ColDcEdit.Image = Global.PolicyManagement.My.Resources.Resources.GridEdit16
        Me.ColDcEdit.Name = "ColDcEdit"
        '
        'ColDcDel
        '
        resources.ApplyResources(Me.ColDcDel, "ColDcDel")
        Me.ColDcDel.Image = Global.PolicyManagement.My.Resources.Resources.GridDelete16
        Me.ColDcDel.Name = "ColDcDel"
        '
        'ColDclaimId
        '
        resources.ApplyResources(Me.ColDclaimId, "ColDclaimId")
        Me.ColDclaimId.Name = "ColDclaimId"
        '
        'ColDcAcqType
        '
        resources.ApplyResources(Me.ColDcAcqType, "ColDcAcqType")
        Me.ColDcAcqType.Name = "ColDcAcqType"
        '
        'ColDcLocID
        '
        resources.ApplyResources(Me.ColDcLocID, "ColDcLocID")
        Me.ColDcLocID.Name = "ColDcLocID"
        '
        'ColDclaimData
        '
        resources.ApplyResources(Me.ColDclaimData, "ColDclaimData")
        Me.ColDclaimData.Name = "ColDclaimData"
        '
        'FrmPOSrlClaim
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPOSrlClaim"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.grbfilter.ResumeLayout(False)
        Me.grbfilter.PerformLayout()
        CType(Me.dgvDocClaim2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsDclaimAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsDclaimDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilLoc As System.Windows.Forms.Label
    Friend WithEvents ChkDcAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblFilLang As System.Windows.Forms.Label
    Friend WithEvents lblFilSelect As System.Windows.Forms.Label
    Friend WithEvents grbfilter As System.Windows.Forms.GroupBox
    Friend WithEvents cmbAcq As System.Windows.Forms.ComboBox
    Friend WithEvents lblAcqtype As System.Windows.Forms.Label
    Friend WithEvents cmbLang As System.Windows.Forms.ComboBox
    Friend WithEvents dgvDocClaim2 As System.Windows.Forms.DataGridView
    Friend WithEvents ColDclaimChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColDclaimLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDocAcq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDocLang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDcEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDcDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDclaimId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDcAcqType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDcLocID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDclaimData As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
