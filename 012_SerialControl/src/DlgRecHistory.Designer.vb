<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgRecHistory
    Inherits BelsaVik._inheritForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvHistory = New System.Windows.Forms.DataGridView()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.dgvHistory.AllowUserToAddRows = False
        Me.dgvHistory.ReadOnly = True
        Me.dgvHistory.RowHeadersVisible = False
        Me.dgvHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHistory.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvHistory.Columns.Add("ColNo", "#")
        Me.dgvHistory.Columns.Add("ColAction", "การดำเนินการ")
        Me.dgvHistory.Columns.Add("ColOfficer", "ผู้ดำเนินการ")
        Me.dgvHistory.Columns.Add("ColDate", "วันที่")
        Me.dgvHistory.Name = "dgvHistory"
        Me.btnDone.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Text = "ปิด"
        Me.ClientSize = New System.Drawing.Size(600, 360)
        Me.pnlBackground.Controls.Add(Me.dgvHistory)
        Me.pnlBackground.Controls.Add(Me.btnDone)
        Me.Name = "DlgRecHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ประวัติระเบียน"
    End Sub
    Friend WithEvents dgvHistory As System.Windows.Forms.DataGridView
    Friend WithEvents btnDone As System.Windows.Forms.Button
End Class
