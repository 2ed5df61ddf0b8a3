<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgCancelPODoc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgCancelPODoc))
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
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckbAll = New System.Windows.Forms.CheckBox()
        Me.dgvResource = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYEAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnetprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtVendor = New System.Windows.Forms.TextBox()
        Me.pnlBackground.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbResource)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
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
        Me.Panel1.Controls.Add(Me.ckbAll)
        Me.Panel1.Controls.Add(Me.dgvResource)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ckbAll
        '
        resources.ApplyResources(Me.ckbAll, "ckbAll")
        Me.ckbAll.Name = "ckbAll"
        Me.ckbAll.UseVisualStyleBackColor = True
        '
        'dgvResource
        '
        Me.dgvResource.AllowUserToAddRows = False
        Me.dgvResource.AllowUserToDeleteRows = False
        Me.dgvResource.AllowUserToOrderColumns = True
        Me.dgvResource.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvResource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvResource.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvResource.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvResource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.Colacqbibid, Me.ColitemTitle, Me.ColISBN, Me.ColVDNAME, Me.ColYEAR, Me.ColEDITION, Me.ColPRICE, Me.Coldiscount, Me.Colnetprice, Me.Colquantity, Me.Coltotal})
        resources.ApplyResources(Me.dgvResource, "dgvResource")
        Me.dgvResource.MultiSelect = False
        Me.dgvResource.Name = "dgvResource"
        Me.dgvResource.ReadOnly = True
        Me.dgvResource.RowHeadersVisible = False
        Me.dgvResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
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
        Me.ColISBN.DataPropertyName = "ISBN"
        resources.ApplyResources(Me.ColISBN, "ColISBN")
        Me.ColISBN.Name = "ColISBN"
        Me.ColISBN.ReadOnly = True
        '
        'ColVDNAME
        '
        Me.ColVDNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColVDNAME.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.ColVDNAME, "ColVDNAME")
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        '
        'ColYEAR
        '
        Me.ColYEAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColYEAR.DataPropertyName = "YEAR"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColYEAR.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColYEAR, "ColYEAR")
        Me.ColYEAR.Name = "ColYEAR"
        Me.ColYEAR.ReadOnly = True
        '
        'ColEDITION
        '
        Me.ColEDITION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColEDITION.DataPropertyName = "EDITION"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColEDITION.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColEDITION, "ColEDITION")
        Me.ColEDITION.Name = "ColEDITION"
        Me.ColEDITION.ReadOnly = True
        '
        'ColPRICE
        '
        Me.ColPRICE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPRICE.DataPropertyName = "PRICE"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.ColPRICE.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColPRICE, "ColPRICE")
        Me.ColPRICE.Name = "ColPRICE"
        Me.ColPRICE.ReadOnly = True
        '
        'Coldiscount
        '
        Me.Coldiscount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Coldiscount.DataPropertyName = "discount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Coldiscount.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Coldiscount, "Coldiscount")
        Me.Coldiscount.Name = "Coldiscount"
        Me.Coldiscount.ReadOnly = True
        '
        'Colnetprice
        '
        Me.Colnetprice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colnetprice.DataPropertyName = "netprice"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Colnetprice.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Colnetprice, "Colnetprice")
        Me.Colnetprice.Name = "Colnetprice"
        Me.Colnetprice.ReadOnly = True
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colquantity.DataPropertyName = "quantity"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Colquantity, "Colquantity")
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        '
        'Coltotal
        '
        Me.Coltotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Coltotal.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Coltotal, "Coltotal")
        Me.Coltotal.Name = "Coltotal"
        Me.Coltotal.ReadOnly = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtVendor, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtVendor
        '
        resources.ApplyResources(Me.txtVendor, "txtVendor")
        Me.txtVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVendor.Name = "txtVendor"
        Me.txtVendor.ReadOnly = True
        '
        'DlgCancelPODoc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "DlgCancelPODoc"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grbResource.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVendor As System.Windows.Forms.TextBox
    Friend WithEvents dgvResource As System.Windows.Forms.DataGridView
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ckbAll As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
