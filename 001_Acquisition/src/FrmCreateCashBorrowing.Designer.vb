<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreateCashBorrowing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreateCashBorrowing))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvSuggestion = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColItemNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYEAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnetprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbDel = New System.Windows.Forms.ToolStripButton()
        Me.lblWarning = New System.Windows.Forms.ToolStripLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.lblText = New System.Windows.Forms.Label()
        Me.lblBath = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.grbInvoice = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtResponse = New System.Windows.Forms.TextBox()
        Me.lblCashID = New System.Windows.Forms.Label()
        Me.lblVendor = New System.Windows.Forms.Label()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.btnAddVendor = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBRCID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.lblResponsible = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnPatron = New System.Windows.Forms.Button()
        Me.grbBudget = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblBudget = New System.Windows.Forms.Label()
        Me.txtBName = New System.Windows.Forms.TextBox()
        Me.txtApprover = New System.Windows.Forms.TextBox()
        Me.lblApprover = New System.Windows.Forms.Label()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.lblBalanceTemp = New System.Windows.Forms.Label()
        Me.txtBalancetemp = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSelectBudget = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.grbInvoice.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbBudget.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbResource)
        Me.pnlBackground.Controls.Add(Me.grbBudget)
        Me.pnlBackground.Controls.Add(Me.grbInvoice)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grbResource
        '
        resources.ApplyResources(Me.grbResource, "grbResource")
        Me.grbResource.Controls.Add(Me.Panel1)
        Me.grbResource.Controls.Add(Me.ToolStrip1)
        Me.grbResource.Name = "grbResource"
        Me.grbResource.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvSuggestion)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvSuggestion
        '
        Me.dgvSuggestion.AllowUserToAddRows = False
        Me.dgvSuggestion.AllowUserToDeleteRows = False
        Me.dgvSuggestion.AllowUserToOrderColumns = True
        Me.dgvSuggestion.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSuggestion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSuggestion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSuggestion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuggestion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSuggestion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColItemNo, Me.Colacqbibid, Me.ColitemTitle, Me.ColISBN, Me.DataGridViewTextBoxColumn1, Me.ColYEAR, Me.ColEDITION, Me.ColPRICE, Me.Coldiscount, Me.Colnetprice, Me.Colquantity, Me.Coltotal})
        resources.ApplyResources(Me.dgvSuggestion, "dgvSuggestion")
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck
        '
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        '
        'ColItemNo
        '
        Me.ColItemNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColItemNo.DefaultCellStyle = DataGridViewCellStyle4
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
        Me.ColitemTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn1.FillWeight = 5.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'ColYEAR
        '
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle5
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
        Me.ColPRICE.DataPropertyName = "price"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.ColPRICE.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColPRICE, "ColPRICE")
        Me.ColPRICE.Name = "ColPRICE"
        Me.ColPRICE.ReadOnly = True
        '
        'Coldiscount
        '
        Me.Coldiscount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Coldiscount.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Coldiscount, "Coldiscount")
        Me.Coldiscount.Name = "Coldiscount"
        Me.Coldiscount.ReadOnly = True
        '
        'Colnetprice
        '
        Me.Colnetprice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colnetprice.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Colnetprice, "Colnetprice")
        Me.Colnetprice.Name = "Colnetprice"
        Me.Colnetprice.ReadOnly = True
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colquantity.DataPropertyName = "qty"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Colquantity, "Colquantity")
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        '
        'Coltotal
        '
        Me.Coltotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Coltotal.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Coltotal, "Coltotal")
        Me.Coltotal.Name = "Coltotal"
        Me.Coltotal.ReadOnly = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDel, Me.lblWarning})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbDel
        '
        Me.tsbDel.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDel.Image = My.Resources.Resources.Delete32
        resources.ApplyResources(Me.tsbDel, "tsbDel")
        Me.tsbDel.Name = "tsbDel"
        '
        'lblWarning
        '
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Name = "lblWarning"
        resources.ApplyResources(Me.lblWarning, "lblWarning")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblAmount, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblText, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblBath, 2, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.lblAmount.Name = "lblAmount"
        '
        'lblText
        '
        resources.ApplyResources(Me.lblText, "lblText")
        Me.lblText.Name = "lblText"
        '
        'lblBath
        '
        resources.ApplyResources(Me.lblBath, "lblBath")
        Me.lblBath.Name = "lblBath"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'grbInvoice
        '
        Me.grbInvoice.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.grbInvoice, "grbInvoice")
        Me.grbInvoice.Name = "grbInvoice"
        Me.grbInvoice.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtResponse, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCashID, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVendor, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbVendor, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddVendor, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBRCID, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtReason, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblResponsible, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 6, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPatron, 6, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtResponse
        '
        resources.ApplyResources(Me.txtResponse, "txtResponse")
        Me.txtResponse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtResponse, 3)
        Me.txtResponse.Name = "txtResponse"
        Me.txtResponse.ReadOnly = True
        '
        'lblCashID
        '
        resources.ApplyResources(Me.lblCashID, "lblCashID")
        Me.lblCashID.Name = "lblCashID"
        '
        'lblVendor
        '
        resources.ApplyResources(Me.lblVendor, "lblVendor")
        Me.lblVendor.Name = "lblVendor"
        '
        'cmbVendor
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbVendor, 5)
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendor.FormattingEnabled = True
        resources.ApplyResources(Me.cmbVendor, "cmbVendor")
        Me.cmbVendor.Name = "cmbVendor"
        '
        'btnAddVendor
        '
        Me.btnAddVendor.Image = My.Resources.Resources.Add24
        resources.ApplyResources(Me.btnAddVendor, "btnAddVendor")
        Me.btnAddVendor.Name = "btnAddVendor"
        Me.btnAddVendor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'txtBRCID
        '
        Me.txtBRCID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBRCID, "txtBRCID")
        Me.txtBRCID.Name = "txtBRCID"
        Me.txtBRCID.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtReason
        '
        Me.txtReason.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtReason, 5)
        resources.ApplyResources(Me.txtReason, "txtReason")
        Me.txtReason.Name = "txtReason"
        '
        'lblResponsible
        '
        resources.ApplyResources(Me.lblResponsible, "lblResponsible")
        Me.lblResponsible.Name = "lblResponsible"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'btnPatron
        '
        resources.ApplyResources(Me.btnPatron, "btnPatron")
        Me.btnPatron.Name = "btnPatron"
        Me.btnPatron.UseVisualStyleBackColor = True
        '
        'grbBudget
        '
        Me.grbBudget.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.grbBudget, "grbBudget")
        Me.grbBudget.Name = "grbBudget"
        Me.grbBudget.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 6, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblBudget, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtBName, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtApprover, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblApprover, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblBalance, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtBalance, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblBalanceTemp, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtBalancetemp, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.btnSelectBudget, 5, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'lblBudget
        '
        resources.ApplyResources(Me.lblBudget, "lblBudget")
        Me.lblBudget.Name = "lblBudget"
        '
        'txtBName
        '
        Me.txtBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtBName, 4)
        resources.ApplyResources(Me.txtBName, "txtBName")
        Me.txtBName.Name = "txtBName"
        Me.txtBName.ReadOnly = True
        '
        'txtApprover
        '
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtApprover, 5)
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.Name = "txtApprover"
        Me.txtApprover.ReadOnly = True
        '
        'lblApprover
        '
        resources.ApplyResources(Me.lblApprover, "lblApprover")
        Me.lblApprover.Name = "lblApprover"
        '
        'lblBalance
        '
        resources.ApplyResources(Me.lblBalance, "lblBalance")
        Me.lblBalance.Name = "lblBalance"
        '
        'txtBalance
        '
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBalance, "txtBalance")
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        '
        'lblBalanceTemp
        '
        resources.ApplyResources(Me.lblBalanceTemp, "lblBalanceTemp")
        Me.lblBalanceTemp.Name = "lblBalanceTemp"
        '
        'txtBalancetemp
        '
        Me.txtBalancetemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBalancetemp, "txtBalancetemp")
        Me.txtBalancetemp.Name = "txtBalancetemp"
        Me.txtBalancetemp.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'btnSelectBudget
        '
        resources.ApplyResources(Me.btnSelectBudget, "btnSelectBudget")
        Me.btnSelectBudget.Name = "btnSelectBudget"
        Me.btnSelectBudget.UseVisualStyleBackColor = True
        '
        'FrmCreateCashBorrowing
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmCreateCashBorrowing"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grbResource.ResumeLayout(False)
        Me.grbResource.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.grbInvoice.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.grbBudget.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSuggestion As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents grbBudget As System.Windows.Forms.GroupBox
    Friend WithEvents grbInvoice As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents cmbVendor As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAddVendor As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBudget As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents txtApprover As System.Windows.Forms.TextBox
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents lblBalanceTemp As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtBalancetemp As System.Windows.Forms.TextBox
    Friend WithEvents lblApprover As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSelectBudget As System.Windows.Forms.Button
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lblBath As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblCashID As System.Windows.Forms.Label
    Friend WithEvents txtBRCID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblResponsible As System.Windows.Forms.Label
    Friend WithEvents txtResponse As System.Windows.Forms.TextBox
    Friend WithEvents btnPatron As System.Windows.Forms.Button
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColItemNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
