<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmItem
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmItem))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvHeader = New System.Windows.Forms.DataGridView()
        Me.ColHeader = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtItemID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCreateDate = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblLastUpdate = New System.Windows.Forms.Label()
        Me.btnSetDefault = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSumCir = New System.Windows.Forms.Label()
        Me.lblRenew = New System.Windows.Forms.Label()
        Me.lblMember = New System.Windows.Forms.Label()
        Me.lblLastIn = New System.Windows.Forms.Label()
        Me.lblLastDue = New System.Windows.Forms.Label()
        Me.lblLastOut = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnAccLink = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.nudMaxItem = New System.Windows.Forms.NumericUpDown()
        Me.nudMaxPolicy = New System.Windows.Forms.NumericUpDown()
        Me.rdbByItem = New System.Windows.Forms.RadioButton()
        Me.rdbByPolicy = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbItemSource = New System.Windows.Forms.ComboBox()
        Me.cmbItemStatus = New System.Windows.Forms.ComboBox()
        Me.cmbCollection = New System.Windows.Forms.ComboBox()
        Me.cmbCurLocate = New System.Windows.Forms.ComboBox()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.cmbItemClass = New System.Windows.Forms.ComboBox()
        Me.cmbCallNo = New System.Windows.Forms.ComboBox()
        Me.nudCopy = New System.Windows.Forms.NumericUpDown()
        Me.txtVolume = New System.Windows.Forms.TextBox()
        Me.txtAccess = New System.Windows.Forms.TextBox()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.nudPrice = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtEventNote = New System.Windows.Forms.TextBox()
        Me.txtPublicNote = New System.Windows.Forms.TextBox()
        Me.txtStaffNote = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCiMessage = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCoMessage = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvBibHistory = New System.Windows.Forms.DataGridView()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colaction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colusername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldateact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.nudMaxItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxPolicy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.nudCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvBibHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel6)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.dgvHeader)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeader.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgvHeader, "dgvHeader")
        Me.dgvHeader.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHeader.GridColor = System.Drawing.SystemColors.Window
        Me.dgvHeader.Name = "dgvHeader"
        Me.dgvHeader.RowHeadersVisible = False
        Me.dgvHeader.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHeader
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColHeader.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.ColHeader, "ColHeader")
        Me.ColHeader.Name = "ColHeader"
        Me.ColHeader.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColDetail
        '
        Me.ColDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDetail.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColDetail, "ColDetail")
        Me.ColDetail.Name = "ColDetail"
        Me.ColDetail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtItemID, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCreateDate, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLastUpdate, 5, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtItemID
        '
        resources.ApplyResources(Me.txtItemID, "txtItemID")
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.ReadOnly = True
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
        'lblCreateDate
        '
        resources.ApplyResources(Me.lblCreateDate, "lblCreateDate")
        Me.lblCreateDate.Name = "lblCreateDate"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblLastUpdate
        '
        resources.ApplyResources(Me.lblLastUpdate, "lblLastUpdate")
        Me.lblLastUpdate.Name = "lblLastUpdate"
        '
        'btnSetDefault
        '
        resources.ApplyResources(Me.btnSetDefault, "btnSetDefault")
        Me.btnSetDefault.Name = "btnSetDefault"
        Me.btnSetDefault.UseVisualStyleBackColor = True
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
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblSumCir, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblRenew, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMember, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblLastIn, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblLastDue, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblLastOut, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 4, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblSumCir
        '
        resources.ApplyResources(Me.lblSumCir, "lblSumCir")
        Me.lblSumCir.Name = "lblSumCir"
        '
        'lblRenew
        '
        resources.ApplyResources(Me.lblRenew, "lblRenew")
        Me.lblRenew.Name = "lblRenew"
        '
        'lblMember
        '
        resources.ApplyResources(Me.lblMember, "lblMember")
        Me.lblMember.Name = "lblMember"
        '
        'lblLastIn
        '
        resources.ApplyResources(Me.lblLastIn, "lblLastIn")
        Me.lblLastIn.Name = "lblLastIn"
        '
        'lblLastDue
        '
        resources.ApplyResources(Me.lblLastDue, "lblLastDue")
        Me.lblLastDue.Name = "lblLastDue"
        '
        'lblLastOut
        '
        resources.ApplyResources(Me.lblLastOut, "lblLastOut")
        Me.lblLastOut.Name = "lblLastOut"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnAccLink)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnAccLink
        '
        resources.ApplyResources(Me.btnAccLink, "btnAccLink")
        Me.btnAccLink.Name = "btnAccLink"
        Me.btnAccLink.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label33, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.nudMaxItem, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.nudMaxPolicy, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.rdbByItem, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.rdbByPolicy, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label29, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label30, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label31, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label32, 3, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'nudMaxItem
        '
        resources.ApplyResources(Me.nudMaxItem, "nudMaxItem")
        Me.nudMaxItem.Name = "nudMaxItem"
        '
        'nudMaxPolicy
        '
        resources.ApplyResources(Me.nudMaxPolicy, "nudMaxPolicy")
        Me.nudMaxPolicy.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudMaxPolicy.Name = "nudMaxPolicy"
        Me.nudMaxPolicy.ReadOnly = True
        '
        'rdbByItem
        '
        resources.ApplyResources(Me.rdbByItem, "rdbByItem")
        Me.rdbByItem.Name = "rdbByItem"
        Me.rdbByItem.UseVisualStyleBackColor = True
        '
        'rdbByPolicy
        '
        resources.ApplyResources(Me.rdbByPolicy, "rdbByPolicy")
        Me.rdbByPolicy.Checked = True
        Me.rdbByPolicy.Name = "rdbByPolicy"
        Me.rdbByPolicy.TabStop = True
        Me.rdbByPolicy.UseVisualStyleBackColor = True
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.cmbItemSource, 4, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbItemStatus, 4, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbCollection, 4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbCurLocate, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbLocation, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbItemClass, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbCallNo, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.nudCopy, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtVolume, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.txtAccess, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtBarcode, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.nudPrice, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label23, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label21, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label19, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label18, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label16, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label22, 2, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label24, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label26, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label27, 3, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label28, 3, 5)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'cmbItemSource
        '
        resources.ApplyResources(Me.cmbItemSource, "cmbItemSource")
        Me.cmbItemSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemSource.Name = "cmbItemSource"
        '
        'cmbItemStatus
        '
        resources.ApplyResources(Me.cmbItemStatus, "cmbItemStatus")
        Me.cmbItemStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemStatus.Name = "cmbItemStatus"
        '
        'cmbCollection
        '
        resources.ApplyResources(Me.cmbCollection, "cmbCollection")
        Me.cmbCollection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCollection.Name = "cmbCollection"
        '
        'cmbCurLocate
        '
        resources.ApplyResources(Me.cmbCurLocate, "cmbCurLocate")
        Me.cmbCurLocate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurLocate.Name = "cmbCurLocate"
        '
        'cmbLocation
        '
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.Name = "cmbLocation"
        '
        'cmbItemClass
        '
        resources.ApplyResources(Me.cmbItemClass, "cmbItemClass")
        Me.cmbItemClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemClass.Name = "cmbItemClass"
        '
        'cmbCallNo
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.cmbCallNo, 2)
        Me.cmbCallNo.FormattingEnabled = True
        resources.ApplyResources(Me.cmbCallNo, "cmbCallNo")
        Me.cmbCallNo.Name = "cmbCallNo"
        '
        'nudCopy
        '
        resources.ApplyResources(Me.nudCopy, "nudCopy")
        Me.nudCopy.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudCopy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCopy.Name = "nudCopy"
        Me.nudCopy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtVolume
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtVolume, 2)
        resources.ApplyResources(Me.txtVolume, "txtVolume")
        Me.txtVolume.Name = "txtVolume"
        '
        'txtAccess
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtAccess, 2)
        resources.ApplyResources(Me.txtAccess, "txtAccess")
        Me.txtAccess.Name = "txtAccess"
        '
        'txtBarcode
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtBarcode, 2)
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.Name = "txtBarcode"
        '
        'nudPrice
        '
        Me.nudPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudPrice.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPrice, "nudPrice")
        Me.nudPrice.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudPrice.Name = "nudPrice"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.txtEventNote, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPublicNote, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.txtStaffNote, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCiMessage, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCoMessage, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 0, 8)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'txtEventNote
        '
        resources.ApplyResources(Me.txtEventNote, "txtEventNote")
        Me.txtEventNote.Name = "txtEventNote"
        '
        'txtPublicNote
        '
        resources.ApplyResources(Me.txtPublicNote, "txtPublicNote")
        Me.txtPublicNote.Name = "txtPublicNote"
        '
        'txtStaffNote
        '
        resources.ApplyResources(Me.txtStaffNote, "txtStaffNote")
        Me.txtStaffNote.Name = "txtStaffNote"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtCiMessage
        '
        resources.ApplyResources(Me.txtCiMessage, "txtCiMessage")
        Me.txtCiMessage.Name = "txtCiMessage"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtCoMessage
        '
        resources.ApplyResources(Me.txtCoMessage, "txtCoMessage")
        Me.txtCoMessage.Name = "txtCoMessage"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvBibHistory)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvBibHistory
        '
        Me.dgvBibHistory.AllowUserToAddRows = False
        Me.dgvBibHistory.AllowUserToDeleteRows = False
        Me.dgvBibHistory.AllowUserToResizeColumns = False
        Me.dgvBibHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.dgvBibHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvBibHistory.BackgroundColor = System.Drawing.Color.White
        Me.dgvBibHistory.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBibHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvBibHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBibHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNo, Me.Colaction, Me.Colusername, Me.Coldateact})
        resources.ApplyResources(Me.dgvBibHistory, "dgvBibHistory")
        Me.dgvBibHistory.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBibHistory.MultiSelect = False
        Me.dgvBibHistory.Name = "dgvBibHistory"
        Me.dgvBibHistory.ReadOnly = True
        Me.dgvBibHistory.RowHeadersVisible = False
        Me.dgvBibHistory.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvBibHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBibHistory.ShowCellErrors = False
        Me.dgvBibHistory.ShowEditingIcon = False
        Me.dgvBibHistory.ShowRowErrors = False
        Me.dgvBibHistory.TabStop = False
        '
        'colNo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNo.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.colNo, "colNo")
        Me.colNo.Name = "colNo"
        Me.colNo.ReadOnly = True
        Me.colNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colaction
        '
        Me.Colaction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Colaction, "Colaction")
        Me.Colaction.Name = "Colaction"
        Me.Colaction.ReadOnly = True
        Me.Colaction.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colusername
        '
        resources.ApplyResources(Me.Colusername, "Colusername")
        Me.Colusername.Name = "Colusername"
        Me.Colusername.ReadOnly = True
        Me.Colusername.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Coldateact
        '
        resources.ApplyResources(Me.Coldateact, "Coldateact")
        Me.Coldateact.Name = "Coldateact"
        Me.Coldateact.ReadOnly = True
        Me.Coldateact.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.btnSetDefault, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSuccess, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnCancel, 3, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'FrmItem
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmItem"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.nudMaxItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxPolicy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.nudCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvBibHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvHeader As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtItemID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCreateDate As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLastUpdate As System.Windows.Forms.Label
    Friend WithEvents btnSetDefault As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMember As System.Windows.Forms.Label
    Friend WithEvents lblLastIn As System.Windows.Forms.Label
    Friend WithEvents lblLastDue As System.Windows.Forms.Label
    Friend WithEvents lblLastOut As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblSumCir As System.Windows.Forms.Label
    Friend WithEvents lblRenew As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCoMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtCiMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtEventNote As System.Windows.Forms.TextBox
    Friend WithEvents txtPublicNote As System.Windows.Forms.TextBox
    Friend WithEvents txtStaffNote As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents nudPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents txtVolume As System.Windows.Forms.TextBox
    Friend WithEvents txtAccess As System.Windows.Forms.TextBox
    Friend WithEvents cmbCallNo As System.Windows.Forms.ComboBox
    Friend WithEvents nudCopy As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbItemSource As System.Windows.Forms.ComboBox
    Friend WithEvents cmbItemStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCollection As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCurLocate As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbItemClass As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nudMaxItem As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMaxPolicy As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdbByItem As System.Windows.Forms.RadioButton
    Friend WithEvents rdbByPolicy As System.Windows.Forms.RadioButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents btnAccLink As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ColHeader As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgvBibHistory As System.Windows.Forms.DataGridView
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colaction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colusername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldateact As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
