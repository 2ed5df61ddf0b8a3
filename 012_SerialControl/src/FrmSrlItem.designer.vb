<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSrlItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSrlItem))
        Me.dgvHeader = New System.Windows.Forms.DataGridView()
        Me.ColHeader = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAcCompany = New System.Windows.Forms.Button()
        Me.nudMaxItem = New System.Windows.Forms.NumericUpDown()
        Me.nudMaxPolicy = New System.Windows.Forms.NumericUpDown()
        Me.rdbByItem = New System.Windows.Forms.RadioButton()
        Me.rdbByPolicy = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.nudPrice = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.txtAccess = New System.Windows.Forms.TextBox()
        Me.cmbCallNo = New System.Windows.Forms.ComboBox()
        Me.nudCopy = New System.Windows.Forms.NumericUpDown()
        Me.txtVolume = New System.Windows.Forms.TextBox()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.cmbCurLocate = New System.Windows.Forms.ComboBox()
        Me.cmbCollection = New System.Windows.Forms.ComboBox()
        Me.cmbItemStatus = New System.Windows.Forms.ComboBox()
        Me.cmbItemSource = New System.Windows.Forms.ComboBox()
        Me.cmbItemClass = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtPublicNote = New System.Windows.Forms.TextBox()
        Me.txtStaffNote = New System.Windows.Forms.TextBox()
        Me.txtCiMessage = New System.Windows.Forms.TextBox()
        Me.txtCoMessage = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtLastDue = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTotalBorrow = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLastMember = New System.Windows.Forms.TextBox()
        Me.txtContinue = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtLastBorrow = New System.Windows.Forms.TextBox()
        Me.txtLastReceive = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCreateDate = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblLastUpdate = New System.Windows.Forms.Label()
        Me.txtItemID = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSetDefault = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.nudMaxItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxPolicy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.nudPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.Panel2)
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
        Me.dgvHeader.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHeader.ColumnHeadersVisible = False
        Me.dgvHeader.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHeader, Me.ColDetail})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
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
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDetail.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColDetail, "ColDetail")
        Me.ColDetail.Name = "ColDetail"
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
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.btnAcCompany, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.nudMaxItem, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.nudMaxPolicy, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.rdbByItem, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.rdbByPolicy, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label29, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label30, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label31, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label32, 3, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'btnAcCompany
        '
        resources.ApplyResources(Me.btnAcCompany, "btnAcCompany")
        Me.btnAcCompany.Name = "btnAcCompany"
        Me.btnAcCompany.UseVisualStyleBackColor = True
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.nudPrice, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label23, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label20, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label21, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label24, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.txtBarcode, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtAccess, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbCallNo, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.nudCopy, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtVolume, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbLocation, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbCurLocate, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbCollection, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbItemStatus, 4, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbItemSource, 4, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbItemClass, 4, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'nudPrice
        '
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
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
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
        'txtBarcode
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtBarcode, 2)
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.Name = "txtBarcode"
        '
        'txtAccess
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtAccess, 2)
        resources.ApplyResources(Me.txtAccess, "txtAccess")
        Me.txtAccess.Name = "txtAccess"
        '
        'cmbCallNo
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.cmbCallNo, 2)
        resources.ApplyResources(Me.cmbCallNo, "cmbCallNo")
        Me.cmbCallNo.FormattingEnabled = True
        Me.cmbCallNo.Name = "cmbCallNo"
        '
        'nudCopy
        '
        resources.ApplyResources(Me.nudCopy, "nudCopy")
        Me.nudCopy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCopy.Name = "nudCopy"
        Me.nudCopy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtVolume
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtVolume, 2)
        resources.ApplyResources(Me.txtVolume, "txtVolume")
        Me.txtVolume.Name = "txtVolume"
        '
        'cmbLocation
        '
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.Name = "cmbLocation"
        '
        'cmbCurLocate
        '
        Me.cmbCurLocate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurLocate.FormattingEnabled = True
        resources.ApplyResources(Me.cmbCurLocate, "cmbCurLocate")
        Me.cmbCurLocate.Name = "cmbCurLocate"
        '
        'cmbCollection
        '
        Me.cmbCollection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCollection.FormattingEnabled = True
        resources.ApplyResources(Me.cmbCollection, "cmbCollection")
        Me.cmbCollection.Name = "cmbCollection"
        '
        'cmbItemStatus
        '
        Me.cmbItemStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemStatus.FormattingEnabled = True
        resources.ApplyResources(Me.cmbItemStatus, "cmbItemStatus")
        Me.cmbItemStatus.Name = "cmbItemStatus"
        '
        'cmbItemSource
        '
        Me.cmbItemSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemSource.FormattingEnabled = True
        resources.ApplyResources(Me.cmbItemSource, "cmbItemSource")
        Me.cmbItemSource.Name = "cmbItemSource"
        '
        'cmbItemClass
        '
        Me.cmbItemClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemClass.FormattingEnabled = True
        resources.ApplyResources(Me.cmbItemClass, "cmbItemClass")
        Me.cmbItemClass.Name = "cmbItemClass"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtPublicNote)
        Me.TabPage2.Controls.Add(Me.txtStaffNote)
        Me.TabPage2.Controls.Add(Me.txtCiMessage)
        Me.TabPage2.Controls.Add(Me.txtCoMessage)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label25)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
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
        'txtCiMessage
        '
        resources.ApplyResources(Me.txtCiMessage, "txtCiMessage")
        Me.txtCiMessage.Name = "txtCiMessage"
        '
        'txtCoMessage
        '
        resources.ApplyResources(Me.txtCoMessage, "txtCoMessage")
        Me.txtCoMessage.Name = "txtCoMessage"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.txtLastDue, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTotalBorrow, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLastMember, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtContinue, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLastBorrow, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLastReceive, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 4, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtLastDue
        '
        Me.txtLastDue.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtLastDue, "txtLastDue")
        Me.txtLastDue.Name = "txtLastDue"
        Me.txtLastDue.ReadOnly = True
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
        'txtTotalBorrow
        '
        Me.txtTotalBorrow.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtTotalBorrow, "txtTotalBorrow")
        Me.txtTotalBorrow.Name = "txtTotalBorrow"
        Me.txtTotalBorrow.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtLastMember
        '
        Me.txtLastMember.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtLastMember, "txtLastMember")
        Me.txtLastMember.Name = "txtLastMember"
        Me.txtLastMember.ReadOnly = True
        '
        'txtContinue
        '
        Me.txtContinue.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtContinue, "txtContinue")
        Me.txtContinue.Name = "txtContinue"
        Me.txtContinue.ReadOnly = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtLastBorrow
        '
        Me.txtLastBorrow.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtLastBorrow, "txtLastBorrow")
        Me.txtLastBorrow.Name = "txtLastBorrow"
        Me.txtLastBorrow.ReadOnly = True
        '
        'txtLastReceive
        '
        Me.txtLastReceive.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtLastReceive, "txtLastReceive")
        Me.txtLastReceive.Name = "txtLastReceive"
        Me.txtLastReceive.ReadOnly = True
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
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCreateDate, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLastUpdate, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtItemID, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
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
        'txtItemID
        '
        Me.txtItemID.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtItemID, "txtItemID")
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnSetDefault)
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnSuccess)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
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
        'FrmSrlItem
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmSrlItem"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.nudMaxItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxPolicy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.nudPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCopy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvHeader As System.Windows.Forms.DataGridView
    Friend WithEvents ColHeader As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnAcCompany As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nudMaxItem As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMaxPolicy As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdbByItem As System.Windows.Forms.RadioButton
    Friend WithEvents rdbByPolicy As System.Windows.Forms.RadioButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nudPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents txtAccess As System.Windows.Forms.TextBox
    Friend WithEvents cmbCallNo As System.Windows.Forms.ComboBox
    Friend WithEvents nudCopy As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtVolume As System.Windows.Forms.TextBox
    Friend WithEvents cmbItemClass As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCurLocate As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCollection As System.Windows.Forms.ComboBox
    Friend WithEvents cmbItemStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cmbItemSource As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtPublicNote As System.Windows.Forms.TextBox
    Friend WithEvents txtStaffNote As System.Windows.Forms.TextBox
    Friend WithEvents txtCiMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtCoMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtLastDue As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLastMember As System.Windows.Forms.TextBox
    Friend WithEvents txtContinue As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLastBorrow As System.Windows.Forms.TextBox
    Friend WithEvents txtLastReceive As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTotalBorrow As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCreateDate As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLastUpdate As System.Windows.Forms.Label
    Friend WithEvents txtItemID As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSetDefault As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
End Class
