' Lets staff waive selected fines for the patron shown on the form, and also handles the fine
' grid, numeric key filtering and keyboard layout switching. Grid mouse events keep the checkbox
' column in step with the row selection, and exceptfine reads only those checkboxes. exceptfine
' checks server time and the location's opening hours and needs objPatron loaded. It then asks for
' a reason and a confirmation, generates one invoice, waives each checked fine under it, and
' reloads the grid with readFine.
Imports BelsaVik
Partial Public Class FrmCirPatronPay
    Inherits _inheritForm
    Implements ItfCirculation

    ''' <summary>
    ''' Rebuilds the checkbox column from the current row selection: every box is cleared, then each
    ''' selected row is ticked. A click in column 0, or one outside the rows (RowIndex -1), leaves
    ''' the boxes unchanged.
    ''' </summary>
    Private Sub dgvFine_MouseUp(sender As System.Object, e As MouseEventArgs) Handles dgvFine.MouseUp
        If dgvFine.Rows.Count <= 0 Then Exit Sub
        Dim item As DataGridView.HitTestInfo = dgvFine.HitTest(e.X, e.Y)
        If item.ColumnIndex = 0 Then Exit Sub
        Dim totalsel As Decimal
        If item.RowIndex > -1 And item.RowIndex <= dgvFine.Rows.Count - 1 Then
            For Each row As DataGridViewRow In dgvFine.Rows
                row.Cells("colrfineCheckbox").Value = False
            Next
            For Each row2 As DataGridViewRow In dgvFine.SelectedRows
                totalsel += row2.Cells("colrfineItemFine").Value
                row2.Cells("colrfineCheckbox").Value = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sets per-item mode first because exceptfine only pays fines when rbtItemPay is checked.
    ''' </summary>
    Private Sub cmdexceptfine_Click(sender As Object, e As EventArgs) Handles cmdexceptfine.Click
        If Not rbtItemPay.Checked Then rbtItemPay.Checked = True
        exceptfine()
    End Sub
    Public Sub exceptfine()
        Try
            'check time service
            CirUtil.TimeServer()
            ' The policy for this location and today's day of week decides whether fines may be
            ' waived; a closed day stops here.
            Dim time = LocationPolicy.getLocationPolicy(Library.LibConfig.LocationID, CirMod.dayofweek)
            If time.ISOpen = LocationPolicy.eOpenday.close Then 'เป็นวันหยุด
                MessageBox.Show(getMessage("เป็นวันหยุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Totime must lie within TimeOpen to TimeClose inclusive, so with a close time of
            ' 17:00 a Totime of 17:00 passes and 17:01 is rejected.
            If time.TimeOpen > CirMod.Totime Or CirMod.Totime > time.TimeClose Then 'ไม่อยู่ในระยเวลาที่ให้บริการยืมคืน
                MessageBox.Show(getMessage("ไม่ได้อยู่ในช่วงเวลาที่ให้บริการยืมคืน" & vbNewLine & " เวลาให้บริการยืมคืนช่วง {0} ถึง {1}", Dates.DateTime.to_LongTime(time.TimeOpen), Dates.DateTime.to_LongTime(time.TimeClose)), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The button stays disabled for the rest of the run; each early exit and the catch
            ' block re-enable it.
            btnExcept.Enabled = False
            If objPatron Is Nothing Then
                MessageBox.Show(getMessage("โปรดแสดงข้อมูลสมาชิกให้สมบูรณ์ก่อน"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                btnExcept.Enabled = True
                Exit Sub
            End If
            Dim finelist As New Dictionary(Of String, String)
            ' Commits a checkbox that is still being edited so its ticked state is read below.
            dgvFine.EndEdit()
            For Each row As DataGridViewRow In dgvFine.Rows
                ' Keyed by fine ID with the fine amount as text; a repeated fine ID makes Add
                ' throw, which ends in the catch block.
                If row.Cells("colrfineCheckbox").Value Then finelist.Add(row.Cells("colrfineFinID").Value.ToString, row.Cells("colrfineitemfine").Value.ToString)
            Next
            If finelist.Count = 0 Then
                MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการยกเว้นค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                btnExcept.Enabled = True
                Exit Sub
            End If
            Dim reason As String = ""
            ' Empty input, including a cancelled InputBox, asks for a reason: OK loops back to the
            ' prompt and Cancel aborts.
            While reason = ""
                reason = InputBox(getMessage("เหตุผลที่ทำการยกเว้นค่าปรับ"), getMessage("ข้อความ"))
                If reason.Length = 0 Then
                    If MessageBox.Show(getMessage("โปรดระบุเหตุผล"), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                        reason = Mid(reason, 1, 200)
                    Else
                        btnExcept.Enabled = True
                        Exit Sub
                    End If
                End If
            End While
            ' Keeps the first 200 characters, so a 250-character reason is cut to characters 1 to
            ' 200.
            reason = Mid(reason, 1, 200)
            Dim msg As String = getMessage("คุณต้องการยกเว้นค่าปรับใช่หรือไม่?")
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim invoice As String = ""
                ' One invoice number from Fine.GenExceptID is shared by all fines waived in this
                ' run; if none is obtained, the run aborts before any fine is touched.
                If Not Fine.GenInvoice(AddressOf Fine.GenExceptID, invoice) Then
                    MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                    btnExcept.Enabled = True
                    Exit Sub
                End If
                Dim success As Boolean = True
                If rbtItemPay.Checked Then
                    For Each kw As KeyValuePair(Of String, String) In finelist
                        Dim payfine As New Fine(kw.Key)
                        ' And rather than AndAlso, so Pay still runs for the remaining fines after
                        ' one fails; success is True only if all of them succeeded.
                        success = success And payfine.Pay(invoice, Fine.eTransactype.Except, kw.Value, "", "", reason)
                    Next
                End If
                If Not success Then MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
            End If
            ' Runs whether the user answered Yes or No.
            CirUtil.Lastaction(Patronid, CirUtil.Ciraction.PayRFine)
            btnExcept.Enabled = True
            readFine()
        Catch ex As Exception
            ' Shows error code 03.FormID.6.1 above the exception message.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnExcept.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Selects only the pressed cell when it is not already selected; pressing inside an existing
    ''' selection keeps a multi-row selection intact.
    ''' </summary>
    Private Sub dgvFine_CellMouseDown(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvFine.CellMouseDown
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        Try
            Dim dc As DataGridViewCell = TryCast(sender, DataGridView).Item(e.ColumnIndex, e.RowIndex)
            If Not dc.Selected Then
                dc.DataGridView.ClearSelection()
                dc.DataGridView.CurrentCell = dc
                dc.Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 0, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False for digits, the period, Backspace and Enter, and True for any other character
    ''' code.
    ''' </summary>
    Public Function CheckDigitOnly(ByVal index As Integer) As Boolean
        Select Case index
            Case Asc("0") To Asc("9")
                Return False
            Case Keys.Back, Keys.Enter
                Return False
            Case Asc(".")
                Return False
            Case Else
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Focusing txtPage loads the layout used for any value other than "T".
    ''' </summary>
    Private Sub txtamount_GotFocus(sender As Object, e As EventArgs) Handles txtPage.GotFocus
        ChangeKeyBoard("E")
    End Sub
    ''' <summary>
    ''' "T" in any case loads one layout ID and every other value loads the other; both calls pass
    ''' flag 1, and the returned value is not used.
    ''' </summary>
    Public Sub ChangeKeyBoard(ByVal PressKey As String)
        Dim RetVal As Integer
        Dim strLang As String

        If UCase(PressKey) = "T" Then ' เรียกใช้
            strLang = "0000041e"
            RetVal = CirMod.LoadKeyboardLayout(strLang, 1)
        Else    ' เลิกใช้
            strLang = "00000409"
            RetVal = CirMod.LoadKeyboardLayout(strLang, 1)
        End If

    End Sub
End Class
