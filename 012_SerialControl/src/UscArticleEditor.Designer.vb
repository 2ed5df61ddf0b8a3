<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UscArticleEditor
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel With {.Dock = System.Windows.Forms.DockStyle.Top, .Height = 62, .Name = "pnlTop"}
        Me.lblIssue = New System.Windows.Forms.Label With {.Location = New System.Drawing.Point(6, 6), .AutoSize = True, .Name = "lblIssue"}
        Me.lblLeader = New System.Windows.Forms.Label With {.Text = "Leader", .Location = New System.Drawing.Point(6, 36), .AutoSize = True, .Name = "lblLeader"}
        Me.txtLeader = New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(60, 32), .Width = 200, .Name = "txtLeader"}
        Me.btnAddTag = New System.Windows.Forms.Button With {.Text = "เพิ่มเขตข้อมูล", .Location = New System.Drawing.Point(270, 30), .AutoSize = True, .Name = "btnAddTag"}
        Me.btnDelTag = New System.Windows.Forms.Button With {.Text = "ลบเขตข้อมูล", .Location = New System.Drawing.Point(380, 30), .AutoSize = True, .Name = "btnDelTag"}
        Me.btnHelp = New System.Windows.Forms.Button With {.Text = "คู่มือ MARC", .Location = New System.Drawing.Point(490, 30), .AutoSize = True, .Name = "btnHelp"}
        Me.btnSave = New System.Windows.Forms.Button With {.Text = "บันทึก", .Location = New System.Drawing.Point(600, 30), .AutoSize = True, .Name = "btnSave"}
        Me.pnlTop.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblIssue, Me.lblLeader, Me.txtLeader, Me.btnAddTag, Me.btnDelTag, Me.btnHelp, Me.btnSave})
        Me.dgvWorksheet = New System.Windows.Forms.DataGridView With {.Dock = System.Windows.Forms.DockStyle.Fill, .RowHeadersVisible = False, .Name = "dgvWorksheet", .AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill}
        Me.dgvWorksheet.Columns.Add("ColTag", "Tag")
        Me.dgvWorksheet.Columns.Add("ColI1", "I1")
        Me.dgvWorksheet.Columns.Add("ColI2", "I2")
        Me.dgvWorksheet.Columns.Add("ColData", "Data")
        Me.dgvWorksheet.Columns(0).FillWeight = 10
        Me.dgvWorksheet.Columns(1).FillWeight = 6
        Me.dgvWorksheet.Columns(2).FillWeight = 6
        Me.dgvWorksheet.Columns(3).FillWeight = 78
        Me.Controls.Add(Me.dgvWorksheet)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "UscArticleEditor"
        Me.Size = New System.Drawing.Size(760, 460)
    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblIssue As System.Windows.Forms.Label
    Friend WithEvents lblLeader As System.Windows.Forms.Label
    Friend WithEvents txtLeader As System.Windows.Forms.TextBox
    Friend WithEvents btnAddTag As System.Windows.Forms.Button
    Friend WithEvents btnDelTag As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents dgvWorksheet As System.Windows.Forms.DataGridView
End Class
