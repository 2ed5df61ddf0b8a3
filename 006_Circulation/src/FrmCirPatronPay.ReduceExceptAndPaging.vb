' Manages a patron-payment screen: it reduces or waives selected fines, looks up patrons, selects
' grid rows and pages through payment history. The reduce and waive actions follow the same order.
' They refresh server time and refuse to run on a closed day or outside opening hours. They then
' require a loaded patron, commit pending grid edits and collect the checked fine rows. Each fine
' is recorded through Fine.Pay under an invoice id from Fine.GenInvoice, and readFine then reloads
' the grid. The paging handlers only change the shared pageNo field and pass it to
' showPayHistoryPage.
Imports System.Data.SqlClient
Imports BelsaVik
Imports BelsaVik.Dates.DateTime
Imports Circulation.CirUtil
Imports Oracle.ManagedDataAccess.Client
Partial Public Class FrmCirPatronPay
    Inherits BelsaVik._inheritForm
    Implements ItfCirculation

    ''' <summary>
    ''' Records reductions for the checked fines. One checked row goes through FrmCirReduceFine. Two
    ''' or more go through FrmCirReduceLot, which returns a per-row reduce amount. Each reduced fine
    ''' gets its own invoice id from Fine.GenReduceID.
    ''' </summary>
    Sub reducefine()
        ' Holds the result of the most recent Pay call. The success message and the block clearing
        ' at the end depend on it.
        Dim AddFine As Boolean
        ' Runs before the opening-hours check, which reads CirMod.dayofweek and CirMod.Totime.
        CirUtil.TimeServer()
        Try
            Dim _Hr As LocationPolicy.sLocationOpenHour
            ' Gets the opening rules for this library location on the current weekday.
            _Hr = LocationPolicy.getLocationPolicy(Library.LibConfig.LocationID, CirMod.dayofweek)

            If _Hr.ISOpen = LocationPolicy.eOpenday.close Then
                MessageBox.Show(getMessage("เป็นวันหยุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The bounds are inclusive. For example, with hours 08:00 to 16:30, a time of exactly
            ' 16:30 passes, but 16:31 is rejected.
            If _Hr.TimeOpen > CirMod.Totime Or CirMod.Totime > _Hr.TimeClose Then
                MessageBox.Show(getMessage("ไม่ได้อยู่ในช่วงเวลาที่ให้บริการยืมคืน" + vbNewLine + " เวลาให้บริการยืมคืนช่วง {0} ถึง {1}", New String() {to_LongTime(_Hr.TimeOpen), to_LongTime(_Hr.TimeClose)}), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Disabled while the reduction runs so it cannot be triggered twice. The early exits
            ' below turn it back on.
            btnReduce.Enabled = False
            If objPatron Is Nothing Then
                MessageBox.Show(getMessage("โปรดแสดงข้อมูลสมาชิกให้สมบูรณ์ก่อน"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                btnReduce.Enabled = True
                Exit Sub
            End If

            ' Commits a checkbox the user has just ticked. Without it, the cell's Value can still
            ' hold the old state and that row would be missed.
            Me.dgvFine.EndEdit()

            ' Mirrors the checked grid rows for the reduce dialogs. The reduce and remain columns
            ' start empty and are left for FrmCirReduceLot to fill.
            Dim tbl As New DataTable
            tbl.Columns.Add("FinID", GetType(String))
            tbl.Columns.Add("CirID", GetType(String))
            tbl.Columns.Add("Title", GetType(String))
            tbl.Columns.Add("Barcode", GetType(String))
            tbl.Columns.Add("Itemfine", GetType(String))
            tbl.Columns.Add("reduce", GetType(String))
            tbl.Columns.Add("remain", GetType(String))

            For Each row As DataGridViewRow In dgvFine.Rows
                If CBool(row.Cells("colrfineCheckbox").Value) Then
                    tbl.Rows.Add(row.Cells("colrfineFinID").Value.ToString, row.Cells("colrfinecirID").Value.ToString, row.Cells("colrfineTitle").Value.ToString, row.Cells("colrfineBarcode").Value.ToString, row.Cells("colrfineItemfine").Value.ToString)
                End If
            Next

            If tbl.Rows.Count = 0 Then
                MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการลดหย่อนค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                btnReduce.Enabled = True
                Exit Sub
            End If

            Dim _reduce As Double = 0
            Dim _note As String = ""
            Dim _remaining As Double = 0

            ' The number of checked rows decides the path: exactly one uses the single-item
            ' dialog, and any higher count uses the lot dialog.
            Select Case tbl.Rows.Count
                Case 1
                    Dim drItem As DataRow
                    drItem = tbl.Rows(0)
                    ' A fine that has already been reduced only gets a message and is not reduced
                    ' again.
                    If Fine.IsPrevReduced(drItem.Item("Finid").ToString) = True Then
                        Dim _msgFormat As String = getMessage("ทรัพยากร {0} ได้รับการลดหย่อนมาแล้ว", drItem.Item("Title").ToString)
                        MessageBox.Show(String.Format(_msgFormat, drItem.Item("Title")))
                    Else
                        Dim _FrmReduce As New FrmCirReduceFine
                        _FrmReduce.itemName = drItem.Item("Title").ToString
                        _FrmReduce.itemFine = (drItem.Item("itemfine"))
                        If _FrmReduce.ShowDialog() = DialogResult.OK Then
                            _reduce = _FrmReduce.ReduceFine
                            ' Remaining is the item fine minus the reduction. For example, a fine
                            ' of 50 reduced by 20 leaves 30.
                            _remaining = _FrmReduce.itemFine - _reduce
                            _note = _FrmReduce.Note
                        End If
                        ' Only applies when partial deposit is enabled and payment type "2" is
                        ' selected. The patron is then offered a deposit top-up if the stored
                        ' deposit is below the remaining fine.
                        If CirMod.PartDeposit And cboPaymenttype.SelectedValue.ToString = "2" Then

                            ' For example, a deposit of 25 against a remaining fine of 30 triggers
                            ' the top-up question.
                            If objPatron.CurrentDeposit < _remaining Then
                                If MessageBox.Show("เงินประกันคงเหลือต่ำกว่าค่าปรับค้างจ่าย ต้องการเติมเงินประกันหรือไม่?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    Call CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                                    ' Re-reads the deposit after the top-up form closes so the
                                    ' label and later comparisons use the new balance.
                                    objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                    objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                                End If
                            End If
                        End If

                        Dim sInvoiceid As String = ""
                        ' Fine.GenInvoice fills sInvoiceid by reference using the ID generator
                        ' passed in. On failure the procedure stops before any Pay call.
                        If Fine.GenInvoice(AddressOf Fine.GenReduceID, sInvoiceid) = False Then
                            MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                            Exit Sub
                        End If
                        Dim objFine As New Global.Circulation.Fine(CInt(drItem.Item("Finid").ToString))
                        ' Records the reduction amount against this fine as a Reduce transaction.
                        ' It carries the payment type, the reference document and the note from
                        ' the dialog.
                        AddFine = objFine.Pay(sInvoiceid, Global.Circulation.Fine.eTransactype.Reduce, _reduce, cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, _note)

                        If AddFine = True Then
                            ' After a successful record with payment type "2", the deposit is read
                            ' back from the database so the label shows the balance after the
                            ' transaction.
                            If cboPaymenttype.SelectedValue.ToString = "2" Then
                                objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                            End If
                        End If
                    End If
                Case Else
                    Dim _FrmReduceLot As New FrmCirReduceLot(tbl)
                    If _FrmReduceLot.ShowDialog() = DialogResult.OK Then
                        ' Replaces the local table with the dialog's result table, whose reduce
                        ' column holds each row's reduction amount.
                        tbl = _FrmReduceLot.dtReduce
                        _note = _FrmReduceLot.Note
                        ' The lot dialog supplies one combined remaining amount, which drives the
                        ' single deposit top-up check below.
                        _remaining = _FrmReduceLot.remainingfine
                        If CirMod.PartDeposit And cboPaymenttype.SelectedValue.ToString = "2" Then

                            If objPatron.CurrentDeposit < _remaining Then
                                If MessageBox.Show("เงินประกันคงเหลือต่ำกว่าค่าปรับค้างจ่าย ต้องการเติมเงินประกันหรือไม่?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    Call CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                                    objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                    objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                                End If
                            End If

                        End If
                        For Each dr As DataRow In tbl.Rows
                            ' Rows whose reduce amount is blank or zero are skipped, so no invoice
                            ' id is generated for them.
                            If dr.Item("reduce").ToString = "" OrElse dr.Item("reduce").ToString = 0 Then
                                Continue For
                            End If
                            Dim sInvoiceid As String = ""

                            ' Each row with a reduction generates its own invoice id inside the
                            ' loop.
                            If Fine.GenInvoice(AddressOf Fine.GenReduceID, sInvoiceid) = False Then
                                MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                                Exit Sub
                            End If
                            Dim objFine As New Global.Circulation.Fine(CInt(dr.Item("Finid").ToString))
                            AddFine = objFine.Pay(sInvoiceid, Global.Circulation.Fine.eTransactype.Reduce, CDbl(dr.Item("reduce")), cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, _note)

                            ' AddFine is overwritten on each pass, so after the loop it reflects
                            ' the last row that was recorded.
                            If AddFine = True Then
                                If cboPaymenttype.SelectedValue.ToString = "2" Then
                                    objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                    objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                                End If
                            End If
                        Next
                    End If
            End Select

            If AddFine = True Then
                MessageBox.Show("บันทึกการลดหย่อนค่าปรับสำเร็จ")
                objPatron.DeletePatronBlock(1)            ' เคลียร์คนระวังตัว ถ้าค่าปรับเป็น 0 แล้ว
                objPatron.DeletePatronBlock(6)            ' เคลียร์คนมีค่าปรับค้าง ถ้าค่าปรับเป็น 0 แล้ว
                objPatron.DeletePatronBlock(3)            ' เคลียร์คนครบกำหนด ถ้าค่าปรับเป็น 0 แล้ว
            End If
            ' Logged for every run that gets past the checks and the selection, whether or not a
            ' reduction was recorded.
            Call CirUtil.Lastaction(Patronid, CirUtil.Ciraction.PayRFine)

            btnReduce.Enabled = True


            ' Reloads the fine grid so the amounts after the reduction appear and the old check
            ' marks are gone.
            Call readFine()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 5, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Click handler for the reduce button. It asks for a reason, asks for confirmation and then
    ''' reduces each checked fine through FrmCirReduceFine. All fines in one click share a single
    ''' invoice id from Fine.GenInvoiceID, and that id is used for the receipt.
    ''' </summary>
    Private Sub btnReduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReduce.Click
        Dim AddFine As Boolean
        CirUtil.TimeServer()
        Try
            Dim _Hr As LocationPolicy.sLocationOpenHour
            _Hr = LocationPolicy.getLocationPolicy(Library.LibConfig.LocationID, CirMod.dayofweek)

            If _Hr.ISOpen = LocationPolicy.eOpenday.close Then
                MessageBox.Show(getMessage("เป็นวันหยุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If _Hr.TimeOpen > CirMod.Totime Or CirMod.Totime > _Hr.TimeClose Then
                MessageBox.Show(getMessage("ไม่ได้อยู่ในช่วงเวลาที่ให้บริการยืมคืน" + vbNewLine + " เวลาให้บริการยืมคืนช่วง {0} ถึง {1}", New String() {to_LongTime(_Hr.TimeOpen), to_LongTime(_Hr.TimeClose)}), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            btnReduce.Enabled = False
            If objPatron Is Nothing Then
                MessageBox.Show(getMessage("โปรดแสดงข้อมูลสมาชิกให้สมบูรณ์ก่อน"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                btnReduce.Enabled = True
                Exit Sub
            End If

            ' Commits the current checkbox edit before the rows are read.
            Me.dgvFine.EndEdit()

            Dim tbl As New DataTable
            tbl.Columns.Add("FinID", GetType(String))
            tbl.Columns.Add("CirID", GetType(String))
            tbl.Columns.Add("Title", GetType(String))
            tbl.Columns.Add("Barcode", GetType(String))
            tbl.Columns.Add("Itemfine", GetType(String))

            For Each row As DataGridViewRow In dgvFine.Rows
                If CBool(row.Cells("colrfineCheckbox").Value) Then
                    tbl.Rows.Add(row.Cells("colrfineFinID").Value.ToString, row.Cells("colrfinecirID").Value.ToString, row.Cells("colrfineTitle").Value.ToString, row.Cells("colrfineBarcode").Value.ToString, row.Cells("colrfineItemfine").Value.ToString)
                End If
            Next

            If tbl.Rows.Count = 0 Then
                MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการลดหย่อนค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                btnReduce.Enabled = True
                Exit Sub
            End If

            Dim _note As String = ""
            ' Keeps prompting until the reason is non-empty. Choosing OK on the warning loops back
            ' to the input box, and Cancel abandons the reduction.
            While _note = ""
                _note = InputBox(getMessage("เหตุผลที่ทำการลดหย่อนค่าปรับ"), getMessage("ข้อความ"))
                If _note.Length = 0 Then
                    If MessageBox.Show(getMessage("โปรดระบุเหตุผล"), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                        _note = Mid(_note, 1, 1000)
                    Else
                        btnReduce.Enabled = True
                        Exit Sub
                    End If
                End If
            End While

            Dim _msg As String = ""
            ' With partial deposit on and the PayFineType parameter equal to "1", the confirmation
            ' text also mentions taking the amount from the deposit.
            If CirMod.PartDeposit And BelsaVik.Parameters.getParam("PayFineType") = "1" Then
                _msg = getMessage("คุณต้องการลดหย่อนค่าปรับและตัดเงินประกันหรือไม่?")
            Else
                _msg = getMessage("คุณต้องการลดหย่อนค่าปรับใช่หรือไม่?")
            End If


            If MessageBox.Show(_msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim sInvoiceid As String = ""
                ' One invoice id is generated before the loop and reused for every fine processed
                ' in this click.
                If Fine.GenInvoice(AddressOf Fine.GenInvoiceID, sInvoiceid) = False Then
                    MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                    Exit Sub
                End If
                ' Reset so the receipt and block clearing below only happen if a Pay call in the
                ' loop succeeded.
                AddFine = False
                ' Fines are only processed when the per-item option is selected. Otherwise nothing
                ' is recorded and AddFine stays False.
                If rbtItemPay.Checked Then
                    For Each dr As DataRow In tbl.Rows

                        Dim _reduce As Double = 0


                        ' A fine that has already been reduced only gets a message and the loop
                        ' moves on to the next checked row.
                        If Fine.IsPrevReduced(dr.Item("Finid").ToString) = True Then
                            Dim _msgFormat As String = getMessage("ทรัพยากร {0} ได้รับการลดหย่อนมาแล้ว")
                            MessageBox.Show(String.Format(_msgFormat, dr.Item("Title")))
                        Else
                            Dim _FrmReduce As New FrmCirReduceFine
                            _FrmReduce.itemName = dr.Item("Title").ToString
                            _FrmReduce.itemFine = CDbl(dr.Item("itemfine"))
                            If _FrmReduce.ShowDialog() = DialogResult.OK Then
                                _reduce = _FrmReduce.ReduceFine
                                ' The dialog's note replaces the reason typed earlier, so the
                                ' stored note is the one entered for this item.
                                _note = _FrmReduce.Note

                                If CirMod.PartDeposit And cboPaymenttype.SelectedValue.ToString = "2" Then
                                    ' For example, an item fine of 40 reduced by 15 leaves 25. The
                                    ' top-up prompt appears if the deposit is below 25.
                                    Dim _remaining As Double = _FrmReduce.itemFine - _reduce
                                    If objPatron.CurrentDeposit < _remaining Then
                                        If MessageBox.Show("เงินประกันคงเหลือต่ำกว่าค่าปรับค้างจ่าย ต้องการเติมเงินประกันหรือไม่?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                            Call CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                                            objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                            objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                                        End If
                                    End If
                                End If

                                Dim objFine As New Global.Circulation.Fine(CInt(dr.Item("Finid").ToString))
                                ' AddFine is overwritten for each item, so after the loop it holds
                                ' the result for the last fine recorded.
                                AddFine = objFine.Pay(sInvoiceid, Global.Circulation.Fine.eTransactype.Reduce, _reduce, cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, _note)

                                If AddFine = True Then
                                    If cboPaymenttype.SelectedValue.ToString = "2" Then
                                        objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                        objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                                    End If
                                End If
                            Else
                                ' Cancelling the item dialog stops the whole procedure. Fines
                                ' already recorded earlier in the loop remain recorded.
                                MessageBox.Show(getMessage("โปรดระบุจำนวนเงินที่ต้องการลดหย่อน"))
                                Exit Sub
                            End If
                        End If
                    Next
                Else
                End If

                ' A receipt for the shared invoice id is printed only when printing is configured
                ' and the last recorded Pay succeeded.
                If CirMod.printInvoicetype <> CirMod.ePrinttype.noprint And AddFine = True Then
                    Dim printre As Boolean = PrintReceipt(sInvoiceid)
                End If
                If AddFine = True Then
                    objPatron.DeletePatronBlock(1)            ' เคลียร์คนระวังตัว ถ้าค่าปรับเป็น 0 แล้ว
                    objPatron.DeletePatronBlock(6)            ' เคลียร์คนมีค่าปรับค้าง ถ้าค่าปรับเป็น 0 แล้ว
                    objPatron.DeletePatronBlock(3)            ' เคลียร์คนครบกำหนด ถ้าค่าปรับเป็น 0 แล้ว
                    ' The reference document box is cleared only after a successful reduction, so
                    ' it is kept for a retry after a failure.
                    txtrefdoc.Text = ""
                End If

            End If
            Call CirUtil.Lastaction(Patronid, CirUtil.Ciraction.PayRFine)

            btnReduce.Enabled = True


            ' Reloads the fine grid to show the reduced amounts.
            Call readFine()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 5, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Click handler for the exempt button. It waives each checked fine for its full amount under
    ''' one invoice id from Fine.GenExceptID, after asking for a reason and a confirmation.
    ''' </summary>
    Private Sub btnExcept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcept.Click
        Try
            CirUtil.TimeServer()
            Dim _Hr As LocationPolicy.sLocationOpenHour
            _Hr = LocationPolicy.getLocationPolicy(Library.LibConfig.LocationID, CirMod.dayofweek)

            If _Hr.ISOpen = LocationPolicy.eOpenday.close Then
                MessageBox.Show(getMessage("เป็นวันหยุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If _Hr.TimeOpen > CirMod.Totime Or CirMod.Totime > _Hr.TimeClose Then
                MessageBox.Show(getMessage("ไม่ได้อยู่ในช่วงเวลาที่ให้บริการยืมคืน" + vbNewLine + " เวลาให้บริการยืมคืนช่วง {0} ถึง {1}", New String() {to_LongTime(_Hr.TimeOpen), to_LongTime(_Hr.TimeClose)}), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Disabled during processing. The early exits and the Catch block turn it back on.
            btnExcept.Enabled = False
            If objPatron Is Nothing Then
                MessageBox.Show(getMessage("โปรดแสดงข้อมูลสมาชิกให้สมบูรณ์ก่อน"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                btnExcept.Enabled = True
                Exit Sub
            End If

            ' Maps each checked fine id to its item fine, the amount to waive. Dictionary.Add
            ' throws on a repeated fine id, and that exception is handled by the Catch below.
            Dim tbl As New Dictionary(Of String, String)
            Me.dgvFine.EndEdit()

            For Each row As DataGridViewRow In dgvFine.Rows
                If CBool(row.Cells("colrfineCheckbox").Value) Then
                    tbl.Add(row.Cells("colrfineFinID").Value.ToString, row.Cells("colrfineitemfine").Value.ToString)
                End If
            Next

            If tbl.Count = 0 Then
                MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการยกเว้นค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                btnExcept.Enabled = True
                Exit Sub
            End If

            Dim _note As String = ""
            ' Re-prompts until a reason is given. OK on the warning shows the input box again, and
            ' Cancel ends the action.
            While _note = ""
                _note = InputBox(getMessage("เหตุผลที่ทำการยกเว้นค่าปรับ"), getMessage("ข้อความ"))
                If _note.Length = 0 Then
                    If MessageBox.Show(getMessage("โปรดระบุเหตุผล"), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                        _note = Mid(_note, 1, 200)
                    Else
                        btnExcept.Enabled = True
                        Exit Sub
                    End If
                End If
            End While
            ' The reason is cut to its first 200 characters before it is stored.
            _note = Mid(_note, 1, 200)
            Dim _msg As String = getMessage("คุณต้องการยกเว้นค่าปรับใช่หรือไม่?")
            If MessageBox.Show(_msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim sInvoiceid As String = ""
                ' If no invoice id can be generated, nothing is recorded and the button is
                ' re-enabled.
                If Fine.GenInvoice(AddressOf Fine.GenExceptID, sInvoiceid) = False Then
                    MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                    btnExcept.Enabled = True
                    Exit Sub
                End If
                ' Starts as True so that combining with And leaves it True only if every Pay call
                ' succeeds.
                Dim AddFine As Boolean = True
                If rbtItemPay.Checked Then
                    For Each kvp As KeyValuePair(Of String, String) In tbl
                        Dim objFine As New Global.Circulation.Fine(CInt(kvp.Key))
                        ' VB's And does not short-circuit, so Pay still runs for every remaining
                        ' fine after one fails, and the result stays False. For example, three
                        ' fines where the second fails: all three Pay calls run and AddFine ends
                        ' False.
                        AddFine = AddFine And objFine.Pay(sInvoiceid, Global.Circulation.Fine.eTransactype.Except, CDbl(kvp.Value), cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, _note)
                    Next
                Else
                End If
                ' One failure message covers the whole batch. It does not say which fine failed.
                If Not AddFine Then MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")

            End If
            Call CirUtil.Lastaction(Patronid, CirUtil.Ciraction.PayRFine)

            btnExcept.Enabled = True

            Call readFine()
        Catch ex As Exception
            ' Uses the code "03.<FormID>.6.1", which tells exemption errors apart from the
            ' reduction errors ending in 5.1.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnExcept.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Opens the patron search. A non-empty returned id becomes the current patron, its code is
    ''' shown in the text box, and the fines are reloaded only if PreparePatron succeeds.
    ''' </summary>
    Private Sub lnkSearchPatron_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        Dim searchid As String = CirItfPatron.LoadSearchUser()
        If searchid <> "" Then
            Patronid = searchid
            txtPatroncode.Text = CirPatron.GetpatronCode(Patronid)
            Dim _result As Boolean = True

            _result = PreparePatron(Patronid)
            If _result Then
                Call readFine()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles select-all: it flips chkCHOSelectAll and then sets every row's checkbox to the new
    ''' state. A cell is only written when it differs, so rows already in the target state are left
    ''' alone.
    ''' </summary>
    Private Sub btnSelectall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim alert = False
        If chkCHOSelectAll.Checked Then
            chkCHOSelectAll.Checked = False
            alert = False
        Else
            chkCHOSelectAll.Checked = True
            alert = True
        End If
        ' Ends any pending cell edit so the current cell's committed value is compared and
        ' overwritten, rather than a stale edit.
        Me.dgvFine.EndEdit()

        For Each row As DataGridViewRow In dgvFine.Rows
            If CBool(row.Cells("colrfineCheckbox").Value) <> alert Then
                row.Cells("colrfineCheckbox").Value = alert
            End If
        Next
        Me.dgvFine.Update()
    End Sub

    Private Sub cboRowPerPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRowPerPage.SelectedIndexChanged
        ' A new page size changes how rows map to pages, so the view returns to the first page,
        ' index 0.
        pageNo = 0
        showPayHistoryPage(pageNo)
    End Sub

    Private Sub btnFirstPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirstPage.Click
        pageNo = 0
        showPayHistoryPage(pageNo)
    End Sub

    Private Sub btnPrv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrv.Click
        ' Page numbers are zero-based in pageNo, and this moves one page back from the current
        ' one.
        pageNo -= 1
        showPayHistoryPage(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        showPayHistoryPage(pageNo)
    End Sub

    Private Sub btnLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastPage.Click

        ' pageCount is a count, so the last page is pageCount minus 1. For example, 5 pages gives
        ' index 4.
        pageNo = pageCount - 1
        showPayHistoryPage(pageNo)

    End Sub

    ''' <summary>
    ''' Enter jumps to the page typed by the user, who counts from 1, converted to a zero-based
    ''' index. For example, "3" shows index 2. A blank box does nothing, and a value of 0 leaves pNo
    ''' at its default of 0.
    ''' </summary>
    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim pNo As Integer
            Try
                If Trim(txtPage.Text) <> "" Then
                    If CInt(txtPage.Text) > 0 Then
                        pNo = CInt(txtPage.Text) - 1
                    End If
                Else
                    Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                ' The wait cursor is restored both after the page is shown and in the Catch path.
                ' A failed conversion or page load therefore does not leave the cursor stuck.
                showPayHistoryPage(pNo)
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        ' Setting Handled to True swallows the keystroke, so the result of CheckDigitOnly decides
        ' which characters reach the page box.
        e.Handled = CheckDigitOnly(Asc(e.KeyChar))

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' With no current patron there is nothing to refresh. Otherwise the patron is prepared
        ' again and the fines are reloaded only on success.
        If Patronid = "" Then
            Exit Sub
        End If
        Dim _result As Boolean = True

        _result = PreparePatron(Patronid)
        If _result Then
            Call readFine()
        End If

    End Sub

    ''' <summary>
    ''' Right-clicking on a data row opens the payment context menu at the cursor. Clicks on headers
    ''' or empty space give a RowIndex of -1 and are ignored, as are all other mouse buttons and an
    ''' empty grid.
    ''' </summary>
    Private Sub dgvFine_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvFine.MouseDown
        If dgvFine.Rows.Count <= 0 Then
            Exit Sub
        End If

        If e.Button = MouseButtons.Right Then
            Dim mt As DataGridView.HitTestInfo
            mt = dgvFine.HitTest(e.X, e.Y)
            If mt.RowIndex > -1 And mt.RowIndex <= dgvFine.Rows.Count - 1 Then
                Me.cmuMenupay.Show(dgvFine, New System.Drawing.Point(e.X, e.Y))
            End If
        Else
            Exit Sub
        End If

    End Sub

End Class
