<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPTRefill
    Inherits BelsaVik._inheritForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlPatron = New System.Windows.Forms.Panel()
        Me.lblUserCode = New System.Windows.Forms.Label()
        Me.txtUserCode = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.txtType = New System.Windows.Forms.TextBox()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.lblCurrentDeposit = New System.Windows.Forms.Label()
        Me.gbTransaction = New System.Windows.Forms.GroupBox()
        Me.rbtRefill = New System.Windows.Forms.RadioButton()
        Me.rbtRefund = New System.Windows.Forms.RadioButton()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.tsHistory = New System.Windows.Forms.ToolStrip()
        Me.tslHistory = New System.Windows.Forms.ToolStripLabel()
        Me.tsbPrintInvoice = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelInvoice = New System.Windows.Forms.ToolStripButton()
        Me.dgvHistory = New System.Windows.Forms.DataGridView()
        Me.colftid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colfttypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFund = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInvoice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPatron
        '
        Me.pnlPatron.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblUserCode, Me.txtUserCode, Me.btnSearch, Me.lnkSearchPatron, Me.lblName, Me.txtName, Me.lblType, Me.txtType, Me.lblBalance, Me.lblCurrentDeposit})
        Me.pnlPatron.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPatron.Name = "pnlPatron"
        Me.pnlPatron.Size = New System.Drawing.Size(700, 130)
        Me.lblUserCode.Location = New System.Drawing.Point(12, 12)
        Me.lblUserCode.Name = "lblUserCode"
        Me.lblUserCode.Size = New System.Drawing.Size(120, 22)
        Me.lblUserCode.Text = "รหัสสมาชิก"
        Me.txtUserCode.Location = New System.Drawing.Point(140, 10)
        Me.txtUserCode.Name = "txtUserCode"
        Me.txtUserCode.Size = New System.Drawing.Size(200, 22)
        Me.btnSearch.Image = My.Resources.Resources.FormSearch20
        Me.btnSearch.Location = New System.Drawing.Point(346, 8)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(30, 26)
        Me.btnSearch.UseVisualStyleBackColor = True
        Me.lnkSearchPatron.Location = New System.Drawing.Point(384, 12)
        Me.lnkSearchPatron.Name = "lnkSearchPatron"
        Me.lnkSearchPatron.Size = New System.Drawing.Size(150, 22)
        Me.lnkSearchPatron.TabStop = True
        Me.lnkSearchPatron.Text = "ค้นหาสมาชิก"
        Me.lblName.Location = New System.Drawing.Point(12, 42)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(120, 22)
        Me.lblName.Text = "ชื่อ - สกุล"
        Me.txtName.Location = New System.Drawing.Point(140, 40)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(394, 22)
        Me.lblType.Location = New System.Drawing.Point(12, 72)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(120, 22)
        Me.lblType.Text = "ประเภทสมาชิก"
        Me.txtType.Location = New System.Drawing.Point(140, 70)
        Me.txtType.Name = "txtType"
        Me.txtType.ReadOnly = True
        Me.txtType.Size = New System.Drawing.Size(394, 22)
        Me.lblBalance.Location = New System.Drawing.Point(12, 102)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(120, 22)
        Me.lblBalance.Text = "ยอดเงินคงเหลือ"
        Me.lblCurrentDeposit.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblCurrentDeposit.Location = New System.Drawing.Point(140, 100)
        Me.lblCurrentDeposit.Name = "lblCurrentDeposit"
        Me.lblCurrentDeposit.Size = New System.Drawing.Size(200, 24)
        Me.lblCurrentDeposit.Text = "0.00"
        '
        'gbTransaction
        '
        Me.gbTransaction.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtRefill, Me.rbtRefund, Me.lblAmount, Me.txtAmount, Me.btnSave})
        Me.gbTransaction.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbTransaction.Name = "gbTransaction"
        Me.gbTransaction.Size = New System.Drawing.Size(700, 64)
        Me.gbTransaction.Text = "ทำรายการ"
        Me.rbtRefill.Checked = True
        Me.rbtRefill.Location = New System.Drawing.Point(12, 24)
        Me.rbtRefill.Name = "rbtRefill"
        Me.rbtRefill.Size = New System.Drawing.Size(100, 24)
        Me.rbtRefill.Text = "เติมเงิน"
        Me.rbtRefund.Location = New System.Drawing.Point(116, 24)
        Me.rbtRefund.Name = "rbtRefund"
        Me.rbtRefund.Size = New System.Drawing.Size(100, 24)
        Me.rbtRefund.Text = "คืนเงิน"
        Me.lblAmount.Location = New System.Drawing.Point(224, 27)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(80, 22)
        Me.lblAmount.Text = "จำนวนเงิน"
        Me.txtAmount.Location = New System.Drawing.Point(306, 24)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(120, 22)
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.btnSave.Image = My.Resources.Resources.Save24
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(436, 18)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 34)
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tsHistory
        '
        Me.tsHistory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslHistory, Me.tsbPrintInvoice, Me.tsbCancelInvoice})
        Me.tsHistory.Dock = System.Windows.Forms.DockStyle.Top
        Me.tsHistory.Name = "tsHistory"
        Me.tslHistory.Name = "tslHistory"
        Me.tslHistory.Text = "ประวัติการเงิน"
        Me.tsbPrintInvoice.Image = My.Resources.Resources.Print32
        Me.tsbPrintInvoice.Name = "tsbPrintInvoice"
        Me.tsbPrintInvoice.Text = "พิมพ์ใบเสร็จ"
        Me.tsbCancelInvoice.Image = My.Resources.Resources.GridDelete16
        Me.tsbCancelInvoice.Name = "tsbCancelInvoice"
        Me.tsbCancelInvoice.Text = "ยกเลิกรายการ"
        '
        'dgvHistory
        '
        Me.dgvHistory.AllowUserToAddRows = False
        Me.dgvHistory.AllowUserToDeleteRows = False
        Me.dgvHistory.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colftid, Me.colfttypeid, Me.colDate, Me.colType, Me.colFund, Me.colAmount, Me.colInvoice, Me.colOfficer})
        Me.dgvHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHistory.MultiSelect = False
        Me.dgvHistory.Name = "dgvHistory"
        Me.dgvHistory.ReadOnly = True
        Me.dgvHistory.RowHeadersVisible = False
        Me.dgvHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.colftid.Name = "colftid"
        Me.colftid.Visible = False
        Me.colfttypeid.Name = "colfttypeid"
        Me.colfttypeid.Visible = False
        Me.colDate.HeaderText = "วันที่"
        Me.colDate.Name = "colDate"
        Me.colType.HeaderText = "รายการ"
        Me.colType.Name = "colType"
        Me.colFund.HeaderText = "จำนวนเงิน"
        Me.colFund.Name = "colFund"
        Me.colAmount.HeaderText = "คงเหลือ"
        Me.colAmount.Name = "colAmount"
        Me.colInvoice.HeaderText = "เลขที่ใบเสร็จ"
        Me.colInvoice.Name = "colInvoice"
        Me.colOfficer.HeaderText = "เจ้าหน้าที่"
        Me.colOfficer.Name = "colOfficer"
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvHistory)
        Me.pnlBackground.Controls.Add(Me.tsHistory)
        Me.pnlBackground.Controls.Add(Me.gbTransaction)
        Me.pnlBackground.Controls.Add(Me.pnlPatron)
        '
        'FrmPTRefill
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Name = "FrmPTRefill"
        Me.Text = "เงินฝากสมาชิก"
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlPatron As System.Windows.Forms.Panel
    Friend WithEvents lblUserCode As System.Windows.Forms.Label
    Friend WithEvents txtUserCode As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lnkSearchPatron As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents lblCurrentDeposit As System.Windows.Forms.Label
    Friend WithEvents gbTransaction As System.Windows.Forms.GroupBox
    Friend WithEvents rbtRefill As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRefund As System.Windows.Forms.RadioButton
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents tsHistory As System.Windows.Forms.ToolStrip
    Friend WithEvents tslHistory As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbPrintInvoice As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelInvoice As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvHistory As System.Windows.Forms.DataGridView
    Friend WithEvents colftid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colfttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFund As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvoice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficer As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
