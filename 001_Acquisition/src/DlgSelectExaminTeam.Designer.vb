<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgSelectExaminTeam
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgSelectExaminTeam))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DgvExaminTeam = New System.Windows.Forms.DataGridView()
        Me.Colcheck1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNO1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTeanName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEXCTEAMID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvTeamDetail = New System.Windows.Forms.DataGridView()
        Me.ColCheck2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colposname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DgvExaminTeam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvTeamDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.DgvExaminTeam)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'DgvExaminTeam
        '
        Me.DgvExaminTeam.AllowUserToAddRows = False
        Me.DgvExaminTeam.AllowUserToDeleteRows = False
        Me.DgvExaminTeam.AllowUserToOrderColumns = True
        Me.DgvExaminTeam.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.DgvExaminTeam.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvExaminTeam.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.DgvExaminTeam.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DgvExaminTeam.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvExaminTeam.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DgvExaminTeam, "DgvExaminTeam")
        Me.DgvExaminTeam.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvExaminTeam.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colcheck1, Me.ColNO1, Me.ColTeanName, Me.ColEXCTEAMID})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvExaminTeam.DefaultCellStyle = DataGridViewCellStyle3
        Me.DgvExaminTeam.MultiSelect = False
        Me.DgvExaminTeam.Name = "DgvExaminTeam"
        Me.DgvExaminTeam.ReadOnly = True
        Me.DgvExaminTeam.RowHeadersVisible = False
        Me.DgvExaminTeam.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvExaminTeam.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvExaminTeam.ShowCellErrors = False
        Me.DgvExaminTeam.ShowEditingIcon = False
        Me.DgvExaminTeam.ShowRowErrors = False
        '
        'Colcheck1
        '
        resources.ApplyResources(Me.Colcheck1, "Colcheck1")
        Me.Colcheck1.Name = "Colcheck1"
        Me.Colcheck1.ReadOnly = True
        Me.Colcheck1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Colcheck1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColNO1
        '
        Me.ColNO1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColNO1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColNO1, "ColNO1")
        Me.ColNO1.Name = "ColNO1"
        Me.ColNO1.ReadOnly = True
        '
        'ColTeanName
        '
        Me.ColTeanName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColTeanName.DataPropertyName = "EXCTEAMDESC"
        resources.ApplyResources(Me.ColTeanName, "ColTeanName")
        Me.ColTeanName.Name = "ColTeanName"
        Me.ColTeanName.ReadOnly = True
        '
        'ColEXCTEAMID
        '
        Me.ColEXCTEAMID.DataPropertyName = "EXCTEAMID"
        resources.ApplyResources(Me.ColEXCTEAMID, "ColEXCTEAMID")
        Me.ColEXCTEAMID.Name = "ColEXCTEAMID"
        Me.ColEXCTEAMID.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvTeamDetail)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvTeamDetail
        '
        Me.dgvTeamDetail.AllowUserToAddRows = False
        Me.dgvTeamDetail.AllowUserToDeleteRows = False
        Me.dgvTeamDetail.AllowUserToOrderColumns = True
        Me.dgvTeamDetail.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.dgvTeamDetail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTeamDetail.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvTeamDetail.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvTeamDetail.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTeamDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgvTeamDetail, "dgvTeamDetail")
        Me.dgvTeamDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTeamDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck2, Me.ColNo2, Me.ColName, Me.Colposname})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTeamDetail.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvTeamDetail.MultiSelect = False
        Me.dgvTeamDetail.Name = "dgvTeamDetail"
        Me.dgvTeamDetail.ReadOnly = True
        Me.dgvTeamDetail.RowHeadersVisible = False
        Me.dgvTeamDetail.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTeamDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTeamDetail.ShowCellErrors = False
        Me.dgvTeamDetail.ShowEditingIcon = False
        Me.dgvTeamDetail.ShowRowErrors = False
        '
        'ColCheck2
        '
        resources.ApplyResources(Me.ColCheck2, "ColCheck2")
        Me.ColCheck2.Name = "ColCheck2"
        Me.ColCheck2.ReadOnly = True
        Me.ColCheck2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCheck2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColNo2
        '
        Me.ColNo2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColNo2.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColNo2, "ColNo2")
        Me.ColNo2.Name = "ColNo2"
        Me.ColNo2.ReadOnly = True
        '
        'ColName
        '
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColName, "ColName")
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        '
        'Colposname
        '
        Me.Colposname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colposname, "Colposname")
        Me.Colposname.Name = "Colposname"
        Me.Colposname.ReadOnly = True
        Me.Colposname.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'DlgSelectExaminTeam
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "DlgSelectExaminTeam"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.DgvExaminTeam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvTeamDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DgvExaminTeam As System.Windows.Forms.DataGridView
    Friend WithEvents dgvTeamDetail As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Colcheck1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNO1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTeanName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEXCTEAMID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCheck2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colposname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
