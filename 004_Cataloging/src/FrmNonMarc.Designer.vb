Partial Class FrmNonMarc
    Inherits BelsaVik._inheritForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNonMarc))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtSubTitle = New System.Windows.Forms.TextBox()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbAuthorType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbMatType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabAuthor = New System.Windows.Forms.TabPage()
        Me.dgvAuthor = New System.Windows.Forms.DataGridView()
        Me.ColAtChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColAtName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAtType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAtEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAtDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAtAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspAuthor = New System.Windows.Forms.ToolStrip()
        Me.tsbAtAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbAtDel = New System.Windows.Forms.ToolStripButton()
        Me.tabSubtitle = New System.Windows.Forms.TabPage()
        Me.dgvSubTitle = New System.Windows.Forms.DataGridView()
        Me.ColStChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColStName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColStDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColStAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspSubTitle = New System.Windows.Forms.ToolStrip()
        Me.tsbStAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbStDel = New System.Windows.Forms.ToolStripButton()
        Me.tabISBN = New System.Windows.Forms.TabPage()
        Me.dgvISBN = New System.Windows.Forms.DataGridView()
        Me.ColIsChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColIsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIsType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIsEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColIsDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColIsAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspISBN = New System.Windows.Forms.ToolStrip()
        Me.tsbIsAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbIsDel = New System.Windows.Forms.ToolStripButton()
        Me.tabPublication = New System.Windows.Forms.TabPage()
        Me.dgvPublication = New System.Windows.Forms.DataGridView()
        Me.ColPbChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColPbName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPbPublisher = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPbYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPbEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPbDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPbAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspPublication = New System.Windows.Forms.ToolStrip()
        Me.tsbPbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbPbDel = New System.Windows.Forms.ToolStripButton()
        Me.tabEdition = New System.Windows.Forms.TabPage()
        Me.dgvEdition = New System.Windows.Forms.DataGridView()
        Me.ColEdChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColEdName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColEdDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColEdAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspEdition = New System.Windows.Forms.ToolStrip()
        Me.tsbEdAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdDel = New System.Windows.Forms.ToolStripButton()
        Me.tabSubject = New System.Windows.Forms.TabPage()
        Me.dgvSubject = New System.Windows.Forms.DataGridView()
        Me.tspSubject = New System.Windows.Forms.ToolStrip()
        Me.tsbSjAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbSjDel = New System.Windows.Forms.ToolStripButton()
        Me.tabPhysical = New System.Windows.Forms.TabPage()
        Me.dgvPhysical = New System.Windows.Forms.DataGridView()
        Me.ColPhChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColPhPage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPhDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPhAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspPhysical = New System.Windows.Forms.ToolStrip()
        Me.tsbPhAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbPhDel = New System.Windows.Forms.ToolStripButton()
        Me.tabNote = New System.Windows.Forms.TabPage()
        Me.dgvNote = New System.Windows.Forms.DataGridView()
        Me.ColNtChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNtName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNtType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNtEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColNtDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColNtAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspNote = New System.Windows.Forms.ToolStrip()
        Me.tsbNtAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbNtDel = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ColSjChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSjName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjSub = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjGeo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSjDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSjAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjMARC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabAuthor.SuspendLayout()
        CType(Me.dgvAuthor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspAuthor.SuspendLayout()
        Me.tabSubtitle.SuspendLayout()
        CType(Me.dgvSubTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspSubTitle.SuspendLayout()
        Me.tabISBN.SuspendLayout()
        CType(Me.dgvISBN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspISBN.SuspendLayout()
        Me.tabPublication.SuspendLayout()
        CType(Me.dgvPublication, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspPublication.SuspendLayout()
        Me.tabEdition.SuspendLayout()
        CType(Me.dgvEdition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspEdition.SuspendLayout()
        Me.tabSubject.SuspendLayout()
        CType(Me.dgvSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspSubject.SuspendLayout()
        Me.tabPhysical.SuspendLayout()
        CType(Me.dgvPhysical, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspPhysical.SuspendLayout()
        Me.tabNote.SuspendLayout()
        CType(Me.dgvNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspNote.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel3)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSubTitle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAuthor, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbAuthorType, 2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtTitle
        '
        Me.txtTitle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtTitle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtTitle, 2)
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.Name = "txtTitle"
        '
        'txtSubTitle
        '
        Me.txtSubTitle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSubTitle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtSubTitle, 2)
        resources.ApplyResources(Me.txtSubTitle, "txtSubTitle")
        Me.txtSubTitle.Name = "txtSubTitle"
        '
        'txtAuthor
        '
        Me.txtAuthor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtAuthor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtAuthor, "txtAuthor")
        Me.txtAuthor.Name = "txtAuthor"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cmbAuthorType
        '
        Me.cmbAuthorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuthorType.FormattingEnabled = True
        Me.cmbAuthorType.Items.AddRange(New Object() {resources.GetString("cmbAuthorType.Items"), resources.GetString("cmbAuthorType.Items1"), resources.GetString("cmbAuthorType.Items2"), resources.GetString("cmbAuthorType.Items3")})
        resources.ApplyResources(Me.cmbAuthorType, "cmbAuthorType")
        Me.cmbAuthorType.Name = "cmbAuthorType"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbMatType
        '
        Me.cmbMatType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatType.FormattingEnabled = True
        Me.cmbMatType.Items.AddRange(New Object() {resources.GetString("cmbMatType.Items"), resources.GetString("cmbMatType.Items1"), resources.GetString("cmbMatType.Items2"), resources.GetString("cmbMatType.Items3"), resources.GetString("cmbMatType.Items4"), resources.GetString("cmbMatType.Items5"), resources.GetString("cmbMatType.Items6")})
        resources.ApplyResources(Me.cmbMatType, "cmbMatType")
        Me.cmbMatType.Name = "cmbMatType"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Items.AddRange(New Object() {resources.GetString("cmbLanguage.Items"), resources.GetString("cmbLanguage.Items1"), resources.GetString("cmbLanguage.Items2")})
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.cmbLanguage.Name = "cmbLanguage"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Name = "Label7"
        '
        'btnSuccess
        '
        resources.ApplyResources(Me.btnSuccess, "btnSuccess")
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbMatType, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbLanguage, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 5, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabAuthor)
        Me.TabControl1.Controls.Add(Me.tabSubtitle)
        Me.TabControl1.Controls.Add(Me.tabISBN)
        Me.TabControl1.Controls.Add(Me.tabPublication)
        Me.TabControl1.Controls.Add(Me.tabEdition)
        Me.TabControl1.Controls.Add(Me.tabSubject)
        Me.TabControl1.Controls.Add(Me.tabPhysical)
        Me.TabControl1.Controls.Add(Me.tabNote)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tabAuthor
        '
        Me.tabAuthor.Controls.Add(Me.dgvAuthor)
        Me.tabAuthor.Controls.Add(Me.tspAuthor)
        resources.ApplyResources(Me.tabAuthor, "tabAuthor")
        Me.tabAuthor.Name = "tabAuthor"
        Me.tabAuthor.UseVisualStyleBackColor = True
        '
        'dgvAuthor
        '
        Me.dgvAuthor.AllowUserToAddRows = False
        Me.dgvAuthor.AllowUserToDeleteRows = False
        Me.dgvAuthor.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAuthor.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAuthor.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvAuthor.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvAuthor.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAuthor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvAuthor, "dgvAuthor")
        Me.dgvAuthor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAuthor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAtChk, Me.ColAtName, Me.ColAtType, Me.ColAtEdit, Me.ColAtDel, Me.ColAtAll})
        Me.dgvAuthor.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvAuthor.MultiSelect = False
        Me.dgvAuthor.Name = "dgvAuthor"
        Me.dgvAuthor.RowHeadersVisible = False
        Me.dgvAuthor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColAtChk
        '
        Me.ColAtChk.FalseValue = "False"
        resources.ApplyResources(Me.ColAtChk, "ColAtChk")
        Me.ColAtChk.Name = "ColAtChk"
        Me.ColAtChk.TrueValue = "True"
        '
        'ColAtName
        '
        Me.ColAtName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAtName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColAtName, "ColAtName")
        Me.ColAtName.Name = "ColAtName"
        Me.ColAtName.ReadOnly = True
        '
        'ColAtType
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAtType.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColAtType, "ColAtType")
        Me.ColAtType.Name = "ColAtType"
        Me.ColAtType.ReadOnly = True
        '
        'ColAtEdit
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = Nothing
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2)
        Me.ColAtEdit.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColAtEdit, "ColAtEdit")
        Me.ColAtEdit.Image = CType(resources.GetObject("ColAtEdit.Image"), System.Drawing.Image)
        Me.ColAtEdit.Name = "ColAtEdit"
        '
        'ColAtDel
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = Nothing
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(2)
        Me.ColAtDel.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColAtDel, "ColAtDel")
        Me.ColAtDel.Image = CType(resources.GetObject("ColAtDel.Image"), System.Drawing.Image)
        Me.ColAtDel.Name = "ColAtDel"
        '
        'ColAtAll
        '
        resources.ApplyResources(Me.ColAtAll, "ColAtAll")
        Me.ColAtAll.Name = "ColAtAll"
        '
        'tspAuthor
        '
        resources.ApplyResources(Me.tspAuthor, "tspAuthor")
        Me.tspAuthor.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspAuthor.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspAuthor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAtAdd, Me.tsbAtDel})
        Me.tspAuthor.Name = "tspAuthor"
        '
        'tsbAtAdd
        '
        Me.tsbAtAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbAtAdd, "tsbAtAdd")
        Me.tsbAtAdd.Name = "tsbAtAdd"
        '
        'tsbAtDel
        '
        Me.tsbAtDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbAtDel, "tsbAtDel")
        Me.tsbAtDel.Name = "tsbAtDel"
        '
        'tabSubtitle
        '
        Me.tabSubtitle.Controls.Add(Me.dgvSubTitle)
        Me.tabSubtitle.Controls.Add(Me.tspSubTitle)
        resources.ApplyResources(Me.tabSubtitle, "tabSubtitle")
        Me.tabSubtitle.Name = "tabSubtitle"
        Me.tabSubtitle.UseVisualStyleBackColor = True
        '
        'dgvSubTitle
        '
        Me.dgvSubTitle.AllowUserToAddRows = False
        Me.dgvSubTitle.AllowUserToDeleteRows = False
        Me.dgvSubTitle.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubTitle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvSubTitle.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvSubTitle.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvSubTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubTitle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgvSubTitle, "dgvSubTitle")
        Me.dgvSubTitle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSubTitle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColStChk, Me.ColStName, Me.ColStEdit, Me.ColStDel, Me.ColStAll})
        Me.dgvSubTitle.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSubTitle.MultiSelect = False
        Me.dgvSubTitle.Name = "dgvSubTitle"
        Me.dgvSubTitle.RowHeadersVisible = False
        Me.dgvSubTitle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColStChk
        '
        Me.ColStChk.FalseValue = "False"
        resources.ApplyResources(Me.ColStChk, "ColStChk")
        Me.ColStChk.Name = "ColStChk"
        Me.ColStChk.TrueValue = "True"
        '
        'ColStName
        '
        Me.ColStName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColStName.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColStName, "ColStName")
        Me.ColStName.Name = "ColStName"
        Me.ColStName.ReadOnly = True
        '
        'ColStEdit
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = Nothing
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(2)
        Me.ColStEdit.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColStEdit, "ColStEdit")
        Me.ColStEdit.Image = CType(resources.GetObject("ColStEdit.Image"), System.Drawing.Image)
        Me.ColStEdit.Name = "ColStEdit"
        '
        'ColStDel
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = Nothing
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(2)
        Me.ColStDel.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ColStDel, "ColStDel")
        Me.ColStDel.Image = CType(resources.GetObject("ColStDel.Image"), System.Drawing.Image)
        Me.ColStDel.Name = "ColStDel"
        '
        'ColStAll
        '
        resources.ApplyResources(Me.ColStAll, "ColStAll")
        Me.ColStAll.Name = "ColStAll"
        '
        'tspSubTitle
        '
        resources.ApplyResources(Me.tspSubTitle, "tspSubTitle")
        Me.tspSubTitle.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspSubTitle.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspSubTitle.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbStAdd, Me.tsbStDel})
        Me.tspSubTitle.Name = "tspSubTitle"
        '
        'tsbStAdd
        '
        Me.tsbStAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbStAdd, "tsbStAdd")
        Me.tsbStAdd.Name = "tsbStAdd"
        '
        'tsbStDel
        '
        Me.tsbStDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbStDel, "tsbStDel")
        Me.tsbStDel.Name = "tsbStDel"
        '
        'tabISBN
        '
        Me.tabISBN.Controls.Add(Me.dgvISBN)
        Me.tabISBN.Controls.Add(Me.tspISBN)
        resources.ApplyResources(Me.tabISBN, "tabISBN")
        Me.tabISBN.Name = "tabISBN"
        Me.tabISBN.UseVisualStyleBackColor = True
        '
        'dgvISBN
        '
        Me.dgvISBN.AllowUserToAddRows = False
        Me.dgvISBN.AllowUserToDeleteRows = False
        Me.dgvISBN.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvISBN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvISBN.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvISBN.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvISBN.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvISBN.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.dgvISBN, "dgvISBN")
        Me.dgvISBN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvISBN.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColIsChk, Me.ColIsName, Me.ColIsType, Me.ColIsEdit, Me.ColIsDel, Me.ColIsAll})
        Me.dgvISBN.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvISBN.MultiSelect = False
        Me.dgvISBN.Name = "dgvISBN"
        Me.dgvISBN.RowHeadersVisible = False
        Me.dgvISBN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColIsChk
        '
        Me.ColIsChk.FalseValue = "False"
        resources.ApplyResources(Me.ColIsChk, "ColIsChk")
        Me.ColIsChk.Name = "ColIsChk"
        Me.ColIsChk.TrueValue = "True"
        '
        'ColIsName
        '
        Me.ColIsName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColIsName.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.ColIsName, "ColIsName")
        Me.ColIsName.Name = "ColIsName"
        Me.ColIsName.ReadOnly = True
        '
        'ColIsType
        '
        resources.ApplyResources(Me.ColIsType, "ColIsType")
        Me.ColIsType.Name = "ColIsType"
        Me.ColIsType.ReadOnly = True
        '
        'ColIsEdit
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = Nothing
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(2)
        Me.ColIsEdit.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.ColIsEdit, "ColIsEdit")
        Me.ColIsEdit.Image = CType(resources.GetObject("ColIsEdit.Image"), System.Drawing.Image)
        Me.ColIsEdit.Name = "ColIsEdit"
        '
        'ColIsDel
        '
        resources.ApplyResources(Me.ColIsDel, "ColIsDel")
        Me.ColIsDel.Image = CType(resources.GetObject("ColIsDel.Image"), System.Drawing.Image)
        Me.ColIsDel.Name = "ColIsDel"
        '
        'ColIsAll
        '
        resources.ApplyResources(Me.ColIsAll, "ColIsAll")
        Me.ColIsAll.Name = "ColIsAll"
        '
        'tspISBN
        '
        resources.ApplyResources(Me.tspISBN, "tspISBN")
        Me.tspISBN.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspISBN.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspISBN.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbIsAdd, Me.tsbIsDel})
        Me.tspISBN.Name = "tspISBN"
        '
        'tsbIsAdd
        '
        Me.tsbIsAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbIsAdd, "tsbIsAdd")
        Me.tsbIsAdd.Name = "tsbIsAdd"
        '
        'tsbIsDel
        '
        Me.tsbIsDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbIsDel, "tsbIsDel")
        Me.tsbIsDel.Name = "tsbIsDel"
        '
        'tabPublication
        '
        Me.tabPublication.Controls.Add(Me.dgvPublication)
        Me.tabPublication.Controls.Add(Me.tspPublication)
        resources.ApplyResources(Me.tabPublication, "tabPublication")
        Me.tabPublication.Name = "tabPublication"
        Me.tabPublication.UseVisualStyleBackColor = True
        '
        'dgvPublication
        '
        Me.dgvPublication.AllowUserToAddRows = False
        Me.dgvPublication.AllowUserToDeleteRows = False
        Me.dgvPublication.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPublication.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvPublication.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvPublication.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvPublication.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPublication.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.dgvPublication, "dgvPublication")
        Me.dgvPublication.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPublication.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPbChk, Me.ColPbName, Me.ColPbPublisher, Me.ColPbYear, Me.ColPbEdit, Me.ColPbDel, Me.ColPbAll})
        Me.dgvPublication.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvPublication.MultiSelect = False
        Me.dgvPublication.Name = "dgvPublication"
        Me.dgvPublication.RowHeadersVisible = False
        Me.dgvPublication.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColPbChk
        '
        Me.ColPbChk.FalseValue = "False"
        resources.ApplyResources(Me.ColPbChk, "ColPbChk")
        Me.ColPbChk.Name = "ColPbChk"
        Me.ColPbChk.TrueValue = "True"
        '
        'ColPbName
        '
        Me.ColPbName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPbName.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.ColPbName, "ColPbName")
        Me.ColPbName.Name = "ColPbName"
        Me.ColPbName.ReadOnly = True
        '
        'ColPbPublisher
        '
        Me.ColPbPublisher.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPbPublisher.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.ColPbPublisher, "ColPbPublisher")
        Me.ColPbPublisher.Name = "ColPbPublisher"
        Me.ColPbPublisher.ReadOnly = True
        '
        'ColPbYear
        '
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPbYear.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.ColPbYear, "ColPbYear")
        Me.ColPbYear.Name = "ColPbYear"
        Me.ColPbYear.ReadOnly = True
        '
        'ColPbEdit
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.NullValue = Nothing
        DataGridViewCellStyle21.Padding = New System.Windows.Forms.Padding(2)
        Me.ColPbEdit.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.ColPbEdit, "ColPbEdit")
        Me.ColPbEdit.Image = CType(resources.GetObject("ColPbEdit.Image"), System.Drawing.Image)
        Me.ColPbEdit.Name = "ColPbEdit"
        '
        'ColPbDel
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.NullValue = Nothing
        DataGridViewCellStyle22.Padding = New System.Windows.Forms.Padding(2)
        Me.ColPbDel.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.ColPbDel, "ColPbDel")
        Me.ColPbDel.Image = CType(resources.GetObject("ColPbDel.Image"), System.Drawing.Image)
        Me.ColPbDel.Name = "ColPbDel"
        '
        'ColPbAll
        '
        resources.ApplyResources(Me.ColPbAll, "ColPbAll")
        Me.ColPbAll.Name = "ColPbAll"
        '
        'tspPublication
        '
        resources.ApplyResources(Me.tspPublication, "tspPublication")
        Me.tspPublication.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspPublication.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspPublication.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPbAdd, Me.tsbPbDel})
        Me.tspPublication.Name = "tspPublication"
        '
        'tsbPbAdd
        '
        Me.tsbPbAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbPbAdd, "tsbPbAdd")
        Me.tsbPbAdd.Name = "tsbPbAdd"
        '
        'tsbPbDel
        '
        Me.tsbPbDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbPbDel, "tsbPbDel")
        Me.tsbPbDel.Name = "tsbPbDel"
        '
        'tabEdition
        '
        Me.tabEdition.Controls.Add(Me.dgvEdition)
        Me.tabEdition.Controls.Add(Me.tspEdition)
        resources.ApplyResources(Me.tabEdition, "tabEdition")
        Me.tabEdition.Name = "tabEdition"
        Me.tabEdition.UseVisualStyleBackColor = True
        '
        'dgvEdition
        '
        Me.dgvEdition.AllowUserToAddRows = False
        Me.dgvEdition.AllowUserToDeleteRows = False
        Me.dgvEdition.AllowUserToResizeRows = False
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEdition.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvEdition.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvEdition.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvEdition.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEdition.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.dgvEdition, "dgvEdition")
        Me.dgvEdition.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEdition.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColEdChk, Me.ColEdName, Me.ColEdEdit, Me.ColEdDel, Me.ColEdAll})
        Me.dgvEdition.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvEdition.MultiSelect = False
        Me.dgvEdition.Name = "dgvEdition"
        Me.dgvEdition.RowHeadersVisible = False
        Me.dgvEdition.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColEdChk
        '
        Me.ColEdChk.FalseValue = "False"
        resources.ApplyResources(Me.ColEdChk, "ColEdChk")
        Me.ColEdChk.Name = "ColEdChk"
        Me.ColEdChk.TrueValue = "True"
        '
        'ColEdName
        '
        Me.ColEdName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColEdName.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.ColEdName, "ColEdName")
        Me.ColEdName.Name = "ColEdName"
        Me.ColEdName.ReadOnly = True
        '
        'ColEdEdit
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.NullValue = Nothing
        DataGridViewCellStyle26.Padding = New System.Windows.Forms.Padding(2)
        Me.ColEdEdit.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.ColEdEdit, "ColEdEdit")
        Me.ColEdEdit.Image = CType(resources.GetObject("ColEdEdit.Image"), System.Drawing.Image)
        Me.ColEdEdit.Name = "ColEdEdit"
        '
        'ColEdDel
        '
        resources.ApplyResources(Me.ColEdDel, "ColEdDel")
        Me.ColEdDel.Image = CType(resources.GetObject("ColEdDel.Image"), System.Drawing.Image)
        Me.ColEdDel.Name = "ColEdDel"
        '
        'ColEdAll
        '
        resources.ApplyResources(Me.ColEdAll, "ColEdAll")
        Me.ColEdAll.Name = "ColEdAll"
        '
        'tspEdition
        '
        resources.ApplyResources(Me.tspEdition, "tspEdition")
        Me.tspEdition.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspEdition.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspEdition.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEdAdd, Me.tsbEdDel})
        Me.tspEdition.Name = "tspEdition"
        '
        'tsbEdAdd
        '
        Me.tsbEdAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbEdAdd, "tsbEdAdd")
        Me.tsbEdAdd.Name = "tsbEdAdd"
        '
        'tsbEdDel
        '
        Me.tsbEdDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbEdDel, "tsbEdDel")
        Me.tsbEdDel.Name = "tsbEdDel"
        '
        'tabSubject
        '
        Me.tabSubject.Controls.Add(Me.dgvSubject)
        Me.tabSubject.Controls.Add(Me.tspSubject)
        resources.ApplyResources(Me.tabSubject, "tabSubject")
        Me.tabSubject.Name = "tabSubject"
        Me.tabSubject.UseVisualStyleBackColor = True
        '
        'dgvSubject
        '
        Me.dgvSubject.AllowUserToAddRows = False
        Me.dgvSubject.AllowUserToDeleteRows = False
        Me.dgvSubject.AllowUserToResizeRows = False
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubject.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        Me.dgvSubject.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvSubject.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvSubject.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubject.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.dgvSubject, "dgvSubject")
        Me.dgvSubject.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSubject.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSjChk, Me.ColSjName, Me.ColSjSub, Me.ColSjTime, Me.ColSjGeo, Me.ColSjType, Me.ColSjEdit, Me.ColSjDel, Me.ColSjAll, Me.ColSjMARC})
        Me.dgvSubject.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSubject.MultiSelect = False
        Me.dgvSubject.Name = "dgvSubject"
        Me.dgvSubject.RowHeadersVisible = False
        Me.dgvSubject.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tspSubject
        '
        resources.ApplyResources(Me.tspSubject, "tspSubject")
        Me.tspSubject.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspSubject.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspSubject.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSjAdd, Me.tsbSjDel})
        Me.tspSubject.Name = "tspSubject"
        '
        'tsbSjAdd
        '
        Me.tsbSjAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbSjAdd, "tsbSjAdd")
        Me.tsbSjAdd.Name = "tsbSjAdd"
        '
        'tsbSjDel
        '
        Me.tsbSjDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbSjDel, "tsbSjDel")
        Me.tsbSjDel.Name = "tsbSjDel"
        '
        'tabPhysical
        '
        Me.tabPhysical.Controls.Add(Me.dgvPhysical)
        Me.tabPhysical.Controls.Add(Me.tspPhysical)
        resources.ApplyResources(Me.tabPhysical, "tabPhysical")
        Me.tabPhysical.Name = "tabPhysical"
        Me.tabPhysical.UseVisualStyleBackColor = True
        '
        'dgvPhysical
        '
        Me.dgvPhysical.AllowUserToAddRows = False
        Me.dgvPhysical.AllowUserToDeleteRows = False
        Me.dgvPhysical.AllowUserToResizeRows = False
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPhysical.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.dgvPhysical.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvPhysical.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvPhysical.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPhysical.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.dgvPhysical, "dgvPhysical")
        Me.dgvPhysical.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPhysical.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPhChk, Me.ColPhPage, Me.ColPhSize, Me.ColPhDetail, Me.ColPhEdit, Me.ColPhDel, Me.ColPhAll})
        Me.dgvPhysical.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvPhysical.MultiSelect = False
        Me.dgvPhysical.Name = "dgvPhysical"
        Me.dgvPhysical.RowHeadersVisible = False
        Me.dgvPhysical.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColPhChk
        '
        Me.ColPhChk.FalseValue = "False"
        resources.ApplyResources(Me.ColPhChk, "ColPhChk")
        Me.ColPhChk.Name = "ColPhChk"
        Me.ColPhChk.TrueValue = "True"
        '
        'ColPhPage
        '
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPhPage.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.ColPhPage, "ColPhPage")
        Me.ColPhPage.Name = "ColPhPage"
        Me.ColPhPage.ReadOnly = True
        '
        'ColPhSize
        '
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPhSize.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.ColPhSize, "ColPhSize")
        Me.ColPhSize.Name = "ColPhSize"
        Me.ColPhSize.ReadOnly = True
        '
        'ColPhDetail
        '
        Me.ColPhDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPhDetail.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.ColPhDetail, "ColPhDetail")
        Me.ColPhDetail.Name = "ColPhDetail"
        Me.ColPhDetail.ReadOnly = True
        '
        'ColPhEdit
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.NullValue = Nothing
        DataGridViewCellStyle34.Padding = New System.Windows.Forms.Padding(2)
        Me.ColPhEdit.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.ColPhEdit, "ColPhEdit")
        Me.ColPhEdit.Image = CType(resources.GetObject("ColPhEdit.Image"), System.Drawing.Image)
        Me.ColPhEdit.Name = "ColPhEdit"
        '
        'ColPhDel
        '
        resources.ApplyResources(Me.ColPhDel, "ColPhDel")
        Me.ColPhDel.Image = CType(resources.GetObject("ColPhDel.Image"), System.Drawing.Image)
        Me.ColPhDel.Name = "ColPhDel"
        '
        'ColPhAll
        '
        resources.ApplyResources(Me.ColPhAll, "ColPhAll")
        Me.ColPhAll.Name = "ColPhAll"
        '
        'tspPhysical
        '
        resources.ApplyResources(Me.tspPhysical, "tspPhysical")
        Me.tspPhysical.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspPhysical.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspPhysical.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPhAdd, Me.tsbPhDel})
        Me.tspPhysical.Name = "tspPhysical"
        '
        'tsbPhAdd
        '
        Me.tsbPhAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbPhAdd, "tsbPhAdd")
        Me.tsbPhAdd.Name = "tsbPhAdd"
        '
        'tsbPhDel
        '
        Me.tsbPhDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbPhDel, "tsbPhDel")
        Me.tsbPhDel.Name = "tsbPhDel"
        '
        'tabNote
        '
        Me.tabNote.Controls.Add(Me.dgvNote)
        Me.tabNote.Controls.Add(Me.tspNote)
        resources.ApplyResources(Me.tabNote, "tabNote")
        Me.tabNote.Name = "tabNote"
        Me.tabNote.UseVisualStyleBackColor = True
        '
        'dgvNote
        '
        Me.dgvNote.AllowUserToAddRows = False
        Me.dgvNote.AllowUserToDeleteRows = False
        Me.dgvNote.AllowUserToResizeRows = False
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNote.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvNote.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvNote.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNote.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.dgvNote, "dgvNote")
        Me.dgvNote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvNote.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNtChk, Me.ColNtName, Me.ColNtType, Me.ColNtEdit, Me.ColNtDel, Me.ColNtAll})
        Me.dgvNote.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvNote.MultiSelect = False
        Me.dgvNote.Name = "dgvNote"
        Me.dgvNote.RowHeadersVisible = False
        Me.dgvNote.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNtChk
        '
        Me.ColNtChk.FalseValue = "False"
        resources.ApplyResources(Me.ColNtChk, "ColNtChk")
        Me.ColNtChk.Name = "ColNtChk"
        Me.ColNtChk.TrueValue = "True"
        '
        'ColNtName
        '
        Me.ColNtName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNtName.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.ColNtName, "ColNtName")
        Me.ColNtName.Name = "ColNtName"
        Me.ColNtName.ReadOnly = True
        '
        'ColNtType
        '
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNtType.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.ColNtType, "ColNtType")
        Me.ColNtType.Name = "ColNtType"
        Me.ColNtType.ReadOnly = True
        '
        'ColNtEdit
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.NullValue = Nothing
        DataGridViewCellStyle39.Padding = New System.Windows.Forms.Padding(2)
        Me.ColNtEdit.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.ColNtEdit, "ColNtEdit")
        Me.ColNtEdit.Image = CType(resources.GetObject("ColNtEdit.Image"), System.Drawing.Image)
        Me.ColNtEdit.Name = "ColNtEdit"
        '
        'ColNtDel
        '
        resources.ApplyResources(Me.ColNtDel, "ColNtDel")
        Me.ColNtDel.Image = CType(resources.GetObject("ColNtDel.Image"), System.Drawing.Image)
        Me.ColNtDel.Name = "ColNtDel"
        '
        'ColNtAll
        '
        resources.ApplyResources(Me.ColNtAll, "ColNtAll")
        Me.ColNtAll.Name = "ColNtAll"
        '
        'tspNote
        '
        resources.ApplyResources(Me.tspNote, "tspNote")
        Me.tspNote.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspNote.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspNote.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNtAdd, Me.tsbNtDel})
        Me.tspNote.Name = "tspNote"
        '
        'tsbNtAdd
        '
        Me.tsbNtAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbNtAdd, "tsbNtAdd")
        Me.tsbNtAdd.Name = "tsbNtAdd"
        '
        'tsbNtDel
        '
        Me.tsbNtDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbNtDel, "tsbNtDel")
        Me.tsbNtDel.Name = "tsbNtDel"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSuccess, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'ColSjChk
        '
        Me.ColSjChk.FalseValue = "False"
        resources.ApplyResources(Me.ColSjChk, "ColSjChk")
        Me.ColSjChk.Name = "ColSjChk"
        Me.ColSjChk.TrueValue = "True"
        '
        'ColSjName
        '
        Me.ColSjName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjName.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Me.ColSjName, "ColSjName")
        Me.ColSjName.Name = "ColSjName"
        Me.ColSjName.ReadOnly = True
        '
        'ColSjSub
        '
        Me.ColSjSub.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjSub.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.ColSjSub, "ColSjSub")
        Me.ColSjSub.Name = "ColSjSub"
        Me.ColSjSub.ReadOnly = True
        '
        'ColSjTime
        '
        Me.ColSjTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjTime.DefaultCellStyle = DataGridViewCellStyle42
        resources.ApplyResources(Me.ColSjTime, "ColSjTime")
        Me.ColSjTime.Name = "ColSjTime"
        Me.ColSjTime.ReadOnly = True
        '
        'ColSjGeo
        '
        Me.ColSjGeo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjGeo.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(Me.ColSjGeo, "ColSjGeo")
        Me.ColSjGeo.Name = "ColSjGeo"
        Me.ColSjGeo.ReadOnly = True
        '
        'ColSjType
        '
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjType.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(Me.ColSjType, "ColSjType")
        Me.ColSjType.Name = "ColSjType"
        Me.ColSjType.ReadOnly = True
        '
        'ColSjEdit
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle45.NullValue = Nothing
        DataGridViewCellStyle45.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSjEdit.DefaultCellStyle = DataGridViewCellStyle45
        resources.ApplyResources(Me.ColSjEdit, "ColSjEdit")
        Me.ColSjEdit.Image = CType(resources.GetObject("ColSjEdit.Image"), System.Drawing.Image)
        Me.ColSjEdit.Name = "ColSjEdit"
        '
        'ColSjDel
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle46.NullValue = Nothing
        DataGridViewCellStyle46.Padding = New System.Windows.Forms.Padding(2)
        Me.ColSjDel.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(Me.ColSjDel, "ColSjDel")
        Me.ColSjDel.Image = CType(resources.GetObject("ColSjDel.Image"), System.Drawing.Image)
        Me.ColSjDel.Name = "ColSjDel"
        '
        'ColSjAll
        '
        resources.ApplyResources(Me.ColSjAll, "ColSjAll")
        Me.ColSjAll.Name = "ColSjAll"
        '
        'ColSjMARC
        '
        Me.ColSjMARC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColSjMARC, "ColSjMARC")
        Me.ColSjMARC.Name = "ColSjMARC"
        '
        'FrmNonMarc
        '
        resources.ApplyResources(Me, "$this")
        Me.MinimizeBox = False
        Me.Name = "FrmNonMarc"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabAuthor.ResumeLayout(False)
        Me.tabAuthor.PerformLayout()
        CType(Me.dgvAuthor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspAuthor.ResumeLayout(False)
        Me.tspAuthor.PerformLayout()
        Me.tabSubtitle.ResumeLayout(False)
        Me.tabSubtitle.PerformLayout()
        CType(Me.dgvSubTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspSubTitle.ResumeLayout(False)
        Me.tspSubTitle.PerformLayout()
        Me.tabISBN.ResumeLayout(False)
        Me.tabISBN.PerformLayout()
        CType(Me.dgvISBN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspISBN.ResumeLayout(False)
        Me.tspISBN.PerformLayout()
        Me.tabPublication.ResumeLayout(False)
        Me.tabPublication.PerformLayout()
        CType(Me.dgvPublication, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspPublication.ResumeLayout(False)
        Me.tspPublication.PerformLayout()
        Me.tabEdition.ResumeLayout(False)
        Me.tabEdition.PerformLayout()
        CType(Me.dgvEdition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspEdition.ResumeLayout(False)
        Me.tspEdition.PerformLayout()
        Me.tabSubject.ResumeLayout(False)
        Me.tabSubject.PerformLayout()
        CType(Me.dgvSubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspSubject.ResumeLayout(False)
        Me.tspSubject.PerformLayout()
        Me.tabPhysical.ResumeLayout(False)
        Me.tabPhysical.PerformLayout()
        CType(Me.dgvPhysical, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspPhysical.ResumeLayout(False)
        Me.tspPhysical.PerformLayout()
        Me.tabNote.ResumeLayout(False)
        Me.tabNote.PerformLayout()
        CType(Me.dgvNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspNote.ResumeLayout(False)
        Me.tspNote.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
