<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSrlCover
    Inherits BelsaVik._inheritForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblIssue = New System.Windows.Forms.Label With {.Location = New System.Drawing.Point(10, 8), .Size = New System.Drawing.Size(420, 36), .Name = "lblIssue"}
        Me.txtFile = New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(10, 48), .Size = New System.Drawing.Size(330, 22), .ReadOnly = True, .Name = "txtFile"}
        Me.btnBrowse = New System.Windows.Forms.Button With {.Location = New System.Drawing.Point(346, 46), .Size = New System.Drawing.Size(84, 26), .Text = "เลือกไฟล์", .Name = "btnBrowse"}
        Me.picCover = New System.Windows.Forms.PictureBox With {.Location = New System.Drawing.Point(10, 78), .Size = New System.Drawing.Size(420, 260), .SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle, .Name = "picCover"}
        Me.btnUpload = New System.Windows.Forms.Button With {.Location = New System.Drawing.Point(264, 346), .Size = New System.Drawing.Size(80, 26), .Text = "อัปโหลด", .Name = "btnUpload"}
        Me.btnCancel = New System.Windows.Forms.Button With {.Location = New System.Drawing.Point(350, 346), .Size = New System.Drawing.Size(80, 26), .Text = "ยกเลิก", .Name = "btnCancel"}
        Me.ClientSize = New System.Drawing.Size(444, 410)
        Me.pnlBackground.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblIssue, Me.txtFile, Me.btnBrowse, Me.picCover, Me.btnUpload, Me.btnCancel})
        Me.Name = "FrmSrlCover"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "รูปปกวารสาร"
    End Sub
    Friend WithEvents lblIssue As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents picCover As System.Windows.Forms.PictureBox
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
