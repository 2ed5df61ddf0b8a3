<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckInCard
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpCard = New System.Windows.Forms.TableLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .ColumnCount = 2, .Name = "tlpCard", .Padding = New System.Windows.Forms.Padding(6)}
        Me.tlpCard.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220))
        Me.tlpCard.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100))
        Me.cmbLine = New System.Windows.Forms.ComboBox With {.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList, .Width = 120, .Name = "cmbLine", .DisplayMember = "Key"}
        Me.lblPattern = New System.Windows.Forms.Label With {.AutoSize = True, .Name = "lblPattern"}
        Me.dgvStart = New System.Windows.Forms.DataGridView With {.Dock = System.Windows.Forms.DockStyle.Fill, .Height = 180, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .Name = "dgvStart", .AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill}
        Me.dgvStart.Columns.Add("ColCode", "")
        Me.dgvStart.Columns.Add("ColCaption", "ป้ายระบุ")
        Me.dgvStart.Columns.Add("ColValue", "ฉบับแรก")
        Me.dgvStart.Columns(0).Visible = False
        Me.dgvStart.Columns(1).ReadOnly = True
        Me.dtpExpect = New System.Windows.Forms.DateTimePicker With {.Format = System.Windows.Forms.DateTimePickerFormat.Short, .Width = 160, .Name = "dtpExpect"}
        Me.nudYears = New System.Windows.Forms.NumericUpDown With {.Minimum = 1, .Maximum = 10, .Width = 80, .Name = "nudYears"}
        Me.chkIndex = New System.Windows.Forms.CheckBox With {.AutoSize = True, .Text = "ทำดรรชนีบทความ", .Name = "chkIndex"}
        Me.nudClaim = New System.Windows.Forms.NumericUpDown With {.Maximum = 999, .Width = 80, .Name = "nudClaim"}
        Me.nudReclaim = New System.Windows.Forms.NumericUpDown With {.Maximum = 999, .Width = 80, .Name = "nudReclaim"}
        Me.nudMaxClaim = New System.Windows.Forms.NumericUpDown With {.Maximum = 99, .Width = 80, .Name = "nudMaxClaim"}
        Me.nudUnitBind = New System.Windows.Forms.NumericUpDown With {.Maximum = 999, .Width = 80, .Name = "nudUnitBind"}
        Me.nudBindDelay = New System.Windows.Forms.NumericUpDown With {.Maximum = 999, .Width = 80, .Name = "nudBindDelay"}
        Me.btnGenerate = New System.Windows.Forms.Button With {.AutoSize = True, .Text = "สร้างรายการฉบับที่คาดว่าจะได้รับ", .Name = "btnGenerate"}
        Dim rows As New List(Of Tuple(Of String, System.Windows.Forms.Control)) From {
            Tuple.Create("รูปแบบการออก (853)", CType(Me.cmbLine, System.Windows.Forms.Control)),
            Tuple.Create("", CType(Me.lblPattern, System.Windows.Forms.Control)),
            Tuple.Create("ฉบับแรก", CType(Me.dgvStart, System.Windows.Forms.Control)),
            Tuple.Create("วันที่คาดว่าจะได้รับฉบับแรก", CType(Me.dtpExpect, System.Windows.Forms.Control)),
            Tuple.Create("จำนวนปีของรอบการสั่งซื้อ", CType(Me.nudYears, System.Windows.Forms.Control)),
            Tuple.Create("", CType(Me.chkIndex, System.Windows.Forms.Control)),
            Tuple.Create("ทวงเมื่อเลยกำหนด (วัน)", CType(Me.nudClaim, System.Windows.Forms.Control)),
            Tuple.Create("ทวงซ้ำทุก (วัน)", CType(Me.nudReclaim, System.Windows.Forms.Control)),
            Tuple.Create("ทวงได้สูงสุด (ครั้ง)", CType(Me.nudMaxClaim, System.Windows.Forms.Control)),
            Tuple.Create("จำนวนฉบับต่อเล่มเย็บ", CType(Me.nudUnitBind, System.Windows.Forms.Control)),
            Tuple.Create("ส่งเย็บเมื่อรับฉบับกลุ่มถัดไปแล้ว (ฉบับ)", CType(Me.nudBindDelay, System.Windows.Forms.Control)),
            Tuple.Create("", CType(Me.btnGenerate, System.Windows.Forms.Control))}
        Me.tlpCard.RowCount = rows.Count + 1
        For i As Integer = 0 To rows.Count - 1
            Me.tlpCard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
            Me.tlpCard.Controls.Add(New System.Windows.Forms.Label With {.Text = rows(i).Item1, .AutoSize = True, .Name = "lblCard" & i, .Anchor = System.Windows.Forms.AnchorStyles.Left}, 0, i)
            Me.tlpCard.Controls.Add(rows(i).Item2, 1, i)
        Next
        Me.Controls.Add(Me.tlpCard)
        Me.Name = "CheckInCard"
        Me.Size = New System.Drawing.Size(760, 560)
    End Sub
    Friend WithEvents tlpCard As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbLine As System.Windows.Forms.ComboBox
    Friend WithEvents lblPattern As System.Windows.Forms.Label
    Friend WithEvents dgvStart As System.Windows.Forms.DataGridView
    Friend WithEvents dtpExpect As System.Windows.Forms.DateTimePicker
    Friend WithEvents nudYears As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkIndex As System.Windows.Forms.CheckBox
    Friend WithEvents nudClaim As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudReclaim As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMaxClaim As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUnitBind As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBindDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
End Class
