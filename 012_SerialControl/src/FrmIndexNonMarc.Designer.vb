<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIndexNonMarc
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIndexNonMarc))
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkStAll = New System.Windows.Forms.CheckBox()
        Me.dgvSubTitle = New System.Windows.Forms.DataGridView()
        Me.ColStChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColStName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColStDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColStAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspSubTitle = New System.Windows.Forms.ToolStrip()
        Me.tsbStAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbStDel = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkSjAll = New System.Windows.Forms.CheckBox()
        Me.dgvSubject = New System.Windows.Forms.DataGridView()
        Me.ColSjChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSjName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjSub = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjGeo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSjEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSjDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColSjAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspSubject = New System.Windows.Forms.ToolStrip()
        Me.tsbSjAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbSjDel = New System.Windows.Forms.ToolStripButton()
        Me.chkNtAll = New System.Windows.Forms.CheckBox()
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSubTitle = New System.Windows.Forms.TextBox()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.cmbAuthorType = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkSwap = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.cmbMatType = New System.Windows.Forms.ComboBox()
        Me.ptbSubTitle = New System.Windows.Forms.PictureBox()
        Me.ptbTitle = New System.Windows.Forms.PictureBox()
        Me.ptbAuthor = New System.Windows.Forms.PictureBox()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabAuthor = New System.Windows.Forms.TabPage()
        Me.chkAtAll = New System.Windows.Forms.CheckBox()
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
        Me.tabSubject = New System.Windows.Forms.TabPage()
        Me.tabNote = New System.Windows.Forms.TabPage()
        Me.bgwAutoComplete = New System.ComponentModel.BackgroundWorker()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvSubTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspSubTitle.SuspendLayout()
        CType(Me.dgvSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspSubject.SuspendLayout()
        CType(Me.dgvNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspNote.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ptbSubTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbAuthor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabAuthor.SuspendLayout()
        CType(Me.dgvAuthor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspAuthor.SuspendLayout()
        Me.tabSubtitle.SuspendLayout()
        Me.tabSubject.SuspendLayout()
        Me.tabNote.SuspendLayout()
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtTitle
        '
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.Name = "txtTitle"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'chkStAll
        '
        resources.ApplyResources(Me.chkStAll, "chkStAll")
        Me.chkStAll.Name = "chkStAll"
        Me.chkStAll.UseVisualStyleBackColor = True
        '
        'dgvSubTitle
        '
        Me.dgvSubTitle.AllowUserToAddRows = False
        Me.dgvSubTitle.AllowUserToDeleteRows = False
        Me.dgvSubTitle.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubTitle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSubTitle.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvSubTitle.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvSubTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubTitle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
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
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColStName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColStName, "ColStName")
        Me.ColStName.Name = "ColStName"
        Me.ColStName.ReadOnly = True
        '
        'ColStEdit
        '
        resources.ApplyResources(Me.ColStEdit, "ColStEdit")
        Me.ColStEdit.Name = "ColStEdit"
        '
        'ColStDel
        '
        resources.ApplyResources(Me.ColStDel, "ColStDel")
        Me.ColStDel.Name = "ColStDel"
        '
        'ColStAll
        '
        resources.ApplyResources(Me.ColStAll, "ColStAll")
        Me.ColStAll.Name = "ColStAll"
        '
        'tspSubTitle
        '
        Me.tspSubTitle.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspSubTitle.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspSubTitle.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbStAdd, Me.tsbStDel})
        resources.ApplyResources(Me.tspSubTitle, "tspSubTitle")
        Me.tspSubTitle.Name = "tspSubTitle"
        '
        'tsbStAdd
        '
        Me.tsbStAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStAdd.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.tsbStAdd, "tsbStAdd")
        Me.tsbStAdd.Name = "tsbStAdd"
        '
        'tsbStDel
        '
        Me.tsbStDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbStDel, "tsbStDel")
        Me.tsbStDel.Image = My.Resources.Resources.Delete24x24
        Me.tsbStDel.Name = "tsbStDel"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'chkSjAll
        '
        resources.ApplyResources(Me.chkSjAll, "chkSjAll")
        Me.chkSjAll.Name = "chkSjAll"
        Me.chkSjAll.UseVisualStyleBackColor = True
        '
        'dgvSubject
        '
        Me.dgvSubject.AllowUserToAddRows = False
        Me.dgvSubject.AllowUserToDeleteRows = False
        Me.dgvSubject.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubject.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSubject.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvSubject.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvSubject.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubject.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgvSubject, "dgvSubject")
        Me.dgvSubject.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSubject.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSjChk, Me.ColSjName, Me.ColSjSub, Me.ColSjTime, Me.ColSjGeo, Me.ColSjType, Me.ColSjEdit, Me.ColSjDel, Me.ColSjAll})
        Me.dgvSubject.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSubject.MultiSelect = False
        Me.dgvSubject.Name = "dgvSubject"
        Me.dgvSubject.RowHeadersVisible = False
        Me.dgvSubject.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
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
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjName.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColSjName, "ColSjName")
        Me.ColSjName.Name = "ColSjName"
        Me.ColSjName.ReadOnly = True
        '
        'ColSjSub
        '
        Me.ColSjSub.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjSub.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColSjSub, "ColSjSub")
        Me.ColSjSub.Name = "ColSjSub"
        Me.ColSjSub.ReadOnly = True
        '
        'ColSjTime
        '
        Me.ColSjTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjTime.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColSjTime, "ColSjTime")
        Me.ColSjTime.Name = "ColSjTime"
        Me.ColSjTime.ReadOnly = True
        '
        'ColSjGeo
        '
        Me.ColSjGeo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjGeo.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColSjGeo, "ColSjGeo")
        Me.ColSjGeo.Name = "ColSjGeo"
        Me.ColSjGeo.ReadOnly = True
        '
        'ColSjType
        '
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSjType.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColSjType, "ColSjType")
        Me.ColSjType.Name = "ColSjType"
        Me.ColSjType.ReadOnly = True
        '
        'ColSjEdit
        '
        resources.ApplyResources(Me.ColSjEdit, "ColSjEdit")
        Me.ColSjEdit.Name = "ColSjEdit"
        '
        'ColSjDel
        '
        resources.ApplyResources(Me.ColSjDel, "ColSjDel")
        Me.ColSjDel.Name = "ColSjDel"
        '
        'ColSjAll
        '
        resources.ApplyResources(Me.ColSjAll, "ColSjAll")
        Me.ColSjAll.Name = "ColSjAll"
        '
        'tspSubject
        '
        Me.tspSubject.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspSubject.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspSubject.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSjAdd, Me.tsbSjDel})
        resources.ApplyResources(Me.tspSubject, "tspSubject")
        Me.tspSubject.Name = "tspSubject"
        '
        'tsbSjAdd
        '
        Me.tsbSjAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSjAdd.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.tsbSjAdd, "tsbSjAdd")
        Me.tsbSjAdd.Name = "tsbSjAdd"
        '
        'tsbSjDel
        '
        Me.tsbSjDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbSjDel, "tsbSjDel")
        Me.tsbSjDel.Image = My.Resources.Resources.Delete24x24
        Me.tsbSjDel.Name = "tsbSjDel"
        '
        'chkNtAll
        '
        resources.ApplyResources(Me.chkNtAll, "chkNtAll")
        Me.chkNtAll.Name = "chkNtAll"
        Me.chkNtAll.UseVisualStyleBackColor = True
        '
        'dgvNote
        '
        Me.dgvNote.AllowUserToAddRows = False
        Me.dgvNote.AllowUserToDeleteRows = False
        Me.dgvNote.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNote.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvNote.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvNote.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNote.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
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
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNtName.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ColNtName, "ColNtName")
        Me.ColNtName.Name = "ColNtName"
        Me.ColNtName.ReadOnly = True
        '
        'ColNtType
        '
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNtType.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.ColNtType, "ColNtType")
        Me.ColNtType.Name = "ColNtType"
        Me.ColNtType.ReadOnly = True
        '
        'ColNtEdit
        '
        resources.ApplyResources(Me.ColNtEdit, "ColNtEdit")
        Me.ColNtEdit.Name = "ColNtEdit"
        '
        'ColNtDel
        '
        resources.ApplyResources(Me.ColNtDel, "ColNtDel")
        Me.ColNtDel.Name = "ColNtDel"
        '
        'ColNtAll
        '
        resources.ApplyResources(Me.ColNtAll, "ColNtAll")
        Me.ColNtAll.Name = "ColNtAll"
        '
        'tspNote
        '
        Me.tspNote.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspNote.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspNote.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNtAdd, Me.tsbNtDel})
        resources.ApplyResources(Me.tspNote, "tspNote")
        Me.tspNote.Name = "tspNote"
        '
        'tsbNtAdd
        '
        Me.tsbNtAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNtAdd, "tsbNtAdd")
        Me.tsbNtAdd.Name = "tsbNtAdd"
        '
        'tsbNtDel
        '
        Me.tsbNtDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNtDel, "tsbNtDel")
        Me.tsbNtDel.Name = "tsbNtDel"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSubTitle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAuthor, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbAuthorType, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkSwap, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbLanguage, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbMatType, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ptbSubTitle, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ptbTitle, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ptbAuthor, 3, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtSubTitle
        '
        resources.ApplyResources(Me.txtSubTitle, "txtSubTitle")
        Me.txtSubTitle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSubTitle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtSubTitle, 2)
        Me.txtSubTitle.Name = "txtSubTitle"
        '
        'txtAuthor
        '
        resources.ApplyResources(Me.txtAuthor, "txtAuthor")
        Me.txtAuthor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtAuthor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtAuthor.Name = "txtAuthor"
        '
        'cmbAuthorType
        '
        Me.cmbAuthorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuthorType.FormattingEnabled = True
        Me.cmbAuthorType.Items.AddRange(New Object() {resources.GetString("cmbAuthorType.Items"), resources.GetString("cmbAuthorType.Items1"), resources.GetString("cmbAuthorType.Items2"), resources.GetString("cmbAuthorType.Items3")})
        resources.ApplyResources(Me.cmbAuthorType, "cmbAuthorType")
        Me.cmbAuthorType.Name = "cmbAuthorType"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'chkSwap
        '
        resources.ApplyResources(Me.chkSwap, "chkSwap")
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkSwap, 3)
        Me.chkSwap.Name = "chkSwap"
        Me.chkSwap.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Items.AddRange(New Object() {resources.GetString("cmbLanguage.Items"), resources.GetString("cmbLanguage.Items1"), resources.GetString("cmbLanguage.Items2"), resources.GetString("cmbLanguage.Items3")})
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.cmbLanguage.Name = "cmbLanguage"
        '
        'cmbMatType
        '
        Me.cmbMatType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbMatType, "cmbMatType")
        Me.cmbMatType.FormattingEnabled = True
        Me.cmbMatType.Items.AddRange(New Object() {resources.GetString("cmbMatType.Items"), resources.GetString("cmbMatType.Items1"), resources.GetString("cmbMatType.Items2"), resources.GetString("cmbMatType.Items3"), resources.GetString("cmbMatType.Items4"), resources.GetString("cmbMatType.Items5"), resources.GetString("cmbMatType.Items6")})
        Me.cmbMatType.Name = "cmbMatType"
        '
        'ptbSubTitle
        '
        Me.ptbSubTitle.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ptbSubTitle, "ptbSubTitle")
        Me.ptbSubTitle.Image = My.Resources.Resources.loading_snake
        Me.ptbSubTitle.Name = "ptbSubTitle"
        Me.ptbSubTitle.TabStop = False
        '
        'ptbTitle
        '
        Me.ptbTitle.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ptbTitle, "ptbTitle")
        Me.ptbTitle.Image = My.Resources.Resources.loading_snake
        Me.ptbTitle.Name = "ptbTitle"
        Me.ptbTitle.TabStop = False
        '
        'ptbAuthor
        '
        Me.ptbAuthor.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ptbAuthor, "ptbAuthor")
        Me.ptbAuthor.Image = My.Resources.Resources.loading_snake
        Me.ptbAuthor.Name = "ptbAuthor"
        Me.ptbAuthor.TabStop = False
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.btnSuccess)
        Me.Panel1.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabAuthor)
        Me.TabControl1.Controls.Add(Me.tabSubtitle)
        Me.TabControl1.Controls.Add(Me.tabSubject)
        Me.TabControl1.Controls.Add(Me.tabNote)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        '
        'tabAuthor
        '
        Me.tabAuthor.Controls.Add(Me.chkAtAll)
        Me.tabAuthor.Controls.Add(Me.dgvAuthor)
        Me.tabAuthor.Controls.Add(Me.tspAuthor)
        resources.ApplyResources(Me.tabAuthor, "tabAuthor")
        Me.tabAuthor.Name = "tabAuthor"
        Me.tabAuthor.UseVisualStyleBackColor = True
        '
        'chkAtAll
        '
        resources.ApplyResources(Me.chkAtAll, "chkAtAll")
        Me.chkAtAll.Name = "chkAtAll"
        Me.chkAtAll.UseVisualStyleBackColor = True
        '
        'dgvAuthor
        '
        Me.dgvAuthor.AllowUserToAddRows = False
        Me.dgvAuthor.AllowUserToDeleteRows = False
        Me.dgvAuthor.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAuthor.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvAuthor.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvAuthor.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvAuthor.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAuthor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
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
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAtName.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.ColAtName, "ColAtName")
        Me.ColAtName.Name = "ColAtName"
        Me.ColAtName.ReadOnly = True
        '
        'ColAtType
        '
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAtType.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.ColAtType, "ColAtType")
        Me.ColAtType.Name = "ColAtType"
        Me.ColAtType.ReadOnly = True
        '
        'ColAtEdit
        '
        resources.ApplyResources(Me.ColAtEdit, "ColAtEdit")
        Me.ColAtEdit.Name = "ColAtEdit"
        '
        'ColAtDel
        '
        resources.ApplyResources(Me.ColAtDel, "ColAtDel")
        Me.ColAtDel.Name = "ColAtDel"
        '
        'ColAtAll
        '
        resources.ApplyResources(Me.ColAtAll, "ColAtAll")
        Me.ColAtAll.Name = "ColAtAll"
        '
        'tspAuthor
        '
        Me.tspAuthor.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspAuthor.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspAuthor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAtAdd, Me.tsbAtDel})
        resources.ApplyResources(Me.tspAuthor, "tspAuthor")
        Me.tspAuthor.Name = "tspAuthor"
        '
        'tsbAtAdd
        '
        Me.tsbAtAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAtAdd.Image = My.Resources.Resources.Add24x24
        resources.ApplyResources(Me.tsbAtAdd, "tsbAtAdd")
        Me.tsbAtAdd.Name = "tsbAtAdd"
        '
        'tsbAtDel
        '
        Me.tsbAtDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbAtDel, "tsbAtDel")
        Me.tsbAtDel.Image = My.Resources.Resources.Delete24x24
        Me.tsbAtDel.Name = "tsbAtDel"
        '
        'tabSubtitle
        '
        Me.tabSubtitle.Controls.Add(Me.chkStAll)
        Me.tabSubtitle.Controls.Add(Me.dgvSubTitle)
        Me.tabSubtitle.Controls.Add(Me.tspSubTitle)
        resources.ApplyResources(Me.tabSubtitle, "tabSubtitle")
        Me.tabSubtitle.Name = "tabSubtitle"
        Me.tabSubtitle.UseVisualStyleBackColor = True
        '
        'tabSubject
        '
        Me.tabSubject.Controls.Add(Me.chkSjAll)
        Me.tabSubject.Controls.Add(Me.dgvSubject)
        Me.tabSubject.Controls.Add(Me.tspSubject)
        resources.ApplyResources(Me.tabSubject, "tabSubject")
        Me.tabSubject.Name = "tabSubject"
        Me.tabSubject.UseVisualStyleBackColor = True
        '
        'tabNote
        '
        Me.tabNote.Controls.Add(Me.chkNtAll)
        Me.tabNote.Controls.Add(Me.dgvNote)
        Me.tabNote.Controls.Add(Me.tspNote)
        resources.ApplyResources(Me.tabNote, "tabNote")
        Me.tabNote.Name = "tabNote"
        Me.tabNote.UseVisualStyleBackColor = True
        '
        'bgwAutoComplete
        '
        Me.bgwAutoComplete.WorkerReportsProgress = True
        Me.bgwAutoComplete.WorkerSupportsCancellation = True
        '
        'FrmIndexNonMarc
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmIndexNonMarc"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvSubTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspSubTitle.ResumeLayout(False)
        Me.tspSubTitle.PerformLayout()
        CType(Me.dgvSubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspSubject.ResumeLayout(False)
        Me.tspSubject.PerformLayout()
        CType(Me.dgvNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspNote.ResumeLayout(False)
        Me.tspNote.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.ptbSubTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbAuthor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabAuthor.ResumeLayout(False)
        Me.tabAuthor.PerformLayout()
        CType(Me.dgvAuthor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspAuthor.ResumeLayout(False)
        Me.tspAuthor.PerformLayout()
        Me.tabSubtitle.ResumeLayout(False)
        Me.tabSubtitle.PerformLayout()
        Me.tabSubject.ResumeLayout(False)
        Me.tabSubject.PerformLayout()
        Me.tabNote.ResumeLayout(False)
        Me.tabNote.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tspSubTitle As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbStAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvSubTitle As System.Windows.Forms.DataGridView
    Friend WithEvents chkStAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkSjAll As System.Windows.Forms.CheckBox
    Friend WithEvents dgvSubject As System.Windows.Forms.DataGridView
    Friend WithEvents tspSubject As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSjAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSjDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkNtAll As System.Windows.Forms.CheckBox
    Friend WithEvents dgvNote As System.Windows.Forms.DataGridView
    Friend WithEvents tspNote As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNtAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNtDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabSubtitle As System.Windows.Forms.TabPage
    Friend WithEvents tabSubject As System.Windows.Forms.TabPage
    Friend WithEvents tabNote As System.Windows.Forms.TabPage
    Friend WithEvents ColStChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColStName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColStDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColStAll As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tabAuthor As System.Windows.Forms.TabPage
    Friend WithEvents txtSubTitle As System.Windows.Forms.TextBox
    Friend WithEvents chkAtAll As System.Windows.Forms.CheckBox
    Friend WithEvents dgvAuthor As System.Windows.Forms.DataGridView
    Friend WithEvents tspAuthor As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAtAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAtDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbMatType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ColNtChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNtName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNtType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNtEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColNtDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColNtAll As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAtChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColAtName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAtType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAtEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAtDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAtAll As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents cmbAuthorType As System.Windows.Forms.ComboBox
    Friend WithEvents chkSwap As System.Windows.Forms.CheckBox
    Friend WithEvents ColSjChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColSjName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjSub As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjGeo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSjDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSjAll As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bgwAutoComplete As System.ComponentModel.BackgroundWorker
    Friend WithEvents ptbTitle As System.Windows.Forms.PictureBox
    Friend WithEvents ptbSubTitle As System.Windows.Forms.PictureBox
    Friend WithEvents ptbAuthor As System.Windows.Forms.PictureBox

End Class
