' A dialog that lets the user reduce fines. It loads the rows of a table into a grid, validates
' each reduction typed against that row's original fine, and on OK writes the reduction and
' remaining amounts back into the same table. Refresh fills the grid through ShowData, locking
' rows that were already reduced. After the dialog closes with OK, the caller reads dtReduce, Note
' and remainingfine. The constructor keeps the caller's DataTable reference, so the writes in
' btnOK_Click change the caller's table directly.
Imports BelsaVik

Public Class FrmCirReduceLot
    Inherits  BelsaVik._inheritForm
    ''' <summary>
    ''' Rows must supply barcode, Title, itemfine, cirid and finid, and must also have reduce and
    ''' remain columns, which btnOK_Click fills in.
    ''' </summary>
    Private reduceSet_ As DataTable
    Public ReadOnly Property dtReduce() As DataTable
        Get
            Return reduceSet_
        End Get
    End Property

    Private note_ As String
    Public ReadOnly Property Note() As String
        Get
            Return note_
        End Get
    End Property
    Private remainingfine_ As Double
    Public ReadOnly Property remainingfine() As Double
        Get
            Return remainingfine_
        End Get
    End Property

    Public Sub New(ByVal dtreduce As DataTable)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.reduceSet_ = dtreduce
    End Sub

    Overrides Sub Refresh()
        'รายการทรัพยากรที่ต้องการลดหย่อนค่าปรับ ยกเว้นรายการที่ลดหย่อนไปแล้ว
        Call ShowData()
    End Sub

    Sub ShowData()
        Dim iReduced As Integer = 0
        For Each row As DataRow In reduceSet_.Rows
            ' The fine value is added twice and two cells start blank; cirid and finid go last so
            ' btnOK_Click can match grid rows back to table rows by finid.
            dgvFine.Rows.Add(row("barcode").ToString, row("Title").ToString, row("itemfine").ToString, "", row("itemfine").ToString, "", row("cirid").ToString, row("finid").ToString)
            'ถ้าเคยลดหย่อนไปแล้วไม่ให้ลดหย่อนอีก
            If Fine.IsPrevReduced(row("Finid").ToString) = True Then
                ' Rows.Count - 1 addresses the row just added. Its note is filled so that
                ' btnOK_Click accepts it without a reduction amount.
                dgvFine.Rows(dgvFine.Rows.Count - 1).Cells("Colreduce").ReadOnly = True
                dgvFine.Rows(dgvFine.Rows.Count - 1).Cells("Colnote").Value = getMessage("ได้รับการลดหย่อนมาแล้ว")
                iReduced += 1
            End If
        Next
        dgvFine.ClearSelection()
        ' An example: with 3 rows that are all previously reduced, 3 = 3 and the dialog cancels.
        ' An empty table also gives 0 = 0, so it cancels too.
        If iReduced = reduceSet_.Rows.Count Then  'ถ้ารายการทรัพยากรได้รับการลดหย่อนมาแล้วทั้งหมด
            MessageBox.Show(getMessage("ทรัพยากรได้รับการลดหย่อนมาแล้ว"))
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub dgvFine_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFine.CellValueChanged
        ' Header cells report row index -1.
        If e.RowIndex = -1 Then
            Exit Sub
        End If


        Dim row As DataGridViewRow = dgvFine.Rows(e.RowIndex)
        Try
            Select Case dgvFine.Columns(e.ColumnIndex).Name
                Case Colreduce.Name
                    ' A blank value passes this check, but CDbl("") below throws, and the empty
                    ' Catch ends the handler quietly. Each reset to "" raises this event again and
                    ' ends the same way.
                    If row.Cells("Colreduce").Value.ToString <> "" And IsNumeric(row.Cells("Colreduce").Value.ToString) = False Then
                        MessageBox.Show(getMessage("กรุณาระบุจำนวนเงินที่ต้องการลดหย่อน เป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        row.Cells("Colreduce").Value = ""
                        row.Cells("Colreduce").Style.ForeColor = Drawing.Color.Red
                        Exit Sub
                    End If
                    'คนยืนยันการค้นหา ใส่จำนวนเงินน้อยกว่า 1 
                    If CDbl(row.Cells("Colreduce").Value) <= 0 Then
                        MessageBox.Show(getMessage("กรุณาระบุจำนวนเงินที่ต้องการลดหย่อนให้ถูกต้อง" & ControlChars.NewLine & _
                                                   "ลดหย่อนได้เป็นจำนวนเงินตั้งแต่ 1 บาทขึ้นไป"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        row.Cells("Colreduce").Value = ""
                        row.Cells("Colreduce").Style.ForeColor = Drawing.Color.Red
                        Exit Sub
                    End If
                    'คนยืนยันการค้นหา ใส่จำนวนเงินมากกว่าค่าปรับหรือไม่
                    If CDbl(row.Cells("colrfineItemFine").Value) < CDbl(row.Cells("Colreduce").Value) Then
                        MessageBox.Show(getMessage("จำนวนเงินที่ลดหย่อนมากกว่าค่าปรับเดิม " & ControlChars.NewLine & _
                                                   "กรุณาระบุจำนวนเงินที่ต้องการลดหย่อนให้ถูกต้อง" & ControlChars.NewLine & _
                                                   "ลดหย่อนได้เป็นจำนวนเงินตั้งแต่ 1 บาทขึ้นไป"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        row.Cells("Colreduce").Value = ""
                        row.Cells("Colreduce").Style.ForeColor = Drawing.Color.Red
                        Exit Sub
                    End If

                    row.Cells("Colreduce").Style.ForeColor = Drawing.Color.Black
                    ' An example: a fine of 50 with a reduction of 12.5 gives a remaining amount
                    ' of "37.50".
                    row.Cells("Colremaining").Value = (CDbl(row.Cells("colrfineItemFine").Value) - CDbl(row.Cells("Colreduce").Value)).ToString("F2")

                    ' Rewriting the cell raises this event again, but the reformatted value passes
                    ' every check and formats to the same text, so it settles.
                    row.Cells("Colreduce").Value = CDbl(row.Cells("Colreduce").Value).ToString("F2")
            End Select
        Catch ex As Exception
        End Try


    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtnote.Text.Trim = "" Then
            MessageBox.Show("โปรดระบุเหตุผลที่ทำการลดหย่อนค่าปรับ")
            Exit Sub
        End If
        Dim totalRemaining As Double = 0
        Try
            For Each rowdgv As DataGridViewRow In dgvFine.Rows
                ' A row is rejected only when both its reduction and its note are empty, so locked
                ' rows with a note are skipped.
                If rowdgv.Cells("Colreduce").Value.ToString = "" And rowdgv.Cells("Colnote").Value.ToString = "" Then
                    MessageBox.Show(getMessage("กรุณาระบุจำนวนเงินที่ต้องการลดหย่อน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    rowdgv.Cells("Colreduce").Style.ForeColor = Drawing.Color.Red
                    Exit Sub
                End If


                'นำยอดลดหย่อนค่าปรับไปเก็บไว้ ใน reduceSet_ 
                Dim row As DataRow() = reduceSet_.AsEnumerable().Where(Function(r) r("finid").ToString = rowdgv.Cells("colrfineFinID").Value.ToString).ToArray()
                If row.Count > 0 Then
                    row(0).Item("reduce") = rowdgv.Cells("Colreduce").Value
                    row(0).Item("remain") = rowdgv.Cells("Colremaining").Value
                End If
                'หายอดค่าปรับคงเหลือทั้งหมด
                totalRemaining += If(rowdgv.Cells("Colremaining").Value.ToString <> "", CDbl(rowdgv.Cells("Colremaining").Value), 0)
            Next
            ' This commits the edited reduce and remain values, so the rows no longer show as
            ' modified.
            reduceSet_.AcceptChanges()
            note_ = txtnote.Text.Trim
            remainingfine_ = totalRemaining
            ' Setting DialogResult closes a modally shown dialog and signals the caller to read
            ' the results.
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
