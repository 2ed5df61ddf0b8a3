<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgChangeBudget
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgChangeBudget))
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtBBalanceTemp = New System.Windows.Forms.TextBox()
        Me.txtBBalance = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBCode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBYear = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.txtBAmount = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.btnSelectBudget = New System.Windows.Forms.Button()
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckbAll = New System.Windows.Forms.CheckBox()
        Me.dgvResource = New System.Windows.Forms.DataGridView()
        Me.ColCheck2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQBIBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRepeatNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYEAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnetprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colqty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.brnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbResource)
        Me.pnlBackground.Controls.Add(Me.GroupBox3)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 4, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.Label49, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBBalanceTemp, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBBalance, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 2, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBCode, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 2, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBName, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 4, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBYear, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblStatus, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBAmount, 4, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.FlowLayoutPanel1, 2, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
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
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'txtBBalanceTemp
        '
        Me.txtBBalanceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBBalanceTemp, "txtBBalanceTemp")
        Me.txtBBalanceTemp.Name = "txtBBalanceTemp"
        Me.txtBBalanceTemp.ReadOnly = True
        '
        'txtBBalance
        '
        Me.txtBBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBBalance, "txtBBalance")
        Me.txtBBalance.Name = "txtBBalance"
        Me.txtBBalance.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtBCode
        '
        Me.txtBCode.BackColor = System.Drawing.SystemColors.Control
        Me.txtBCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBCode, 2)
        resources.ApplyResources(Me.txtBCode, "txtBCode")
        Me.txtBCode.Name = "txtBCode"
        Me.txtBCode.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtBName
        '
        Me.txtBName.BackColor = System.Drawing.SystemColors.Control
        Me.txtBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBName, 4)
        resources.ApplyResources(Me.txtBName, "txtBName")
        Me.txtBName.Name = "txtBName"
        Me.txtBName.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtBYear
        '
        Me.txtBYear.BackColor = System.Drawing.SystemColors.Control
        Me.txtBYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBYear, "txtBYear")
        Me.txtBYear.Name = "txtBYear"
        Me.txtBYear.ReadOnly = True
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.Name = "lblStatus"
        '
        'txtBAmount
        '
        Me.txtBAmount.BackColor = System.Drawing.SystemColors.Control
        Me.txtBAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBAmount, "txtBAmount")
        Me.txtBAmount.Name = "txtBAmount"
        Me.txtBAmount.ReadOnly = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label50)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSelectBudget)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.ForeColor = System.Drawing.Color.Red
        Me.Label50.Name = "Label50"
        '
        'btnSelectBudget
        '
        Me.btnSelectBudget.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSelectBudget, "btnSelectBudget")
        Me.btnSelectBudget.Name = "btnSelectBudget"
        Me.btnSelectBudget.UseVisualStyleBackColor = True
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
        Me.dgvResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck2, Me.ColNo, Me.ColACQBIBID, Me.ColRepeatNote, Me.ColitemTitle, Me.ColISBN, Me.ColVDNAME, Me.ColYEAR, Me.ColEDITION, Me.ColPRICE, Me.Coldiscount, Me.Colnetprice, Me.Colqty, Me.Coltotal})
        resources.ApplyResources(Me.dgvResource, "dgvResource")
        Me.dgvResource.MultiSelect = False
        Me.dgvResource.Name = "dgvResource"
        Me.dgvResource.ReadOnly = True
        Me.dgvResource.RowHeadersVisible = False
        Me.dgvResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck2
        '
        Me.ColCheck2.Frozen = True
        resources.ApplyResources(Me.ColCheck2, "ColCheck2")
        Me.ColCheck2.Name = "ColCheck2"
        Me.ColCheck2.ReadOnly = True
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
        'ColACQBIBID
        '
        Me.ColACQBIBID.DataPropertyName = "ACQBIBID"
        resources.ApplyResources(Me.ColACQBIBID, "ColACQBIBID")
        Me.ColACQBIBID.Name = "ColACQBIBID"
        Me.ColACQBIBID.ReadOnly = True
        '
        'ColRepeatNote
        '
        Me.ColRepeatNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColRepeatNote.DataPropertyName = "repeatflag"
        resources.ApplyResources(Me.ColRepeatNote, "ColRepeatNote")
        Me.ColRepeatNote.Name = "ColRepeatNote"
        Me.ColRepeatNote.ReadOnly = True
        '
        'ColitemTitle
        '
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
        Me.ColPRICE.DataPropertyName = "price"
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
        Me.Colnetprice.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Colnetprice, "Colnetprice")
        Me.Colnetprice.Name = "Colnetprice"
        Me.Colnetprice.ReadOnly = True
        '
        'Colqty
        '
        Me.Colqty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colqty.DataPropertyName = "qty"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colqty.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Colqty, "Colqty")
        Me.Colqty.Name = "Colqty"
        Me.Colqty.ReadOnly = True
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.brnCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'brnCancel
        '
        resources.ApplyResources(Me.brnCancel, "brnCancel")
        Me.brnCancel.Name = "brnCancel"
        Me.brnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'DlgChangeBudget
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "DlgChangeBudget"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.grbResource.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtBAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtBBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents btnSelectBudget As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBBalanceTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents txtBCode As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents dgvResource As System.Windows.Forms.DataGridView
    Friend WithEvents ckbAll As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents brnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBYear As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ColCheck2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRepeatNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYEAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEDITION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colqty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
