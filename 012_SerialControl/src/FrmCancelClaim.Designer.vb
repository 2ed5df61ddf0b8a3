<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCancelClaim
    Inherits BelsaVik._inheritForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblIssue = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblIssue.Location = New System.Drawing.Point(10, 8)
        Me.lblIssue.Size = New System.Drawing.Size(400, 40)
        Me.lblIssue.Name = "lblIssue"
        Me.lblNote.Location = New System.Drawing.Point(10, 52)
        Me.lblNote.AutoSize = True
        Me.lblNote.Text = "เหตุผลที่ยกเลิกการทวง"
        Me.lblNote.Name = "lblNote"
        Me.txtNote.Location = New System.Drawing.Point(10, 72)
        Me.txtNote.Size = New System.Drawing.Size(400, 60)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.btnSave.Location = New System.Drawing.Point(254, 140)
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.Text = "ตกลง"
        Me.btnSave.Name = "btnSave"
        Me.btnCancel.Location = New System.Drawing.Point(335, 140)
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.Name = "btnCancel"
        Me.ClientSize = New System.Drawing.Size(424, 200)
        Me.pnlBackground.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblIssue, Me.lblNote, Me.txtNote, Me.btnSave, Me.btnCancel})
        Me.Name = "FrmCancelClaim"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ยกเลิกการทวงวารสาร"
    End Sub
    Friend WithEvents lblIssue As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
