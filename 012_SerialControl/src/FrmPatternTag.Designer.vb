<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPatternTag
    Inherits BelsaVik._inheritForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInd = New System.Windows.Forms.Label With {.Text = "Indicator", .Location = New System.Drawing.Point(10, 12), .AutoSize = True, .Name = "lblInd"}
        Me.cmbInd1 = New System.Windows.Forms.ComboBox With {.Location = New System.Drawing.Point(90, 8), .Width = 50, .Name = "cmbInd1"}
        Me.cmbInd2 = New System.Windows.Forms.ComboBox With {.Location = New System.Drawing.Point(146, 8), .Width = 50, .Name = "cmbInd2"}
        Me.lblFreq = New System.Windows.Forms.Label With {.Text = "ความถี่ ($w)", .Location = New System.Drawing.Point(214, 12), .AutoSize = True, .Name = "lblFreq"}
        Me.cmbFreq = New System.Windows.Forms.ComboBox With {.Location = New System.Drawing.Point(300, 8), .Width = 200, .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList, .Name = "cmbFreq"}
        Me.dgvSubfield = New System.Windows.Forms.DataGridView With {.Location = New System.Drawing.Point(10, 40), .Size = New System.Drawing.Size(490, 260), .RowHeadersVisible = False, .Name = "dgvSubfield", .AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill}
        Me.dgvSubfield.Columns.Add("ColCode", "Subfield")
        Me.dgvSubfield.Columns.Add("ColValue", "ข้อมูล")
        Me.dgvSubfield.Columns.Add("ColDesc", "คำอธิบาย")
        Me.dgvSubfield.Columns(0).FillWeight = 20
        Me.dgvSubfield.Columns(2).ReadOnly = True
        Me.btnOK = New System.Windows.Forms.Button With {.Text = "ตกลง", .Location = New System.Drawing.Point(344, 308), .Size = New System.Drawing.Size(75, 26), .Name = "btnOK"}
        Me.btnCancel = New System.Windows.Forms.Button With {.Text = "ยกเลิก", .Location = New System.Drawing.Point(425, 308), .Size = New System.Drawing.Size(75, 26), .Name = "btnCancel"}
        Me.ClientSize = New System.Drawing.Size(514, 370)
        Me.pnlBackground.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblInd, Me.cmbInd1, Me.cmbInd2, Me.lblFreq, Me.cmbFreq, Me.dgvSubfield, Me.btnOK, Me.btnCancel})
        Me.Name = "FrmPatternTag"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "รูปแบบการออกวารสาร"
    End Sub
    Friend WithEvents lblInd As System.Windows.Forms.Label
    Friend WithEvents cmbInd1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInd2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFreq As System.Windows.Forms.Label
    Friend WithEvents cmbFreq As System.Windows.Forms.ComboBox
    Friend WithEvents dgvSubfield As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
