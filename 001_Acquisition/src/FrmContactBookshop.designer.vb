<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmContactBookshop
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grbVendor = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ckbAll = New System.Windows.Forms.CheckBox()
        Me.dgvVendor = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDMAIL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAMETH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDWEBSITE = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ColVDADDR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDPROVINCE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDCOUNTRY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDPOSTCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDTEL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDFAX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDUSERNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDPASSWORD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDLICENSE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDCONTACTLANG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDBLACKLISTFLAG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDCONTECTPERSON = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDREGDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.grbDocument = New System.Windows.Forms.GroupBox()
        Me.pnlAll = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvSuggestion = New System.Windows.Forms.DataGridView()
        Me.ColItemNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYEAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBody = New System.Windows.Forms.TextBox()
        Me.txtPosition = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPatron = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtQuoNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFooter = New System.Windows.Forms.TextBox()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdbDocument = New System.Windows.Forms.RadioButton()
        Me.rdbEmail = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grbVendor.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvVendor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearch.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.grbDocument.SuspendLayout()
        Me.pnlAll.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Size = New System.Drawing.Size(1001, 633)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(717, 20)
        Me.lblTitle.Text = "สร้างเอกสารใบขอเสนอราคา"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbVendor)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grbDocument)
        Me.SplitContainer1.Size = New System.Drawing.Size(997, 629)
        Me.SplitContainer1.SplitterDistance = 403
        Me.SplitContainer1.TabIndex = 1
        '
        'grbVendor
        '
        Me.grbVendor.AutoSize = True
        Me.grbVendor.Controls.Add(Me.Panel3)
        Me.grbVendor.Controls.Add(Me.pnlSearch)
        Me.grbVendor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbVendor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grbVendor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbVendor.Location = New System.Drawing.Point(0, 0)
        Me.grbVendor.Name = "grbVendor"
        Me.grbVendor.Padding = New System.Windows.Forms.Padding(5)
        Me.grbVendor.Size = New System.Drawing.Size(403, 629)
        Me.grbVendor.TabIndex = 0
        Me.grbVendor.TabStop = False
        Me.grbVendor.Text = "ร้านค้า"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ckbAll)
        Me.Panel3.Controls.Add(Me.dgvVendor)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel3.Location = New System.Drawing.Point(5, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(393, 564)
        Me.Panel3.TabIndex = 9
        '
        'ckbAll
        '
        Me.ckbAll.AutoSize = True
        Me.ckbAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckbAll.Location = New System.Drawing.Point(7, 6)
        Me.ckbAll.Name = "ckbAll"
        Me.ckbAll.Size = New System.Drawing.Size(18, 17)
        Me.ckbAll.TabIndex = 8
        Me.ckbAll.UseVisualStyleBackColor = True
        '
        'dgvVendor
        '
        Me.dgvVendor.AllowUserToAddRows = False
        Me.dgvVendor.AllowUserToDeleteRows = False
        Me.dgvVendor.AllowUserToOrderColumns = True
        Me.dgvVendor.AllowUserToResizeRows = False
        Me.dgvVendor.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvVendor.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvVendor.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVendor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvVendor.ColumnHeadersHeight = 26
        Me.dgvVendor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvVendor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.ColVDCODE, Me.ColVDID, Me.ColVDNAME, Me.ColVDMAIL, Me.ColVDNAMETH, Me.ColVDWEBSITE, Me.ColVDADDR, Me.ColVDPROVINCE, Me.ColVDCOUNTRY, Me.ColVDPOSTCODE, Me.ColVDTEL, Me.ColVDFAX, Me.ColVDUSERNAME, Me.ColVDPASSWORD, Me.ColVDLICENSE, Me.ColVDCONTACTLANG, Me.ColVDBLACKLISTFLAG, Me.ColVDCONTECTPERSON, Me.ColVDREGDATE})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVendor.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvVendor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvVendor.Location = New System.Drawing.Point(0, 0)
        Me.dgvVendor.MultiSelect = False
        Me.dgvVendor.Name = "dgvVendor"
        Me.dgvVendor.ReadOnly = True
        Me.dgvVendor.RowHeadersVisible = False
        Me.dgvVendor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvVendor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVendor.Size = New System.Drawing.Size(393, 564)
        Me.dgvVendor.TabIndex = 2
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.MinimumWidth = 30
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        Me.ColCheck.Width = 30
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColNo.FillWeight = 5.0!
        Me.ColNo.HeaderText = "ลำดับ"
        Me.ColNo.MinimumWidth = 40
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 40
        '
        'ColVDCODE
        '
        Me.ColVDCODE.DataPropertyName = "VDCODE"
        Me.ColVDCODE.HeaderText = "Vendor Code"
        Me.ColVDCODE.MinimumWidth = 110
        Me.ColVDCODE.Name = "ColVDCODE"
        Me.ColVDCODE.ReadOnly = True
        Me.ColVDCODE.Visible = False
        Me.ColVDCODE.Width = 110
        '
        'ColVDID
        '
        Me.ColVDID.DataPropertyName = "VDID"
        Me.ColVDID.HeaderText = "VDID"
        Me.ColVDID.Name = "ColVDID"
        Me.ColVDID.ReadOnly = True
        Me.ColVDID.Visible = False
        Me.ColVDID.Width = 5
        '
        'ColVDNAME
        '
        Me.ColVDNAME.DataPropertyName = "VDNAME"
        Me.ColVDNAME.HeaderText = "ชื่อ"
        Me.ColVDNAME.MinimumWidth = 300
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        Me.ColVDNAME.Width = 300
        '
        'ColVDMAIL
        '
        Me.ColVDMAIL.DataPropertyName = "VDMAIL"
        Me.ColVDMAIL.HeaderText = "อีเมล"
        Me.ColVDMAIL.MinimumWidth = 200
        Me.ColVDMAIL.Name = "ColVDMAIL"
        Me.ColVDMAIL.ReadOnly = True
        Me.ColVDMAIL.Width = 200
        '
        'ColVDNAMETH
        '
        Me.ColVDNAMETH.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColVDNAMETH.DataPropertyName = "VDNAMETH"
        Me.ColVDNAMETH.FillWeight = 5.0!
        Me.ColVDNAMETH.HeaderText = "VDNAMETH"
        Me.ColVDNAMETH.MinimumWidth = 250
        Me.ColVDNAMETH.Name = "ColVDNAMETH"
        Me.ColVDNAMETH.ReadOnly = True
        Me.ColVDNAMETH.Visible = False
        Me.ColVDNAMETH.Width = 250
        '
        'ColVDWEBSITE
        '
        Me.ColVDWEBSITE.DataPropertyName = "VDWEBSITE"
        Me.ColVDWEBSITE.HeaderText = "URL"
        Me.ColVDWEBSITE.MinimumWidth = 100
        Me.ColVDWEBSITE.Name = "ColVDWEBSITE"
        Me.ColVDWEBSITE.ReadOnly = True
        Me.ColVDWEBSITE.Visible = False
        '
        'ColVDADDR
        '
        Me.ColVDADDR.DataPropertyName = "VDADDR"
        Me.ColVDADDR.HeaderText = "VDADDR"
        Me.ColVDADDR.Name = "ColVDADDR"
        Me.ColVDADDR.ReadOnly = True
        Me.ColVDADDR.Visible = False
        Me.ColVDADDR.Width = 5
        '
        'ColVDPROVINCE
        '
        Me.ColVDPROVINCE.DataPropertyName = "VDPROVINCE"
        Me.ColVDPROVINCE.HeaderText = "VDPROVINCE"
        Me.ColVDPROVINCE.Name = "ColVDPROVINCE"
        Me.ColVDPROVINCE.ReadOnly = True
        Me.ColVDPROVINCE.Visible = False
        Me.ColVDPROVINCE.Width = 5
        '
        'ColVDCOUNTRY
        '
        Me.ColVDCOUNTRY.DataPropertyName = "VDCOUNTRY"
        Me.ColVDCOUNTRY.HeaderText = "VDCOUNTRY"
        Me.ColVDCOUNTRY.Name = "ColVDCOUNTRY"
        Me.ColVDCOUNTRY.ReadOnly = True
        Me.ColVDCOUNTRY.Visible = False
        Me.ColVDCOUNTRY.Width = 5
        '
        'ColVDPOSTCODE
        '
        Me.ColVDPOSTCODE.DataPropertyName = "VDPOSTCODE"
        Me.ColVDPOSTCODE.HeaderText = "VDPOSTCODE"
        Me.ColVDPOSTCODE.Name = "ColVDPOSTCODE"
        Me.ColVDPOSTCODE.ReadOnly = True
        Me.ColVDPOSTCODE.Visible = False
        Me.ColVDPOSTCODE.Width = 5
        '
        'ColVDTEL
        '
        Me.ColVDTEL.DataPropertyName = "VDTEL"
        Me.ColVDTEL.HeaderText = "VDTEL"
        Me.ColVDTEL.Name = "ColVDTEL"
        Me.ColVDTEL.ReadOnly = True
        Me.ColVDTEL.Visible = False
        Me.ColVDTEL.Width = 5
        '
        'ColVDFAX
        '
        Me.ColVDFAX.DataPropertyName = "VDFAX"
        Me.ColVDFAX.HeaderText = "VDFAX"
        Me.ColVDFAX.Name = "ColVDFAX"
        Me.ColVDFAX.ReadOnly = True
        Me.ColVDFAX.Visible = False
        Me.ColVDFAX.Width = 5
        '
        'ColVDUSERNAME
        '
        Me.ColVDUSERNAME.DataPropertyName = "VDUSERNAME"
        Me.ColVDUSERNAME.HeaderText = "VDUSERNAME"
        Me.ColVDUSERNAME.Name = "ColVDUSERNAME"
        Me.ColVDUSERNAME.ReadOnly = True
        Me.ColVDUSERNAME.Visible = False
        Me.ColVDUSERNAME.Width = 5
        '
        'ColVDPASSWORD
        '
        Me.ColVDPASSWORD.DataPropertyName = "VDPASSWORD"
        Me.ColVDPASSWORD.HeaderText = "VDPASSWORD"
        Me.ColVDPASSWORD.Name = "ColVDPASSWORD"
        Me.ColVDPASSWORD.ReadOnly = True
        Me.ColVDPASSWORD.Visible = False
        Me.ColVDPASSWORD.Width = 5
        '
        'ColVDLICENSE
        '
        Me.ColVDLICENSE.DataPropertyName = "VDLICENSE"
        Me.ColVDLICENSE.HeaderText = "VDLICENSE"
        Me.ColVDLICENSE.Name = "ColVDLICENSE"
        Me.ColVDLICENSE.ReadOnly = True
        Me.ColVDLICENSE.Visible = False
        Me.ColVDLICENSE.Width = 5
        '
        'ColVDCONTACTLANG
        '
        Me.ColVDCONTACTLANG.DataPropertyName = "VDCONTACTLANG"
        Me.ColVDCONTACTLANG.HeaderText = "VDCONTACTLANG"
        Me.ColVDCONTACTLANG.Name = "ColVDCONTACTLANG"
        Me.ColVDCONTACTLANG.ReadOnly = True
        Me.ColVDCONTACTLANG.Visible = False
        Me.ColVDCONTACTLANG.Width = 5
        '
        'ColVDBLACKLISTFLAG
        '
        Me.ColVDBLACKLISTFLAG.DataPropertyName = "VDBLACKLISTFLAG"
        Me.ColVDBLACKLISTFLAG.HeaderText = "VDBLACKLISTFLAG"
        Me.ColVDBLACKLISTFLAG.Name = "ColVDBLACKLISTFLAG"
        Me.ColVDBLACKLISTFLAG.ReadOnly = True
        Me.ColVDBLACKLISTFLAG.Visible = False
        Me.ColVDBLACKLISTFLAG.Width = 5
        '
        'ColVDCONTECTPERSON
        '
        Me.ColVDCONTECTPERSON.DataPropertyName = "VDCONTECTPERSON"
        Me.ColVDCONTECTPERSON.HeaderText = "VDCONTECTPERSON"
        Me.ColVDCONTECTPERSON.Name = "ColVDCONTECTPERSON"
        Me.ColVDCONTECTPERSON.ReadOnly = True
        Me.ColVDCONTECTPERSON.Visible = False
        Me.ColVDCONTECTPERSON.Width = 5
        '
        'ColVDREGDATE
        '
        Me.ColVDREGDATE.DataPropertyName = "VDREGDATE"
        Me.ColVDREGDATE.HeaderText = "VDREGDATE"
        Me.ColVDREGDATE.Name = "ColVDREGDATE"
        Me.ColVDREGDATE.ReadOnly = True
        Me.ColVDREGDATE.Visible = False
        Me.ColVDREGDATE.Width = 5
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.TableLayoutPanel5)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(5, 25)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(393, 35)
        Me.pnlSearch.TabIndex = 8
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.lblSearch, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnSearch, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtSearch, 1, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(393, 35)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'lblSearch
        '
        Me.lblSearch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearch.AutoSize = True
        Me.lblSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSearch.Location = New System.Drawing.Point(3, 0)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(51, 35)
        Me.lblSearch.TabIndex = 0
        Me.lblSearch.Text = "สืบค้น"
        Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        Me.btnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSearch.Location = New System.Drawing.Point(361, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(30, 28)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearch.Location = New System.Drawing.Point(60, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(295, 27)
        Me.txtSearch.TabIndex = 2
        '
        'grbDocument
        '
        Me.grbDocument.AutoSize = True
        Me.grbDocument.Controls.Add(Me.pnlAll)
        Me.grbDocument.Controls.Add(Me.TableLayoutPanel4)
        Me.grbDocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbDocument.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grbDocument.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbDocument.Location = New System.Drawing.Point(0, 0)
        Me.grbDocument.Name = "grbDocument"
        Me.grbDocument.Padding = New System.Windows.Forms.Padding(5)
        Me.grbDocument.Size = New System.Drawing.Size(590, 629)
        Me.grbDocument.TabIndex = 0
        Me.grbDocument.TabStop = False
        Me.grbDocument.Text = "เอกสารขอใบเสนอราคา"
        '
        'pnlAll
        '
        Me.pnlAll.AutoScroll = True
        Me.pnlAll.Controls.Add(Me.GroupBox1)
        Me.pnlAll.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlAll.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAll.Location = New System.Drawing.Point(5, 25)
        Me.pnlAll.Name = "pnlAll"
        Me.pnlAll.Size = New System.Drawing.Size(580, 561)
        Me.pnlAll.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 386)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox1.Size = New System.Drawing.Size(580, 175)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "รายการทรัพยากรตามใบขอเสนอราคา"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(5, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(570, 145)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvSuggestion)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(570, 145)
        Me.Panel2.TabIndex = 9
        '
        'dgvSuggestion
        '
        Me.dgvSuggestion.AllowUserToAddRows = False
        Me.dgvSuggestion.AllowUserToDeleteRows = False
        Me.dgvSuggestion.AllowUserToOrderColumns = True
        Me.dgvSuggestion.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSuggestion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSuggestion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuggestion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvSuggestion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColItemNo, Me.Colacqbibid, Me.ColitemTitle, Me.ColISBN, Me.DataGridViewTextBoxColumn1, Me.ColYEAR, Me.ColEDITION})
        Me.dgvSuggestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSuggestion.Location = New System.Drawing.Point(0, 0)
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSuggestion.Size = New System.Drawing.Size(570, 145)
        Me.dgvSuggestion.TabIndex = 8
        '
        'ColItemNo
        '
        Me.ColItemNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColItemNo.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColItemNo.HeaderText = "ลำดับ"
        Me.ColItemNo.MinimumWidth = 40
        Me.ColItemNo.Name = "ColItemNo"
        Me.ColItemNo.ReadOnly = True
        Me.ColItemNo.Width = 40
        '
        'Colacqbibid
        '
        Me.Colacqbibid.DataPropertyName = "acqbibid"
        Me.Colacqbibid.HeaderText = "acqbibid"
        Me.Colacqbibid.Name = "Colacqbibid"
        Me.Colacqbibid.ReadOnly = True
        Me.Colacqbibid.Visible = False
        '
        'ColitemTitle
        '
        Me.ColitemTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColitemTitle.DataPropertyName = "itemTitle"
        Me.ColitemTitle.HeaderText = "ชื่อเรื่อง/ชื่อผู้แต่ง"
        Me.ColitemTitle.MinimumWidth = 200
        Me.ColitemTitle.Name = "ColitemTitle"
        Me.ColitemTitle.ReadOnly = True
        Me.ColitemTitle.Width = 200
        '
        'ColISBN
        '
        Me.ColISBN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColISBN.DataPropertyName = "ISBN"
        Me.ColISBN.HeaderText = "ISBN"
        Me.ColISBN.MinimumWidth = 100
        Me.ColISBN.Name = "ColISBN"
        Me.ColISBN.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "VDNAME"
        Me.DataGridViewTextBoxColumn1.HeaderText = "สำนักพิมพ์"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'ColYEAR
        '
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColYEAR.HeaderText = "ปีที่พิมพ์"
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        Me.ColYEAR.Visible = False
        '
        'ColEDITION
        '
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColEDITION.HeaderText = "ครั้งที่พิมพ์"
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        Me.ColEDITION.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.dtpEnd, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtFax, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBody, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPosition, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPatron, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTo, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTitle, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtQuoNo, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtFooter, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTel, 1, 7)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel2.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 31)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel2.RowCount = 10
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(580, 355)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'dtpEnd
        '
        Me.dtpEnd.Location = New System.Drawing.Point(176, 320)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(163, 27)
        Me.dtpEnd.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(8, 317)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 33)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "วันสิ้นสุดการเสนอราคา"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(8, 251)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(162, 33)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "โทรศัพท์"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(8, 222)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(162, 29)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "ตำแหน่ง"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFax
        '
        Me.txtFax.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFax.BackColor = System.Drawing.SystemColors.Control
        Me.txtFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFax.Location = New System.Drawing.Point(176, 287)
        Me.txtFax.MaxLength = 100
        Me.txtFax.Name = "txtFax"
        Me.txtFax.ReadOnly = True
        Me.txtFax.Size = New System.Drawing.Size(396, 27)
        Me.txtFax.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(8, 193)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 29)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "ผู้ลงนาม"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(8, 284)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 33)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "โทรสาร"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBody
        '
        Me.txtBody.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBody.BackColor = System.Drawing.SystemColors.Control
        Me.txtBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBody.Location = New System.Drawing.Point(176, 99)
        Me.txtBody.MaxLength = 1000
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.ReadOnly = True
        Me.txtBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody.Size = New System.Drawing.Size(396, 62)
        Me.txtBody.TabIndex = 5
        '
        'txtPosition
        '
        Me.txtPosition.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPosition.Location = New System.Drawing.Point(176, 225)
        Me.txtPosition.MaxLength = 1000
        Me.txtPosition.Multiline = True
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.ReadOnly = True
        Me.txtPosition.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPosition.Size = New System.Drawing.Size(396, 23)
        Me.txtPosition.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(115, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 21)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "เนื้อหา"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(8, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 29)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "เรียน"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPatron
        '
        Me.txtPatron.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPatron.BackColor = System.Drawing.SystemColors.Control
        Me.txtPatron.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPatron.Location = New System.Drawing.Point(176, 196)
        Me.txtPatron.MaxLength = 200
        Me.txtPatron.Multiline = True
        Me.txtPatron.Name = "txtPatron"
        Me.txtPatron.ReadOnly = True
        Me.txtPatron.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPatron.Size = New System.Drawing.Size(396, 23)
        Me.txtPatron.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(8, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 29)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "เรื่อง"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTo
        '
        Me.txtTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTo.Location = New System.Drawing.Point(176, 70)
        Me.txtTo.MaxLength = 500
        Me.txtTo.Multiline = True
        Me.txtTo.Name = "txtTo"
        Me.txtTo.ReadOnly = True
        Me.txtTo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTo.Size = New System.Drawing.Size(396, 23)
        Me.txtTo.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(8, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 33)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "เลขที่ใบเสนอราคา"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Control
        Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitle.Location = New System.Drawing.Point(176, 41)
        Me.txtTitle.MaxLength = 200
        Me.txtTitle.Multiline = True
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        Me.txtTitle.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTitle.Size = New System.Drawing.Size(396, 23)
        Me.txtTitle.TabIndex = 3
        '
        'txtQuoNo
        '
        Me.txtQuoNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtQuoNo.Location = New System.Drawing.Point(176, 8)
        Me.txtQuoNo.MaxLength = 30
        Me.txtQuoNo.Name = "txtQuoNo"
        Me.txtQuoNo.Size = New System.Drawing.Size(114, 27)
        Me.txtQuoNo.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(8, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 29)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "คำลงท้าย"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFooter
        '
        Me.txtFooter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFooter.BackColor = System.Drawing.SystemColors.Control
        Me.txtFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFooter.Location = New System.Drawing.Point(176, 167)
        Me.txtFooter.MaxLength = 200
        Me.txtFooter.Multiline = True
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.ReadOnly = True
        Me.txtFooter.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFooter.Size = New System.Drawing.Size(396, 23)
        Me.txtFooter.TabIndex = 10
        '
        'txtTel
        '
        Me.txtTel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTel.BackColor = System.Drawing.SystemColors.Control
        Me.txtTel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTel.Location = New System.Drawing.Point(176, 254)
        Me.txtTel.MaxLength = 100
        Me.txtTel.Name = "txtTel"
        Me.txtTel.ReadOnly = True
        Me.txtTel.Size = New System.Drawing.Size(396, 27)
        Me.txtTel.TabIndex = 19
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdbDocument, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdbEmail, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(580, 31)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.TableLayoutPanel1.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ประเภทการติดต่อร้าน"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdbDocument
        '
        Me.rdbDocument.AutoSize = True
        Me.rdbDocument.Checked = True
        Me.rdbDocument.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdbDocument.Location = New System.Drawing.Point(164, 3)
        Me.rdbDocument.Name = "rdbDocument"
        Me.rdbDocument.Size = New System.Drawing.Size(82, 25)
        Me.rdbDocument.TabIndex = 1
        Me.rdbDocument.TabStop = True
        Me.rdbDocument.Text = "เอกสาร"
        Me.rdbDocument.UseVisualStyleBackColor = True
        '
        'rdbEmail
        '
        Me.rdbEmail.AutoSize = True
        Me.rdbEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdbEmail.Location = New System.Drawing.Point(252, 3)
        Me.rdbEmail.Name = "rdbEmail"
        Me.rdbEmail.Size = New System.Drawing.Size(67, 25)
        Me.rdbEmail.TabIndex = 2
        Me.rdbEmail.Text = "อีเมล"
        Me.rdbEmail.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 87.60757!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.39243!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel4.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(5, 586)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(580, 38)
        Me.TableLayoutPanel4.TabIndex = 11
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.AutoSize = True
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(511, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(66, 31)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = True
        Me.btnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSave.Location = New System.Drawing.Point(438, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 31)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "พิมพ์"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'FrmContactBookshop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1005, 657)
        Me.Name = "FrmContactBookshop"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "สร้างเอกสารใบขอเสนอราคา"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grbVendor.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvVendor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearch.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.grbDocument.ResumeLayout(False)
        Me.pnlAll.ResumeLayout(False)
        Me.pnlAll.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grbVendor As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents grbDocument As System.Windows.Forms.GroupBox
    Friend WithEvents pnlAll As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvSuggestion As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPatron As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtQuoNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFooter As System.Windows.Forms.TextBox
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdbDocument As System.Windows.Forms.RadioButton
    Friend WithEvents rdbEmail As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents dgvVendor As System.Windows.Forms.DataGridView
    Friend WithEvents ckbAll As System.Windows.Forms.CheckBox
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDCODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDMAIL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAMETH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDWEBSITE As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents ColVDADDR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDPROVINCE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDCOUNTRY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDPOSTCODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDTEL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDFAX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDUSERNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDPASSWORD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDLICENSE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDCONTACTLANG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDBLACKLISTFLAG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDCONTECTPERSON As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDREGDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItemNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
