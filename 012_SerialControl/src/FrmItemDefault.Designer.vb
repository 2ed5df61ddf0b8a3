<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmItemDefault
    Inherits BelsaVik._inheritForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpDefault = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tlpDefault.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDefault.ColumnCount = 3
        Me.tlpDefault.RowCount = 7
        Me.tlpDefault.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130))
        Me.tlpDefault.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.tlpDefault.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
        Me.tlpDefault.Name = "tlpDefault"
        Me.tlpDefault.Controls.Add(New System.Windows.Forms.Label With {.Text = "ฉบับ", .AutoSize = True, .Name = "lblIssue"}, 1, 0)
        Me.tlpDefault.Controls.Add(New System.Windows.Forms.Label With {.Text = "เล่มเย็บ", .AutoSize = True, .Name = "lblBind"}, 2, 0)
        Dim captions() As String = {"ประเภททรัพยากร", "สถานะ", "สถานที่จัดเก็บ", "สถานที่ปัจจุบัน", "คอลเลกชัน"}
        For i As Integer = 0 To captions.Length - 1
            Me.tlpDefault.Controls.Add(New System.Windows.Forms.Label With {.Text = captions(i), .AutoSize = True, .Name = "lbl" & i}, 0, i + 1)
            Me.tlpDefault.Controls.Add(New System.Windows.Forms.ComboBox With {.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList, .Dock = System.Windows.Forms.DockStyle.Fill, .Name = "cmbIssue" & i}, 1, i + 1)
            Me.tlpDefault.Controls.Add(New System.Windows.Forms.ComboBox With {.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList, .Dock = System.Windows.Forms.DockStyle.Fill, .Name = "cmbBind" & i}, 2, i + 1)
        Next
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.Name = "btnSave"
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.Name = "btnCancel"
        Me.tlpDefault.Controls.Add(Me.btnSave, 1, 6)
        Me.tlpDefault.Controls.Add(Me.btnCancel, 2, 6)
        Me.ClientSize = New System.Drawing.Size(560, 260)
        Me.pnlBackground.Controls.Add(Me.tlpDefault)
        Me.Name = "FrmItemDefault"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ค่าเริ่มต้นของรายการทรัพยากรวารสาร"
    End Sub
    Friend WithEvents tlpDefault As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
