<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddBudgetMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddBudgetMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.grbDetail = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblAmount = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.txtBalance = New System.Windows.Forms.TextBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblApprover = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtApprover = New System.Windows.Forms.TextBox
        Me.txtPatron = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnApproverSearch = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.ckbTransfer = New System.Windows.Forms.CheckBox
        Me.ckbLend = New System.Windows.Forms.CheckBox
        Me.grbBudgetSource = New System.Windows.Forms.GroupBox
        Me.dgvBudgetSource = New System.Windows.Forms.DataGridView
        Me.tsbSubbudget = New System.Windows.Forms.ToolStrip
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.lblCode = New System.Windows.Forms.Label
        Me.lblNameEng = New System.Windows.Forms.Label
        Me.lblNameTh = New System.Windows.Forms.Label
        Me.lblYear = New System.Windows.Forms.Label
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.txtNameENG = New System.Windows.Forms.TextBox
        Me.txtNameTH = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbLocation = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblWarning = New System.Windows.Forms.Label
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColBGSOURCENAME = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColBGID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn
        Me.ColDelete = New System.Windows.Forms.DataGridViewImageColumn
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grbDetail.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbBudgetSource.SuspendLayout()
        CType(Me.dgvBudgetSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsbSubbudget.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.grbDetail)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Name = "Panel1"
        '
        'grbDetail
        '
        Me.grbDetail.Controls.Add(Me.TableLayoutPanel1)
        Me.grbDetail.Controls.Add(Me.grbBudgetSource)
        Me.grbDetail.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.grbDetail, "grbDetail")
        Me.grbDetail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblAmount, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBalance, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBalance, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAmount, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblApprover, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtApprover, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPatron, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 6, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnApproverSearch, 5, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ckbTransfer, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ckbLend, 2, 5)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.lblAmount.Name = "lblAmount"
        '
        'lblBalance
        '
        resources.ApplyResources(Me.lblBalance, "lblBalance")
        Me.lblBalance.Name = "lblBalance"
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBalance, "txtBalance")
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Control
        Me.txtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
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
        'lblApprover
        '
        resources.ApplyResources(Me.lblApprover, "lblApprover")
        Me.lblApprover.Name = "lblApprover"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtApprover
        '
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.BackColor = System.Drawing.SystemColors.Control
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtApprover, 3)
        Me.txtApprover.Name = "txtApprover"
        Me.txtApprover.ReadOnly = True
        '
        'txtPatron
        '
        resources.ApplyResources(Me.txtPatron, "txtPatron")
        Me.txtPatron.BackColor = System.Drawing.SystemColors.Control
        Me.txtPatron.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPatron, 3)
        Me.txtPatron.Name = "txtPatron"
        Me.txtPatron.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'btnApproverSearch
        '
        resources.ApplyResources(Me.btnApproverSearch, "btnApproverSearch")
        Me.btnApproverSearch.Name = "btnApproverSearch"
        Me.btnApproverSearch.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ckbTransfer
        '
        resources.ApplyResources(Me.ckbTransfer, "ckbTransfer")
        Me.ckbTransfer.Checked = True
        Me.ckbTransfer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbTransfer.Name = "ckbTransfer"
        Me.ckbTransfer.UseVisualStyleBackColor = True
        '
        'ckbLend
        '
        resources.ApplyResources(Me.ckbLend, "ckbLend")
        Me.ckbLend.Checked = True
        Me.ckbLend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbLend.Name = "ckbLend"
        Me.ckbLend.UseVisualStyleBackColor = True
        '
        'grbBudgetSource
        '
        Me.grbBudgetSource.Controls.Add(Me.dgvBudgetSource)
        Me.grbBudgetSource.Controls.Add(Me.tsbSubbudget)
        resources.ApplyResources(Me.grbBudgetSource, "grbBudgetSource")
        Me.grbBudgetSource.ForeColor = System.Drawing.Color.Black
        Me.grbBudgetSource.Name = "grbBudgetSource"
        Me.grbBudgetSource.TabStop = False
        '
        'dgvBudgetSource
        '
        Me.dgvBudgetSource.AllowUserToAddRows = False
        Me.dgvBudgetSource.AllowUserToDeleteRows = False
        Me.dgvBudgetSource.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBudgetSource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBudgetSource.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvBudgetSource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBudgetSource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColBGSOURCENAME, Me.ColAmount, Me.ColBGID, Me.ColEdit, Me.ColDelete})
        resources.ApplyResources(Me.dgvBudgetSource, "dgvBudgetSource")
        Me.dgvBudgetSource.Name = "dgvBudgetSource"
        Me.dgvBudgetSource.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBudgetSource.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBudgetSource.RowHeadersVisible = False
        Me.dgvBudgetSource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tsbSubbudget
        '
        Me.tsbSubbudget.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbSubbudget.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsbSubbudget.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.ToolStripButton1, Me.tsbDelete})
        resources.ApplyResources(Me.tsbSubbudget, "tsbSubbudget")
        Me.tsbSubbudget.Name = "tsbSubbudget"
        '
        'tsbAdd
        '
        Me.tsbAdd.Image = Global.PolicyManagement.My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbAdd, "tsbAdd")
        Me.tsbAdd.Name = "tsbAdd"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.PolicyManagement.My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = Global.PolicyManagement.My.Resources.Resources.Delete24x24
        resources.ApplyResources(Me.tsbDelete, "tsbDelete")
        Me.tsbDelete.Name = "tsbDelete"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblCode, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblNameEng, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblNameTh, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblYear, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtYear, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCode, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNameENG, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNameTH, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 6, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 6, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 6, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbLocation, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 6, 3)
        Me.TableLayoutPanel3.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblCode
        '
        resources.ApplyResources(Me.lblCode, "lblCode")
        Me.lblCode.Name = "lblCode"
        '
        'lblNameEng
        '
        resources.ApplyResources(Me.lblNameEng, "lblNameEng")
        Me.lblNameEng.Name = "lblNameEng"
        '
        'lblNameTh
        '
        resources.ApplyResources(Me.lblNameTh, "lblNameTh")
        Me.lblNameTh.Name = "lblNameTh"
        '
        'lblYear
        '
        resources.ApplyResources(Me.lblYear, "lblYear")
        Me.lblYear.Name = "lblYear"
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.SystemColors.Control
        Me.txtYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtYear, "txtYear")
        Me.txtYear.Name = "txtYear"
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtCode, 3)
        resources.ApplyResources(Me.txtCode, "txtCode")
        Me.txtCode.Name = "txtCode"
        '
        'txtNameENG
        '
        Me.txtNameENG.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtNameENG, 5)
        resources.ApplyResources(Me.txtNameENG, "txtNameENG")
        Me.txtNameENG.Name = "txtNameENG"
        '
        'txtNameTH
        '
        Me.txtNameTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtNameTH, 5)
        resources.ApplyResources(Me.txtNameTH, "txtNameTH")
        Me.txtNameTH.Name = "txtNameTH"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Name = "Label10"
        '
        'cmbLocation
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.cmbLocation, 5)
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.Name = "cmbLocation"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Name = "Label14"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblWarning, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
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
        'lblWarning
        '
        resources.ApplyResources(Me.lblWarning, "lblWarning")
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Name = "lblWarning"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = Global.PolicyManagement.My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = Global.PolicyManagement.My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        '
        'ColNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColBGSOURCENAME
        '
        Me.ColBGSOURCENAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        Me.ColBGSOURCENAME.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColBGSOURCENAME, "ColBGSOURCENAME")
        Me.ColBGSOURCENAME.Name = "ColBGSOURCENAME"
        Me.ColBGSOURCENAME.ReadOnly = True
        '
        'ColAmount
        '
        Me.ColAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0.0"
        Me.ColAmount.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColAmount, "ColAmount")
        Me.ColAmount.Name = "ColAmount"
        Me.ColAmount.ReadOnly = True
        '
        'ColBGID
        '
        resources.ApplyResources(Me.ColBGID, "ColBGID")
        Me.ColBGID.Name = "ColBGID"
        Me.ColBGID.ReadOnly = True
        '
        'ColEdit
        '
        Me.ColEdit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = Global.PolicyManagement.My.Resources.Resources.GridEdit16
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.ReadOnly = True
        '
        'ColDelete
        '
        Me.ColDelete.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColDelete, "ColDelete")
        Me.ColDelete.Image = Global.PolicyManagement.My.Resources.Resources.GridDelete16
        Me.ColDelete.Name = "ColDelete"
        Me.ColDelete.ReadOnly = True
        '
        'FrmAddBudgetMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmAddBudgetMain"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.grbDetail.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.grbBudgetSource.ResumeLayout(False)
        Me.grbBudgetSource.PerformLayout()
        CType(Me.dgvBudgetSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsbSubbudget.ResumeLayout(False)
        Me.tsbSubbudget.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblApprover As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ckbTransfer As System.Windows.Forms.CheckBox
    Friend WithEvents ckbLend As System.Windows.Forms.CheckBox
    Friend WithEvents txtApprover As System.Windows.Forms.TextBox
    Friend WithEvents txtPatron As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnApproverSearch As System.Windows.Forms.Button
    Friend WithEvents grbBudgetSource As System.Windows.Forms.GroupBox
    Friend WithEvents tsbSubbudget As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents lblNameEng As System.Windows.Forms.Label
    Friend WithEvents lblNameTh As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents txtNameENG As System.Windows.Forms.TextBox
    Friend WithEvents txtNameTH As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents dgvBudgetSource As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBGSOURCENAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDelete As System.Windows.Forms.DataGridViewImageColumn
End Class
