<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClearCash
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClearCash))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbInvoice = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCashID = New System.Windows.Forms.Label()
        Me.txtBRCID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblResponsible = New System.Windows.Forms.Label()
        Me.txtResponse = New System.Windows.Forms.TextBox()
        Me.lblVendor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBName = New System.Windows.Forms.TextBox()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.txtBrcNo = New System.Windows.Forms.TextBox()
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
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coleprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbBudget = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBudget = New System.Windows.Forms.Label()
        Me.txtBorrowing = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtClear = New System.Windows.Forms.TextBox()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblApprover = New System.Windows.Forms.Label()
        Me.txtUse = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFee = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.pnlBackground.SuspendLayout()
        Me.grbInvoice.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbBudget.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbResource)
        Me.pnlBackground.Controls.Add(Me.grbInvoice)
        Me.pnlBackground.Controls.Add(Me.grbBudget)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        resources.ApplyResources(Me.lblTitle, "lblTitle")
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
        Me.TableLayoutPanel1.Controls.Add(Me.lblCashID, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBRCID, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblResponsible, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtResponse, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVendor, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBName, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbVendor, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBrcNo, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblCashID
        '
        resources.ApplyResources(Me.lblCashID, "lblCashID")
        Me.lblCashID.Name = "lblCashID"
        '
        'txtBRCID
        '
        Me.txtBRCID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBRCID, "txtBRCID")
        Me.txtBRCID.Name = "txtBRCID"
        Me.txtBRCID.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lblResponsible
        '
        resources.ApplyResources(Me.lblResponsible, "lblResponsible")
        Me.lblResponsible.Name = "lblResponsible"
        '
        'txtResponse
        '
        resources.ApplyResources(Me.txtResponse, "txtResponse")
        Me.txtResponse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtResponse, 2)
        Me.txtResponse.Name = "txtResponse"
        Me.txtResponse.ReadOnly = True
        '
        'lblVendor
        '
        resources.ApplyResources(Me.lblVendor, "lblVendor")
        Me.lblVendor.Name = "lblVendor"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtBName
        '
        resources.ApplyResources(Me.txtBName, "txtBName")
        Me.txtBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtBName, 4)
        Me.txtBName.Name = "txtBName"
        Me.txtBName.ReadOnly = True
        '
        'cmbVendor
        '
        resources.ApplyResources(Me.cmbVendor, "cmbVendor")
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbVendor, 4)
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVendor.FormattingEnabled = True
        Me.cmbVendor.Name = "cmbVendor"
        '
        'txtBrcNo
        '
        Me.txtBrcNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtBrcNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBrcNo, "txtBrcNo")
        Me.txtBrcNo.Name = "txtBrcNo"
        Me.txtBrcNo.ReadOnly = True
        '
        'grbResource
        '
        Me.grbResource.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.grbResource, "grbResource")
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
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSuggestion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSuggestion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSuggestion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuggestion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSuggestion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColItemNo, Me.Colacqbibid, Me.ColitemTitle, Me.ColISBN, Me.DataGridViewTextBoxColumn1, Me.ColYEAR, Me.ColEDITION, Me.ColPRICE, Me.Colquantity, Me.Coleprice})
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColItemNo.DefaultCellStyle = DataGridViewCellStyle5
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.FillWeight = 5.0!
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
        Me.ColPRICE.DataPropertyName = "netprice"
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
        'Coleprice
        '
        resources.ApplyResources(Me.Coleprice, "Coleprice")
        Me.Coleprice.Name = "Coleprice"
        Me.Coleprice.ReadOnly = True
        '
        'grbBudget
        '
        resources.ApplyResources(Me.grbBudget, "grbBudget")
        Me.grbBudget.Controls.Add(Me.TableLayoutPanel4)
        Me.grbBudget.Name = "grbBudget"
        Me.grbBudget.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.lblBudget, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtBorrowing, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtClear, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblResult, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblApprover, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtUse, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtFee, 1, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'lblBudget
        '
        resources.ApplyResources(Me.lblBudget, "lblBudget")
        Me.lblBudget.Name = "lblBudget"
        '
        'txtBorrowing
        '
        Me.txtBorrowing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBorrowing, "txtBorrowing")
        Me.txtBorrowing.Name = "txtBorrowing"
        Me.txtBorrowing.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtClear
        '
        Me.txtClear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtClear, "txtClear")
        Me.txtClear.Name = "txtClear"
        Me.txtClear.ReadOnly = True
        '
        'lblResult
        '
        resources.ApplyResources(Me.lblResult, "lblResult")
        Me.TableLayoutPanel4.SetColumnSpan(Me.lblResult, 5)
        Me.lblResult.ForeColor = System.Drawing.Color.Red
        Me.lblResult.Name = "lblResult"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblApprover
        '
        resources.ApplyResources(Me.lblApprover, "lblApprover")
        Me.lblApprover.Name = "lblApprover"
        '
        'txtUse
        '
        Me.txtUse.BackColor = System.Drawing.SystemColors.Control
        Me.txtUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtUse, "txtUse")
        Me.txtUse.Name = "txtUse"
        Me.txtUse.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtFee
        '
        Me.txtFee.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFee, "txtFee")
        Me.txtFee.Name = "txtFee"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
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
        'FrmClearCash
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmClearCash"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grbInvoice.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.grbResource.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbBudget.ResumeLayout(False)
        Me.grbBudget.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbInvoice As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCashID As System.Windows.Forms.Label
    Friend WithEvents txtBRCID As System.Windows.Forms.TextBox
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSuggestion As System.Windows.Forms.DataGridView
    Friend WithEvents grbBudget As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBudget As System.Windows.Forms.Label
    Friend WithEvents txtBorrowing As System.Windows.Forms.TextBox
    Friend WithEvents txtUse As System.Windows.Forms.TextBox
    Friend WithEvents lblApprover As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents txtClear As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmbVendor As System.Windows.Forms.ComboBox
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFee As System.Windows.Forms.TextBox
    Friend WithEvents lblResponsible As System.Windows.Forms.Label
    Friend WithEvents txtResponse As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBrcNo As System.Windows.Forms.TextBox
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColItemNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coleprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
