<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPTRecover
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
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.lblKeyword = New System.Windows.Forms.Label()
        Me.txtKeyword = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.tsRecover = New System.Windows.Forms.ToolStrip()
        Me.tsbRecover = New System.Windows.Forms.ToolStripButton()
        Me.dgvUser = New System.Windows.Forms.DataGridView()
        Me.colCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUserid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblKeyword, Me.txtKeyword, Me.btnSearch})
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(700, 44)
        Me.lblKeyword.Location = New System.Drawing.Point(12, 14)
        Me.lblKeyword.Name = "lblKeyword"
        Me.lblKeyword.Size = New System.Drawing.Size(160, 22)
        Me.lblKeyword.Text = "รหัสสมาชิก / ชื่อ - สกุล"
        Me.txtKeyword.Location = New System.Drawing.Point(176, 11)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(260, 22)
        Me.btnSearch.Image = My.Resources.Resources.FormSearch20
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(444, 8)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(90, 28)
        Me.btnSearch.Text = "ค้นหา"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'tsRecover
        '
        Me.tsRecover.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRecover})
        Me.tsRecover.Dock = System.Windows.Forms.DockStyle.Top
        Me.tsRecover.Name = "tsRecover"
        Me.tsbRecover.Image = My.Resources.Resources.Refresh32
        Me.tsbRecover.Name = "tsbRecover"
        Me.tsbRecover.Text = "กู้คืนสมาชิกที่เลือก"
        '
        'dgvUser
        '
        Me.dgvUser.AllowUserToAddRows = False
        Me.dgvUser.AllowUserToDeleteRows = False
        Me.dgvUser.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheck, Me.colBarcode, Me.colName, Me.colType, Me.colUserid})
        Me.dgvUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUser.Name = "dgvUser"
        Me.dgvUser.RowHeadersVisible = False
        Me.colCheck.FillWeight = 20.0!
        Me.colCheck.HeaderText = ""
        Me.colCheck.Name = "colCheck"
        Me.colBarcode.HeaderText = "รหัสสมาชิก"
        Me.colBarcode.Name = "colBarcode"
        Me.colBarcode.ReadOnly = True
        Me.colName.HeaderText = "ชื่อ - สกุล"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colType.HeaderText = "ประเภทสมาชิก"
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colUserid.Name = "colUserid"
        Me.colUserid.Visible = False
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvUser)
        Me.pnlBackground.Controls.Add(Me.tsRecover)
        Me.pnlBackground.Controls.Add(Me.pnlSearch)
        '
        'FrmPTRecover
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Name = "FrmPTRecover"
        Me.Text = "กู้คืนข้อมูลสมาชิก"
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents lblKeyword As System.Windows.Forms.Label
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents tsRecover As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRecover As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvUser As System.Windows.Forms.DataGridView
    Friend WithEvents colCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUserid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
