<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPTSearch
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPTSearch))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ChkActiveUser = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbCondition = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pbloadautocomplete = New System.Windows.Forms.PictureBox()
        Me.chkAutocomplete = New System.Windows.Forms.CheckBox()
        Me.pnlSearchName = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearchLname = New System.Windows.Forms.TextBox()
        Me.txtSearchFname = New System.Windows.Forms.TextBox()
        Me.pnlKeyword = New System.Windows.Forms.Panel()
        Me.txtKeyword = New System.Windows.Forms.TextBox()
        Me.dgvSearchResult = New System.Windows.Forms.DataGridView()
        Me.row = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFullname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpttype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAgency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uUserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uMemberid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uOfficerid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColView = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlSearchBox = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.bgwAutocomplete = New System.ComponentModel.BackgroundWorker()
        Me.lbresult = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.pbloadautocomplete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearchName.SuspendLayout()
        Me.pnlKeyword.SuspendLayout()
        CType(Me.dgvSearchResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearchBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvSearchResult)
        Me.pnlBackground.Controls.Add(Me.pnlSearchBox)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ChkActiveUser)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlSearchName)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlKeyword)
        Me.SplitContainer1.TabStop = False
        '
        'ChkActiveUser
        '
        resources.ApplyResources(Me.ChkActiveUser, "ChkActiveUser")
        Me.ChkActiveUser.Name = "ChkActiveUser"
        Me.ChkActiveUser.TabStop = False
        Me.ChkActiveUser.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbCondition)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'cmbCondition
        '
        Me.cmbCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCondition.FormattingEnabled = True
        resources.ApplyResources(Me.cmbCondition, "cmbCondition")
        Me.cmbCondition.Name = "cmbCondition"
        Me.cmbCondition.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbresult)
        Me.Panel3.Controls.Add(Me.pbloadautocomplete)
        Me.Panel3.Controls.Add(Me.chkAutocomplete)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'pbloadautocomplete
        '
        Me.pbloadautocomplete.Image = Global.Patron.My.Resources.Resources.loading1
        resources.ApplyResources(Me.pbloadautocomplete, "pbloadautocomplete")
        Me.pbloadautocomplete.Name = "pbloadautocomplete"
        Me.pbloadautocomplete.TabStop = False
        '
        'chkAutocomplete
        '
        resources.ApplyResources(Me.chkAutocomplete, "chkAutocomplete")
        Me.chkAutocomplete.Name = "chkAutocomplete"
        Me.chkAutocomplete.TabStop = False
        Me.chkAutocomplete.UseVisualStyleBackColor = True
        '
        'pnlSearchName
        '
        Me.pnlSearchName.Controls.Add(Me.Label2)
        Me.pnlSearchName.Controls.Add(Me.Label1)
        Me.pnlSearchName.Controls.Add(Me.txtSearchLname)
        Me.pnlSearchName.Controls.Add(Me.txtSearchFname)
        resources.ApplyResources(Me.pnlSearchName, "pnlSearchName")
        Me.pnlSearchName.Name = "pnlSearchName"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSearchLname
        '
        Me.txtSearchLname.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSearchLname, "txtSearchLname")
        Me.txtSearchLname.Name = "txtSearchLname"
        '
        'txtSearchFname
        '
        Me.txtSearchFname.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSearchFname, "txtSearchFname")
        Me.txtSearchFname.Name = "txtSearchFname"
        '
        'pnlKeyword
        '
        Me.pnlKeyword.Controls.Add(Me.txtKeyword)
        resources.ApplyResources(Me.pnlKeyword, "pnlKeyword")
        Me.pnlKeyword.Name = "pnlKeyword"
        '
        'txtKeyword
        '
        Me.txtKeyword.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtKeyword, "txtKeyword")
        Me.txtKeyword.Name = "txtKeyword"
        '
        'dgvSearchResult
        '
        Me.dgvSearchResult.AllowUserToAddRows = False
        Me.dgvSearchResult.AllowUserToDeleteRows = False
        Me.dgvSearchResult.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSearchResult.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSearchResult.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchResult.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearchResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.row, Me.uBarcode, Me.ColFullname, Me.Colpttype, Me.ColAgency, Me.uUserid, Me.uMemberid, Me.uOfficerid, Me.ColView})
        resources.ApplyResources(Me.dgvSearchResult, "dgvSearchResult")
        Me.dgvSearchResult.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSearchResult.Name = "dgvSearchResult"
        Me.dgvSearchResult.RowHeadersVisible = False
        Me.dgvSearchResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'row
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.row.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.row, "row")
        Me.row.Name = "row"
        Me.row.ReadOnly = True
        '
        'uBarcode
        '
        Me.uBarcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.uBarcode.FillWeight = 20.0!
        resources.ApplyResources(Me.uBarcode, "uBarcode")
        Me.uBarcode.Name = "uBarcode"
        Me.uBarcode.ReadOnly = True
        '
        'ColFullname
        '
        Me.ColFullname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColFullname.DataPropertyName = "fullname"
        Me.ColFullname.FillWeight = 35.0!
        resources.ApplyResources(Me.ColFullname, "ColFullname")
        Me.ColFullname.Name = "ColFullname"
        Me.ColFullname.ReadOnly = True
        '
        'Colpttype
        '
        Me.Colpttype.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Colpttype.FillWeight = 25.0!
        resources.ApplyResources(Me.Colpttype, "Colpttype")
        Me.Colpttype.Name = "Colpttype"
        Me.Colpttype.ReadOnly = True
        '
        'ColAgency
        '
        Me.ColAgency.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAgency.DataPropertyName = "divname"
        Me.ColAgency.FillWeight = 35.0!
        resources.ApplyResources(Me.ColAgency, "ColAgency")
        Me.ColAgency.Name = "ColAgency"
        Me.ColAgency.ReadOnly = True
        '
        'uUserid
        '
        Me.uUserid.DataPropertyName = "Userid"
        resources.ApplyResources(Me.uUserid, "uUserid")
        Me.uUserid.Name = "uUserid"
        '
        'uMemberid
        '
        Me.uMemberid.DataPropertyName = "MEMBERID"
        resources.ApplyResources(Me.uMemberid, "uMemberid")
        Me.uMemberid.Name = "uMemberid"
        '
        'uOfficerid
        '
        Me.uOfficerid.DataPropertyName = "Officerid"
        resources.ApplyResources(Me.uOfficerid, "uOfficerid")
        Me.uOfficerid.Name = "uOfficerid"
        '
        'ColView
        '
        Me.ColView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColView, "ColView")
        Me.ColView.Image = Global.Patron.My.Resources.Resources.Patron16x16
        Me.ColView.Name = "ColView"
        Me.ColView.ReadOnly = True
        '
        'pnlSearchBox
        '
        Me.pnlSearchBox.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.pnlSearchBox, "pnlSearchBox")
        Me.pnlSearchBox.Name = "pnlSearchBox"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SplitContainer1)
        Me.Panel2.Controls.Add(Me.lblResult)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'lblResult
        '
        resources.ApplyResources(Me.lblResult, "lblResult")
        Me.lblResult.Name = "lblResult"
        '
        'imageList1
        '
        Me.imageList1.ImageStream = CType(resources.GetObject("imageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.imageList1.Images.SetKeyName(0, "user_man.png")
        Me.imageList1.Images.SetKeyName(1, "user_woman.png")
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = Global.Patron.My.Resources.Resources.Patron16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'bgwAutocomplete
        '
        Me.bgwAutocomplete.WorkerSupportsCancellation = True
        '
        'lbresult
        '
        resources.ApplyResources(Me.lbresult, "lbresult")
        Me.lbresult.ForeColor = System.Drawing.Color.Red
        Me.lbresult.Name = "lbresult"
        '
        'FrmPTSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPTSearch"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.pbloadautocomplete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearchName.ResumeLayout(False)
        Me.pnlSearchName.PerformLayout()
        Me.pnlKeyword.ResumeLayout(False)
        Me.pnlKeyword.PerformLayout()
        CType(Me.dgvSearchResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearchBox.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtSearchFname As System.Windows.Forms.TextBox
    Friend WithEvents cmbCondition As System.Windows.Forms.ComboBox
    Friend WithEvents dgvSearchResult As System.Windows.Forms.DataGridView
    Friend WithEvents pnlSearchBox As System.Windows.Forms.Panel
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Private WithEvents imageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSearchName As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearchLname As System.Windows.Forms.TextBox
    Friend WithEvents pnlKeyword As System.Windows.Forms.Panel
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents chkAutocomplete As System.Windows.Forms.CheckBox
    Friend WithEvents ChkActiveUser As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents row As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFullname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpttype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAgency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uUserid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uMemberid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uOfficerid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColView As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents bgwAutocomplete As System.ComponentModel.BackgroundWorker
    Friend WithEvents pbloadautocomplete As System.Windows.Forms.PictureBox
    Friend WithEvents lbresult As System.Windows.Forms.Label

End Class
