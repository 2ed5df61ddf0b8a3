<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmContactVendor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmContactVendor))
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
        Me.ColPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.grbVendor)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grbDocument)
        '
        'grbVendor
        '
        resources.ApplyResources(Me.grbVendor, "grbVendor")
        Me.grbVendor.Controls.Add(Me.Panel3)
        Me.grbVendor.Controls.Add(Me.pnlSearch)
        Me.grbVendor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbVendor.Name = "grbVendor"
        Me.grbVendor.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ckbAll)
        Me.Panel3.Controls.Add(Me.dgvVendor)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'ckbAll
        '
        resources.ApplyResources(Me.ckbAll, "ckbAll")
        Me.ckbAll.Name = "ckbAll"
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
        resources.ApplyResources(Me.dgvVendor, "dgvVendor")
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
        Me.dgvVendor.MultiSelect = False
        Me.dgvVendor.Name = "dgvVendor"
        Me.dgvVendor.ReadOnly = True
        Me.dgvVendor.RowHeadersVisible = False
        Me.dgvVendor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvVendor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColNo.FillWeight = 5.0!
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColVDCODE
        '
        Me.ColVDCODE.DataPropertyName = "VDCODE"
        resources.ApplyResources(Me.ColVDCODE, "ColVDCODE")
        Me.ColVDCODE.Name = "ColVDCODE"
        Me.ColVDCODE.ReadOnly = True
        '
        'ColVDID
        '
        Me.ColVDID.DataPropertyName = "VDID"
        resources.ApplyResources(Me.ColVDID, "ColVDID")
        Me.ColVDID.Name = "ColVDID"
        Me.ColVDID.ReadOnly = True
        '
        'ColVDNAME
        '
        Me.ColVDNAME.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.ColVDNAME, "ColVDNAME")
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        '
        'ColVDMAIL
        '
        Me.ColVDMAIL.DataPropertyName = "VDMAIL"
        resources.ApplyResources(Me.ColVDMAIL, "ColVDMAIL")
        Me.ColVDMAIL.Name = "ColVDMAIL"
        Me.ColVDMAIL.ReadOnly = True
        '
        'ColVDNAMETH
        '
        Me.ColVDNAMETH.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColVDNAMETH.DataPropertyName = "VDNAMETH"
        Me.ColVDNAMETH.FillWeight = 5.0!
        resources.ApplyResources(Me.ColVDNAMETH, "ColVDNAMETH")
        Me.ColVDNAMETH.Name = "ColVDNAMETH"
        Me.ColVDNAMETH.ReadOnly = True
        '
        'ColVDWEBSITE
        '
        Me.ColVDWEBSITE.DataPropertyName = "VDWEBSITE"
        resources.ApplyResources(Me.ColVDWEBSITE, "ColVDWEBSITE")
        Me.ColVDWEBSITE.Name = "ColVDWEBSITE"
        Me.ColVDWEBSITE.ReadOnly = True
        '
        'ColVDADDR
        '
        Me.ColVDADDR.DataPropertyName = "VDADDR"
        resources.ApplyResources(Me.ColVDADDR, "ColVDADDR")
        Me.ColVDADDR.Name = "ColVDADDR"
        Me.ColVDADDR.ReadOnly = True
        '
        'ColVDPROVINCE
        '
        Me.ColVDPROVINCE.DataPropertyName = "VDPROVINCE"
        resources.ApplyResources(Me.ColVDPROVINCE, "ColVDPROVINCE")
        Me.ColVDPROVINCE.Name = "ColVDPROVINCE"
        Me.ColVDPROVINCE.ReadOnly = True
        '
        'ColVDCOUNTRY
        '
        Me.ColVDCOUNTRY.DataPropertyName = "VDCOUNTRY"
        resources.ApplyResources(Me.ColVDCOUNTRY, "ColVDCOUNTRY")
        Me.ColVDCOUNTRY.Name = "ColVDCOUNTRY"
        Me.ColVDCOUNTRY.ReadOnly = True
        '
        'ColVDPOSTCODE
        '
        Me.ColVDPOSTCODE.DataPropertyName = "VDPOSTCODE"
        resources.ApplyResources(Me.ColVDPOSTCODE, "ColVDPOSTCODE")
        Me.ColVDPOSTCODE.Name = "ColVDPOSTCODE"
        Me.ColVDPOSTCODE.ReadOnly = True
        '
        'ColVDTEL
        '
        Me.ColVDTEL.DataPropertyName = "VDTEL"
        resources.ApplyResources(Me.ColVDTEL, "ColVDTEL")
        Me.ColVDTEL.Name = "ColVDTEL"
        Me.ColVDTEL.ReadOnly = True
        '
        'ColVDFAX
        '
        Me.ColVDFAX.DataPropertyName = "VDFAX"
        resources.ApplyResources(Me.ColVDFAX, "ColVDFAX")
        Me.ColVDFAX.Name = "ColVDFAX"
        Me.ColVDFAX.ReadOnly = True
        '
        'ColVDUSERNAME
        '
        Me.ColVDUSERNAME.DataPropertyName = "VDUSERNAME"
        resources.ApplyResources(Me.ColVDUSERNAME, "ColVDUSERNAME")
        Me.ColVDUSERNAME.Name = "ColVDUSERNAME"
        Me.ColVDUSERNAME.ReadOnly = True
        '
        'ColVDPASSWORD
        '
        Me.ColVDPASSWORD.DataPropertyName = "VDPASSWORD"
        resources.ApplyResources(Me.ColVDPASSWORD, "ColVDPASSWORD")
        Me.ColVDPASSWORD.Name = "ColVDPASSWORD"
        Me.ColVDPASSWORD.ReadOnly = True
        '
        'ColVDLICENSE
        '
        Me.ColVDLICENSE.DataPropertyName = "VDLICENSE"
        resources.ApplyResources(Me.ColVDLICENSE, "ColVDLICENSE")
        Me.ColVDLICENSE.Name = "ColVDLICENSE"
        Me.ColVDLICENSE.ReadOnly = True
        '
        'ColVDCONTACTLANG
        '
        Me.ColVDCONTACTLANG.DataPropertyName = "VDCONTACTLANG"
        resources.ApplyResources(Me.ColVDCONTACTLANG, "ColVDCONTACTLANG")
        Me.ColVDCONTACTLANG.Name = "ColVDCONTACTLANG"
        Me.ColVDCONTACTLANG.ReadOnly = True
        '
        'ColVDBLACKLISTFLAG
        '
        Me.ColVDBLACKLISTFLAG.DataPropertyName = "VDBLACKLISTFLAG"
        resources.ApplyResources(Me.ColVDBLACKLISTFLAG, "ColVDBLACKLISTFLAG")
        Me.ColVDBLACKLISTFLAG.Name = "ColVDBLACKLISTFLAG"
        Me.ColVDBLACKLISTFLAG.ReadOnly = True
        '
        'ColVDCONTECTPERSON
        '
        Me.ColVDCONTECTPERSON.DataPropertyName = "VDCONTECTPERSON"
        resources.ApplyResources(Me.ColVDCONTECTPERSON, "ColVDCONTECTPERSON")
        Me.ColVDCONTECTPERSON.Name = "ColVDCONTECTPERSON"
        Me.ColVDCONTECTPERSON.ReadOnly = True
        '
        'ColVDREGDATE
        '
        Me.ColVDREGDATE.DataPropertyName = "VDREGDATE"
        resources.ApplyResources(Me.ColVDREGDATE, "ColVDREGDATE")
        Me.ColVDREGDATE.Name = "ColVDREGDATE"
        Me.ColVDREGDATE.ReadOnly = True
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.pnlSearch, "pnlSearch")
        Me.pnlSearch.Name = "pnlSearch"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.lblSearch, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnSearch, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtSearch, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'lblSearch
        '
        resources.ApplyResources(Me.lblSearch, "lblSearch")
        Me.lblSearch.Name = "lblSearch"
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearch.Name = "txtSearch"
        '
        'grbDocument
        '
        resources.ApplyResources(Me.grbDocument, "grbDocument")
        Me.grbDocument.Controls.Add(Me.pnlAll)
        Me.grbDocument.Controls.Add(Me.TableLayoutPanel4)
        Me.grbDocument.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbDocument.Name = "grbDocument"
        Me.grbDocument.TabStop = False
        '
        'pnlAll
        '
        resources.ApplyResources(Me.pnlAll, "pnlAll")
        Me.pnlAll.Controls.Add(Me.GroupBox1)
        Me.pnlAll.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlAll.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlAll.Name = "pnlAll"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvSuggestion)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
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
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColItemNo, Me.Colacqbibid, Me.ColitemTitle, Me.ColISBN, Me.DataGridViewTextBoxColumn1, Me.ColYEAR, Me.ColEDITION, Me.ColPRICE, Me.Colquantity})
        resources.ApplyResources(Me.dgvSuggestion, "dgvSuggestion")
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColItemNo
        '
        Me.ColItemNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColItemNo.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColItemNo, "ColItemNo")
        Me.ColItemNo.Name = "ColItemNo"
        Me.ColItemNo.ReadOnly = True
        '
        'Colacqbibid
        '
        Me.Colacqbibid.DataPropertyName = "acqbibid"
        resources.ApplyResources(Me.Colacqbibid, "Colacqbibid")
        Me.Colacqbibid.Name = "Colacqbibid"
        Me.Colacqbibid.ReadOnly = True
        '
        'ColitemTitle
        '
        Me.ColitemTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColitemTitle.DataPropertyName = "itemTitle"
        resources.ApplyResources(Me.ColitemTitle, "ColitemTitle")
        Me.ColitemTitle.Name = "ColitemTitle"
        Me.ColitemTitle.ReadOnly = True
        '
        'ColISBN
        '
        Me.ColISBN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColISBN.DataPropertyName = "ISBN"
        resources.ApplyResources(Me.ColISBN, "ColISBN")
        Me.ColISBN.Name = "ColISBN"
        Me.ColISBN.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'ColYEAR
        '
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColYEAR, "ColYEAR")
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        '
        'ColEDITION
        '
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColEDITION, "ColEDITION")
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        '
        'ColPRICE
        '
        Me.ColPRICE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRICE.DataPropertyName = "PRICE"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.ColPRICE.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColPRICE, "ColPRICE")
        Me.ColPRICE.Name = "ColPRICE"
        Me.ColPRICE.ReadOnly = True
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colquantity.DataPropertyName = "qty"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Colquantity, "Colquantity")
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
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
        Me.TableLayoutPanel2.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'dtpEnd
        '
        resources.ApplyResources(Me.dtpEnd, "dtpEnd")
        Me.dtpEnd.Name = "dtpEnd"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtFax
        '
        resources.ApplyResources(Me.txtFax, "txtFax")
        Me.txtFax.BackColor = System.Drawing.SystemColors.Control
        Me.txtFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFax.Name = "txtFax"
        Me.txtFax.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtBody
        '
        resources.ApplyResources(Me.txtBody, "txtBody")
        Me.txtBody.BackColor = System.Drawing.SystemColors.Control
        Me.txtBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBody.Name = "txtBody"
        Me.txtBody.ReadOnly = True
        '
        'txtPosition
        '
        resources.ApplyResources(Me.txtPosition, "txtPosition")
        Me.txtPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtPatron
        '
        resources.ApplyResources(Me.txtPatron, "txtPatron")
        Me.txtPatron.BackColor = System.Drawing.SystemColors.Control
        Me.txtPatron.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPatron.Name = "txtPatron"
        Me.txtPatron.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtTo
        '
        resources.ApplyResources(Me.txtTo, "txtTo")
        Me.txtTo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTo.Name = "txtTo"
        Me.txtTo.ReadOnly = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtTitle
        '
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Control
        Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        '
        'txtQuoNo
        '
        Me.txtQuoNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtQuoNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtQuoNo, "txtQuoNo")
        Me.txtQuoNo.Name = "txtQuoNo"
        Me.txtQuoNo.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtFooter
        '
        resources.ApplyResources(Me.txtFooter, "txtFooter")
        Me.txtFooter.BackColor = System.Drawing.SystemColors.Control
        Me.txtFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.ReadOnly = True
        '
        'txtTel
        '
        resources.ApplyResources(Me.txtTel, "txtTel")
        Me.txtTel.BackColor = System.Drawing.SystemColors.Control
        Me.txtTel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTel.Name = "txtTel"
        Me.txtTel.ReadOnly = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdbDocument, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdbEmail, 2, 0)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'rdbDocument
        '
        resources.ApplyResources(Me.rdbDocument, "rdbDocument")
        Me.rdbDocument.Checked = True
        Me.rdbDocument.Name = "rdbDocument"
        Me.rdbDocument.TabStop = True
        Me.rdbDocument.UseVisualStyleBackColor = True
        '
        'rdbEmail
        '
        resources.ApplyResources(Me.rdbEmail, "rdbEmail")
        Me.rdbEmail.Name = "rdbEmail"
        Me.rdbEmail.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel4.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'FrmContactVendor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmContactVendor"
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
    Friend WithEvents grbDocument As System.Windows.Forms.GroupBox
    Friend WithEvents dgvVendor As System.Windows.Forms.DataGridView
    Friend WithEvents ckbAll As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdbDocument As System.Windows.Forms.RadioButton
    Friend WithEvents rdbEmail As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvSuggestion As System.Windows.Forms.DataGridView
    Friend WithEvents txtPatron As System.Windows.Forms.TextBox
    Friend WithEvents txtFooter As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtQuoNo As System.Windows.Forms.TextBox
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlAll As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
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
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
