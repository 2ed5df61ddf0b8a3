<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmZ39Server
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmZ39Server))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbpSetting = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkOPAC = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtIPAddr = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.nudTimeOut = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.txtDBName = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboView = New System.Windows.Forms.ComboBox()
        Me.cboQuery = New System.Windows.Forms.ComboBox()
        Me.cboDisplay = New System.Windows.Forms.ComboBox()
        Me.cboScheme = New System.Windows.Forms.ComboBox()
        Me.tbpSearch = New System.Windows.Forms.TabPage()
        Me.dgvAttribute = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbDel = New System.Windows.Forms.ToolStripButton()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbpSetting.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nudTimeOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tbpSearch.SuspendLayout()
        CType(Me.dgvAttribute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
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
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSuccess)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSuccess
        '
        resources.ApplyResources(Me.btnSuccess, "btnSuccess")
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpSetting)
        Me.TabControl1.Controls.Add(Me.tbpSearch)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tbpSetting
        '
        Me.tbpSetting.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpSetting.Controls.Add(Me.TableLayoutPanel3)
        Me.tbpSetting.Controls.Add(Me.TableLayoutPanel2)
        Me.tbpSetting.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.tbpSetting, "tbpSetting")
        Me.tbpSetting.Name = "tbpSetting"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.chkOPAC, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPort, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPass, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtIPAddr, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'chkOPAC
        '
        resources.ApplyResources(Me.chkOPAC, "chkOPAC")
        Me.TableLayoutPanel3.SetColumnSpan(Me.chkOPAC, 2)
        Me.chkOPAC.Name = "chkOPAC"
        Me.chkOPAC.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtPort
        '
        resources.ApplyResources(Me.txtPort, "txtPort")
        Me.txtPort.Name = "txtPort"
        '
        'txtPass
        '
        resources.ApplyResources(Me.txtPass, "txtPass")
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtPass, 2)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.UseSystemPasswordChar = True
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtIPAddr
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtIPAddr, 2)
        resources.ApplyResources(Me.txtIPAddr, "txtIPAddr")
        Me.txtIPAddr.Name = "txtIPAddr"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label23, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtUser, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.nudTimeOut, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtServer, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtDBName, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtUser
        '
        resources.ApplyResources(Me.txtUser, "txtUser")
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtUser, 3)
        Me.txtUser.Name = "txtUser"
        '
        'nudTimeOut
        '
        resources.ApplyResources(Me.nudTimeOut, "nudTimeOut")
        Me.nudTimeOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTimeOut.Name = "nudTimeOut"
        Me.nudTimeOut.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'txtServer
        '
        resources.ApplyResources(Me.txtServer, "txtServer")
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtServer, 3)
        Me.txtServer.Name = "txtServer"
        '
        'txtDBName
        '
        resources.ApplyResources(Me.txtDBName, "txtDBName")
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtDBName, 3)
        Me.txtDBName.Name = "txtDBName"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboView, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboQuery, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboDisplay, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboScheme, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cboView
        '
        resources.ApplyResources(Me.cboView, "cboView")
        Me.cboView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboView.DropDownWidth = 420
        Me.cboView.FormattingEnabled = True
        Me.cboView.Items.AddRange(New Object() {resources.GetString("cboView.Items"), resources.GetString("cboView.Items1"), resources.GetString("cboView.Items2"), resources.GetString("cboView.Items3"), resources.GetString("cboView.Items4"), resources.GetString("cboView.Items5"), resources.GetString("cboView.Items6")})
        Me.cboView.Name = "cboView"
        '
        'cboQuery
        '
        Me.cboQuery.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboQuery.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboQuery, "cboQuery")
        Me.cboQuery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuery.FormattingEnabled = True
        Me.cboQuery.Items.AddRange(New Object() {resources.GetString("cboQuery.Items"), resources.GetString("cboQuery.Items1"), resources.GetString("cboQuery.Items2"), resources.GetString("cboQuery.Items3"), resources.GetString("cboQuery.Items4"), resources.GetString("cboQuery.Items5"), resources.GetString("cboQuery.Items6"), resources.GetString("cboQuery.Items7"), resources.GetString("cboQuery.Items8"), resources.GetString("cboQuery.Items9"), resources.GetString("cboQuery.Items10"), resources.GetString("cboQuery.Items11"), resources.GetString("cboQuery.Items12"), resources.GetString("cboQuery.Items13"), resources.GetString("cboQuery.Items14"), resources.GetString("cboQuery.Items15"), resources.GetString("cboQuery.Items16"), resources.GetString("cboQuery.Items17"), resources.GetString("cboQuery.Items18"), resources.GetString("cboQuery.Items19"), resources.GetString("cboQuery.Items20"), resources.GetString("cboQuery.Items21"), resources.GetString("cboQuery.Items22"), resources.GetString("cboQuery.Items23"), resources.GetString("cboQuery.Items24"), resources.GetString("cboQuery.Items25"), resources.GetString("cboQuery.Items26"), resources.GetString("cboQuery.Items27"), resources.GetString("cboQuery.Items28"), resources.GetString("cboQuery.Items29"), resources.GetString("cboQuery.Items30"), resources.GetString("cboQuery.Items31"), resources.GetString("cboQuery.Items32"), resources.GetString("cboQuery.Items33"), resources.GetString("cboQuery.Items34"), resources.GetString("cboQuery.Items35"), resources.GetString("cboQuery.Items36"), resources.GetString("cboQuery.Items37"), resources.GetString("cboQuery.Items38"), resources.GetString("cboQuery.Items39"), resources.GetString("cboQuery.Items40")})
        Me.cboQuery.Name = "cboQuery"
        '
        'cboDisplay
        '
        Me.cboDisplay.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDisplay.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboDisplay, "cboDisplay")
        Me.cboDisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDisplay.FormattingEnabled = True
        Me.cboDisplay.Items.AddRange(New Object() {resources.GetString("cboDisplay.Items"), resources.GetString("cboDisplay.Items1"), resources.GetString("cboDisplay.Items2"), resources.GetString("cboDisplay.Items3"), resources.GetString("cboDisplay.Items4"), resources.GetString("cboDisplay.Items5"), resources.GetString("cboDisplay.Items6"), resources.GetString("cboDisplay.Items7"), resources.GetString("cboDisplay.Items8"), resources.GetString("cboDisplay.Items9"), resources.GetString("cboDisplay.Items10"), resources.GetString("cboDisplay.Items11"), resources.GetString("cboDisplay.Items12"), resources.GetString("cboDisplay.Items13"), resources.GetString("cboDisplay.Items14"), resources.GetString("cboDisplay.Items15"), resources.GetString("cboDisplay.Items16"), resources.GetString("cboDisplay.Items17"), resources.GetString("cboDisplay.Items18"), resources.GetString("cboDisplay.Items19"), resources.GetString("cboDisplay.Items20"), resources.GetString("cboDisplay.Items21"), resources.GetString("cboDisplay.Items22"), resources.GetString("cboDisplay.Items23"), resources.GetString("cboDisplay.Items24"), resources.GetString("cboDisplay.Items25"), resources.GetString("cboDisplay.Items26"), resources.GetString("cboDisplay.Items27"), resources.GetString("cboDisplay.Items28"), resources.GetString("cboDisplay.Items29"), resources.GetString("cboDisplay.Items30"), resources.GetString("cboDisplay.Items31"), resources.GetString("cboDisplay.Items32"), resources.GetString("cboDisplay.Items33"), resources.GetString("cboDisplay.Items34"), resources.GetString("cboDisplay.Items35"), resources.GetString("cboDisplay.Items36"), resources.GetString("cboDisplay.Items37"), resources.GetString("cboDisplay.Items38"), resources.GetString("cboDisplay.Items39"), resources.GetString("cboDisplay.Items40")})
        Me.cboDisplay.Name = "cboDisplay"
        '
        'cboScheme
        '
        Me.cboScheme.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboScheme.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboScheme, "cboScheme")
        Me.cboScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScheme.FormattingEnabled = True
        Me.cboScheme.Items.AddRange(New Object() {resources.GetString("cboScheme.Items"), resources.GetString("cboScheme.Items1"), resources.GetString("cboScheme.Items2"), resources.GetString("cboScheme.Items3"), resources.GetString("cboScheme.Items4"), resources.GetString("cboScheme.Items5"), resources.GetString("cboScheme.Items6"), resources.GetString("cboScheme.Items7"), resources.GetString("cboScheme.Items8"), resources.GetString("cboScheme.Items9"), resources.GetString("cboScheme.Items10"), resources.GetString("cboScheme.Items11"), resources.GetString("cboScheme.Items12"), resources.GetString("cboScheme.Items13"), resources.GetString("cboScheme.Items14"), resources.GetString("cboScheme.Items15"), resources.GetString("cboScheme.Items16"), resources.GetString("cboScheme.Items17"), resources.GetString("cboScheme.Items18"), resources.GetString("cboScheme.Items19"), resources.GetString("cboScheme.Items20"), resources.GetString("cboScheme.Items21"), resources.GetString("cboScheme.Items22"), resources.GetString("cboScheme.Items23"), resources.GetString("cboScheme.Items24"), resources.GetString("cboScheme.Items25"), resources.GetString("cboScheme.Items26"), resources.GetString("cboScheme.Items27"), resources.GetString("cboScheme.Items28"), resources.GetString("cboScheme.Items29"), resources.GetString("cboScheme.Items30"), resources.GetString("cboScheme.Items31"), resources.GetString("cboScheme.Items32"), resources.GetString("cboScheme.Items33"), resources.GetString("cboScheme.Items34"), resources.GetString("cboScheme.Items35"), resources.GetString("cboScheme.Items36"), resources.GetString("cboScheme.Items37"), resources.GetString("cboScheme.Items38"), resources.GetString("cboScheme.Items39"), resources.GetString("cboScheme.Items40")})
        Me.cboScheme.Name = "cboScheme"
        '
        'tbpSearch
        '
        Me.tbpSearch.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpSearch.Controls.Add(Me.dgvAttribute)
        Me.tbpSearch.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.tbpSearch, "tbpSearch")
        Me.tbpSearch.Name = "tbpSearch"
        '
        'dgvAttribute
        '
        Me.dgvAttribute.AllowUserToAddRows = False
        Me.dgvAttribute.AllowUserToDeleteRows = False
        Me.dgvAttribute.AllowUserToOrderColumns = True
        Me.dgvAttribute.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAttribute.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAttribute.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAttribute.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvAttribute.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttribute.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColType, Me.ColValue, Me.ColEdit, Me.ColDel, Me.ColID})
        resources.ApplyResources(Me.dgvAttribute, "dgvAttribute")
        Me.dgvAttribute.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvAttribute.MultiSelect = False
        Me.dgvAttribute.Name = "dgvAttribute"
        Me.dgvAttribute.RowHeadersVisible = False
        Me.dgvAttribute.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbDel})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbAdd
        '
        Me.tsbAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAdd.Image = My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbAdd, "tsbAdd")
        Me.tsbAdd.Name = "tsbAdd"
        '
        'tsbDel
        '
        resources.ApplyResources(Me.tsbDel, "tsbDel")
        Me.tsbDel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDel.Image = My.Resources.Resources.Delete32
        Me.tsbDel.Name = "tsbDel"
        '
        'ColChk
        '
        Me.ColChk.FalseValue = "False"
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        Me.ColChk.TrueValue = "True"
        '
        'ColType
        '
        Me.ColType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColType.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColType, "ColType")
        Me.ColType.Name = "ColType"
        Me.ColType.ReadOnly = True
        '
        'ColValue
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColValue.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.ColValue, "ColValue")
        Me.ColValue.Name = "ColValue"
        Me.ColValue.ReadOnly = True
        '
        'ColEdit
        '
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColEdit.Name = "ColEdit"
        '
        'ColDel
        '
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Image = My.Resources.Resources.GridDelete16
        Me.ColDel.Name = "ColDel"
        '
        'ColID
        '
        resources.ApplyResources(Me.ColID, "ColID")
        Me.ColID.Name = "ColID"
        '
        'FrmZ39Server
        '
        Me.AllowResize = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmZ39Server"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tbpSetting.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nudTimeOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tbpSearch.ResumeLayout(False)
        Me.tbpSearch.PerformLayout()
        CType(Me.dgvAttribute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpSetting As System.Windows.Forms.TabPage
    Friend WithEvents tbpSearch As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboView As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboQuery As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents cboScheme As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDBName As System.Windows.Forms.TextBox
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents nudTimeOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkOPAC As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents dgvAttribute As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtIPAddr As System.Windows.Forms.TextBox
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
