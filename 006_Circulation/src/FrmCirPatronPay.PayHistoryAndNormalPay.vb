' Shows a patron's payment history one page at a time and records or reverses fine payments for
' the patron loaded on the form. showPayHistoryPage cuts the shared history table dtpayhistory
' into pages, using the fields rowCount, pageNo, pageRow and pageCount. Payment and cancellation
' first call CirUtil.TimeServer and refuse to run outside the location's opening hours. They then
' require objPatron, record or reverse transactions through Fine, refresh the deposit label, log
' the action and reload fines through readFine. The fine grid's checkbox events keep txtamountPay
' equal to the total of the ticked fines.
Imports System.Threading

Partial Public Class FrmCirPatronPay
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    ''' <summary>
    ''' Fills dgvPayHistory with one zero-based page of dtpayhistory. rowCount must already hold the
    ''' table's row count, because it sets both the slice bounds and the state of the navigation
    ''' buttons.
    ''' </summary>
    Sub showPayHistoryPage(ByVal page As Integer)

        pageNo = page

        pageRow = CType(cboRowPerPage.SelectedItem, Integer)

        ' Rounds up so that a partial last page counts as a page: 23 rows at 10 per page give
        ' pageCount 3. With rowCount 0, pageCount is 0 and the page label reads "/0".
        pageCount = Math.Ceiling(rowCount / pageRow)

        If dtpayhistory Is Nothing OrElse dtpayhistory.Rows.Count = 0 Then
            dgvPayHistory.Rows.Clear()
        Else
            dgvPayHistory.Rows.Clear()

            With dgvPayHistory ' ur datagridview
                ' The index runs from the first row of the page to the smaller of the page's last
                ' index and the table's last index. Example: pageRow 10, pageNo 2, rowCount 23
                ' gives rows 20 to 22. The upper bound is computed once, when the loop starts.
                For cCount As Integer = pageRow * pageNo To If(pageRow * (pageNo + 1) - 1 < rowCount, pageRow * (pageNo + 1) - 1, rowCount - 1)
                    ' Each date is passed through to_ShortDate, converted with CDate, then
                    ' formatted as day, abbreviated month and year in the thread's UI culture.
                    Dim returndate As String = CDate(BelsaVik.Dates.DateTime.to_ShortDate(dtpayhistory.Rows(cCount)("returndate").ToString)) _
                        .ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                    Dim duedate As String = CDate(BelsaVik.Dates.DateTime.to_ShortDate(dtpayhistory.Rows(cCount)("duedate").ToString)) _
                        .ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                    Dim transacdate As String = CDate(BelsaVik.Dates.DateTime.to_ShortDate(dtpayhistory.Rows(cCount)("transacdate").ToString)) _
                        .ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                    ' Each row starts with the normal print and delete icons, which are swapped
                    ' for the block image when the row cannot be acted on.
                    ' dgvPayHistory_CellContentClick makes the same returntype and
                    ' cirtransactypeid checks, so the icons match what a click does.
                    Dim delimage, printimage As Image
                    delimage = My.Resources.GridDelete16
                    printimage = My.Resources.GridPrint16
                    If dtpayhistory.Rows(cCount)("returntype").ToString = "4" Then 'ถ้าเป็นการดำเนินการแบบระงับสิทธิ
                        delimage = My.Resources.Block16
                        printimage = My.Resources.Block16
                    End If
                    If dtpayhistory.Rows(cCount)("cirtransactypeid").ToString = "4" Then 'ถ้าเป็นการดำเนินการจำลอง
                        delimage = My.Resources.Block16
                        printimage = My.Resources.Block16
                    End If

                    ' This check is separate from the row type: without the cancel-pay permission
                    ' only the delete icon is blocked, and printing stays available.
                    If Not BelsaVik.Member.UserPrivilege.Permission("CANCELPAYPRIVFLAG") Then
                        delimage = My.Resources.Block16 'ถ้าไม่มีสิทธิยกเลิก ก็เป็นภาพบล๊อค
                    End If
                    ' Cell order must follow the grid's column order. The second cell is a 1-based
                    ' running number across all pages, so row index 20 on page 3 shows 21. The
                    ' trailing cells carry the ids and type codes that the click handler reads
                    ' back through colPayHisFinID, colPayHisInvID, colreturntype and
                    ' colcirtransactypeid. An empty fine or paid amount is shown as 0.00 instead
                    ' of being passed to CDbl.
                    dgvPayHistory.Rows.Add(False, (cCount + 1).ToString, dtpayhistory.Rows(cCount)("cirtypename").ToString, dtpayhistory.Rows(cCount)("itemid"), dtpayhistory.Rows(cCount)("barcode"), dtpayhistory.Rows(cCount)("Callno"), _
                                           dtpayhistory.Rows(cCount)("title"), dtpayhistory.Rows(cCount)("itemclassname").ToString & "(" & dtpayhistory.Rows(cCount)("collectionname").ToString & ")", duedate, _
                                           returndate, If(dtpayhistory.Rows(cCount)("itemfine").ToString = "", "0.00", CDbl(dtpayhistory.Rows(cCount)("itemfine")).ToString("N2")), dtpayhistory.Rows(cCount)("cirtransacname").ToString, dtpayhistory.Rows(cCount)("cpname").ToString, _
                                           If(dtpayhistory.Rows(cCount)("realpaymoney").ToString = "", "0.00", CDbl(dtpayhistory.Rows(cCount)("realpaymoney")).ToString("N2")), transacdate, dtpayhistory.Rows(cCount)("refdocid").ToString, _
                                           printimage, delimage, dtpayhistory.Rows(cCount)("TRANSACNOTE"), dtpayhistory.Rows(cCount)("CirID"), dtpayhistory.Rows(cCount)("FINTRANSACID"), dtpayhistory.Rows(cCount)("INVOICEID"), dtpayhistory.Rows(cCount)("returntype").ToString(), dtpayhistory.Rows(cCount)("cirtransactypeid").ToString())
                Next
            End With
        End If

        dgvPayHistory.ClearSelection()

        lblallpage.Text = "/" & pageCount

        ' The page box always shows the 1-based page number, but it accepts typing only when there
        ' is more than one page.
        If pageCount > 1 Then
            txtPage.Text = pageNo + 1
            txtPage.Enabled = True
        Else
            txtPage.Text = pageNo + 1
            txtPage.Enabled = False
        End If

        If pageNo = 0 Then 'หน้าแรก ก็ปิดปุ่ม ==> ไปหน้าแรก , หน้าก่อนหน้า
            btnFirstPage.Enabled = False
            btnPrv.Enabled = False
        Else
            btnFirstPage.Enabled = True
            btnPrv.Enabled = True
        End If
        ' Next and last stay enabled while rows remain beyond this page. Example: pageRow 10,
        ' pageNo 1, rowCount 20 gives 20 < 20, which is false, so both buttons are disabled on the
        ' second page.
        If pageRow * (pageNo + 1) < rowCount Then 'หน้าเกิน จำนวนข้อมูล ก็ปิดปุ่ม ==> หน้าถัดไป , ไป่หน้าสุดท้าย
            btnLastPage.Enabled = True
            btnNext.Enabled = True
        Else
            btnLastPage.Enabled = False
            btnNext.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Reverses the fine transaction identified by finid, after the same opening-hours check as
    ''' btnNormalPay_Click and a confirmation that names the kind of transaction.
    ''' dgvPayHistory_CellContentClick calls it only after Fine.IsAlreadyCancelPay has ruled out a
    ''' repeat cancellation.
    ''' </summary>
    Sub cancelpay(ByVal finid As String)
        ' Runs before the opening-hours check below, which compares CirMod.Totime with the
        ' location's open and close times for CirMod.dayofweek.
        CirUtil.TimeServer()

        Try
            'เวลาให้บริการ
            Dim objlocationPolicy As LocationPolicy.sLocationOpenHour = LocationPolicy.getLocationPolicy(BelsaVik.Library.LibConfig.LocationID, CirMod.dayofweek)
            If objlocationPolicy.ISOpen = LocationPolicy.eOpenday.close Then 'ห้องสมุด ถ้าวันนั้น ปิด ห้ามใช้บริการ
                MessageBox.Show(getMessage("เป็นวันหยุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            ElseIf objlocationPolicy.TimeOpen > CirMod.Totime Or CirMod.Totime > objlocationPolicy.TimeClose Then
                MessageBox.Show(getMessage("ไม่ได้อยู่ในช่วงเวลาที่ให้บริการยืมคืน" & vbNewLine & " เวลาให้บริการยืมคืนช่วง {0} ถึง {1}", BelsaVik.Dates.DateTime.to_LongTime(objlocationPolicy.TimeOpen), BelsaVik.Dates.DateTime.to_LongTime(objlocationPolicy.TimeClose)), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            If Not objPatron Is Nothing Then
                Dim msg As String = "จ่ายค่าปรับ"

                ' The default wording covers an ordinary payment. Reduced and waived transactions
                ' get their own wording in the confirmation text.
                Select Case CInt(Fine.getTransactiontype(finid)) 'TransactionType
                    Case Fine.eTransactype.ReduceForgive
                        msg = "ลดหย่อนค่าปรับ"
                    Case Fine.eTransactype.NoPay
                        msg = "ยกเว้นค่าปรับ"
                End Select
                msg = getMessage("คุณต้องการยกเลิกการ{0}ใช่หรือไม่?", msg)
                ' If the user answers No, the reversal is skipped, but the action is still logged,
                ' fines are reloaded and the fine tab is selected below.
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim bSucc As Boolean = True
                    With New Fine(CInt(finid))
                        bSucc = .CancelPay()
                        ' Only on success is the balance read again from CirPatron and written to
                        ' the patron panel, so the label shows whatever CancelPay changed.
                        If bSucc Then
                            objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                            objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                        End If
                    End With
                End If
                CirUtil.Lastaction(Patronid, CirUtil.Ciraction.PayRFine)
                readFine()
                ' Takes the user back to the fine tab after the list has been reloaded.
                TabControl2.SelectedTab = tpFine
            Else
                MessageBox.Show(getMessage("โปรดแสดงข้อมูลสมาชิกให้สมบูรณ์ก่อน"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                btnExcept.Enabled = True
            End If
        Catch ex As Exception
            ' The error text is a fixed code built from "03", the form's FormID, 4 and "1",
            ' followed by the exception message. btnNormalPay_Click shows the same code.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Payment"
    ''' <summary>
    ''' Keeps column 1 of dgvFine and dgvlostrFine numbered 1 to n in display order, whatever rows
    ''' are sorted or removed. Writing only when the value differs stops each paint from setting the
    ''' cell again.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvFine.RowPrePaint, dgvlostrFine.RowPrePaint
        Dim datagrid As DataGridView = CType(sender, DataGridView)
        If Not Equals(datagrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then datagrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Commits a checkbox toggle at once, so CellValueChanged fires on the click instead of waiting
    ''' until the cell loses focus.
    ''' </summary>
    Private Sub dgvFine_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFine.CellContentClick
        dgvFine.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub dgvlostrfine_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvlostrFine.CellContentClick
        dgvlostrFine.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub
    ''' <summary>
    ''' Sets every row's checkbox to match the header box and skips rows already in that state. Each
    ''' change raises dgvFine_CellValueChanged, which adds or subtracts that row's fine in
    ''' txtamountPay, so select-all adds the amounts of the rows that were unticked.
    ''' </summary>
    Private Sub chkCHOSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCHOSelectAll.Click

        Dim val As Boolean = chkCHOSelectAll.Checked
        ' Ends any pending edit before the checkbox values are overwritten, so an open edit does
        ' not replace the new value.
        dgvFine.EndEdit()
        For Each dr As DataGridViewRow In dgvFine.Rows
            If CType(dr.Cells("colrfineCheckbox").Value, Boolean) = val Then Continue For
            dr.Cells("colrfineCheckbox").Value = val
        Next

        dgvFine.Update()

    End Sub

    ''' <summary>
    ''' Runs when rbtItemPay changes in either direction, so the ElseIf branch covers switching to
    ''' amount pay. Item pay locks the amount box, whose value then comes from the ticked rows, and
    ''' enables reduce and except according to permissions. Amount pay unlocks the box, focuses it
    ''' and disables both buttons.
    ''' </summary>
    Private Sub rbtItemPay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtItemPay.CheckedChanged
        If rbtItemPay.Checked Then
            txtamountPay.ReadOnly = True
            If BelsaVik.Member.UserPrivilege.Permission("CIRPRIVFLAG") Or BelsaVik.Member.UserPrivilege.Permission("REDUCEFINEPRIVFLAG") Then btnReduce.Enabled = True Else btnReduce.Enabled = False
            If BelsaVik.Member.UserPrivilege.Permission("CIRPRIVFLAG") Or BelsaVik.Member.UserPrivilege.Permission("EXCEPTFINEPRIVFLAG") Then btnExcept.Enabled = True Else btnExcept.Enabled = False
        ElseIf rbtAmountPay.Checked Then
            txtamountPay.ReadOnly = False
            txtamountPay.Select()
            btnReduce.Enabled = False
            btnExcept.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps txtamountPay as a running total. The current text is parsed, then the changed row's
    ''' fine is added when it is ticked or subtracted when it is unticked. Example: with the box at
    ''' 50.00, ticking a 20.00 fine gives 70.00, and unticking it gives 50.00 again. An empty box
    ''' counts as 0.
    ''' </summary>
    Private Sub dgvFine_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFine.CellValueChanged
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Dim amt As Double = 0
        If txtamountPay.Text <> "" Then amt = CDbl(txtamountPay.Text)

        If dgvFine.Columns(e.ColumnIndex).Name = "colrfineCheckbox" Then

            dgvFine.Invalidate()

        End If

        ' For columns other than the checkbox, amt is unchanged, so the box is only reformatted.
        Dim cb As Boolean = False
        dgvFine.EndEdit()

        Select Case dgvFine.Columns(e.ColumnIndex).Name
            Case dgvFine.Columns("colrfineCheckbox").Name
                cb = CType(dgvFine.Rows(e.RowIndex).Cells("colrfineCheckbox").Value, Boolean)
                If cb Then
                    amt += CDbl(dgvFine.Rows(e.RowIndex).Cells("colrfineItemfine").Value)
                Else
                    amt -= CDbl(dgvFine.Rows(e.RowIndex).Cells("colrfineItemfine").Value)
                    ' Unticking any row clears the header box. chkCHOSelectAll_Click handles
                    ' Click, which setting Checked in code does not raise, so the other rows are
                    ' not unticked as a result.
                    If chkCHOSelectAll.Checked Then chkCHOSelectAll.Checked = False
                End If

        End Select

        txtamountPay.Text = amt.ToString("N2")
        txtamountPay.TextAlign = HorizontalAlignment.Right

        'ตรวจสอบ Header เทียบกับเลือกรายการกหนี้ทั้งหมดแล้วหรือยัง
        Dim bCheckAll As Boolean = True
        ' Ticks the header once every row is ticked. With no rows, bCheckAll stays True and the
        ' header becomes ticked.
        For Each dr As DataGridViewRow In dgvFine.Rows
            If CType(dr.Cells("colrfineCheckbox").Value, Boolean) = False Then
                bCheckAll = False
                Exit For
            End If
        Next
        If bCheckAll Then chkCHOSelectAll.Checked = True

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Prints through PrintInvoice, using "1" and the trimmed id typed in TextBox1.
        Dim print As New PrintInvoice("1", TextBox1.Text.Trim)
        print.Print()
    End Sub

    ''' <summary>
    ''' Clicks are ignored on rows whose returntype or cirtransactypeid is "4", the same rows that
    ''' showPayHistoryPage marks with block icons. The delete column runs cancelpay after the
    ''' permission check and the already-cancelled check. The print column reprints the receipt by
    ''' invoice id when the row has one.
    ''' </summary>
    Private Sub dgvPayHistory_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPayHistory.CellContentClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        If dgvPayHistory.Rows(e.RowIndex).Cells("colreturntype").Value.ToString = "4" Then Return 'ถ้าเป็นการดำเนินการแบบระงับสิทธิ
        If dgvPayHistory.Rows(e.RowIndex).Cells("colcirtransactypeid").Value.ToString = "4" Then Return 'ถ้าเป็นการดำเนินการจำลอง
        Select Case dgvPayHistory.Columns(e.ColumnIndex).Name
            Case dgvPayHistory.Columns("colhisdel").Name
                If Not BelsaVik.Member.UserPrivilege.Permission("CANCELPAYPRIVFLAG") Then Return
                Dim finid As String = dgvPayHistory.Rows(e.RowIndex).Cells("colPayHisFinID").Value.ToString
                If Fine.IsAlreadyCancelPay(finid) Then
                    MessageBox.Show(getMessage("ไม่สามารถยกเลิกได้ เนื่องจากการจ่ายค่าปรับนี้ถูกยกเลิกรายการแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    cancelpay(finid) 'ยกเลิกการจ่ายค่าปรับ
                End If
            Case dgvPayHistory.Columns("colhisPrint").Name
                If MessageBox.Show(getMessage("ต้องการพิมพ์ใบเสร็จรับเงินย้อนหลังใช่หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim invid As String = dgvPayHistory.Rows(e.RowIndex).Cells("colPayHisInvID").Value.ToString
                    If invid <> "" Then
                        Dim print As Boolean = CirUtil.PrintReceipt(invid)
                    End If

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Records payment of the loaded patron's fines under one new invoice. In item-pay mode each
    ''' ticked row is paid in full. In amount-pay mode the entered sum is spread across rows in grid
    ''' order until it runs out. The button is disabled while this runs and re-enabled on every exit
    ''' after that point, including the catch block.
    ''' </summary>
    Private Sub btnNormalPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormalPay.Click
        CirUtil.TimeServer()

        Try
            'เวลาให้บริการ
            Dim objlocationPolicy As LocationPolicy.sLocationOpenHour = LocationPolicy.getLocationPolicy(BelsaVik.Library.LibConfig.LocationID, CirMod.dayofweek)
            If objlocationPolicy.ISOpen = LocationPolicy.eOpenday.close Then 'ห้องสมุด ถ้าวันนั้น ปิด ห้ามใช้บริการ
                MessageBox.Show(getMessage("เป็นวันหยุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            ElseIf objlocationPolicy.TimeOpen > CirMod.Totime Or CirMod.Totime > objlocationPolicy.TimeClose Then
                MessageBox.Show(getMessage("ไม่ได้อยู่ในช่วงเวลาที่ให้บริการยืมคืน" & vbNewLine & " เวลาให้บริการยืมคืนช่วง {0} ถึง {1}", BelsaVik.Dates.DateTime.to_LongTime(objlocationPolicy.TimeOpen), BelsaVik.Dates.DateTime.to_LongTime(objlocationPolicy.TimeClose)), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            btnNormalPay.Enabled = False

            If objPatron Is Nothing Then
                MessageBox.Show(getMessage("โปรดแสดงข้อมูลสมาชิกให้สมบูรณ์ก่อน"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                btnNormalPay.Enabled = True
                Exit Sub
            End If

            ' Keyed by fine id, with the fine amount text as the value. A repeated fine id would
            ' make Add throw, which lands in the catch block.
            Dim Arrfinid As New Dictionary(Of String, String) '_finid, _itemfine

            If rbtItemPay.Checked Then 'ชำระที่เลือก

                Dim dr As DataGridViewRow
                dgvFine.EndEdit()
                For Each dr In dgvFine.Rows
                    If CType(dr.Cells("colrfineCheckbox").Value, Boolean) Then
                        Arrfinid.Add(dr.Cells("colrfineFinID").Value.ToString, dr.Cells("colrfineitemfine").Value.ToString)
                    End If
                Next
                If Arrfinid.Count = 0 Then
                    MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการจ่ายค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    btnNormalPay.Enabled = True
                    Exit Sub
                End If
                If txtamountPay.Text = "" OrElse CInt(txtamountPay.Text) = 0 Then
                    MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการจ่ายค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    btnNormalPay.Enabled = True
                    txtamountPay.Select()
                    Exit Sub
                End If

            Else 'ชำระจำนวนเงิน เลือกรายการจนกว่าเงินจะหมด
                ' Amount mode takes every row, ticked or not, in grid order, and totals the fines
                ' for the range check below.
                Dim dr As DataGridViewRow
                Dim sumfine As Double = 0
                For Each dr In dgvFine.Rows
                    Arrfinid.Add(dr.Cells("colrfineFinID").Value.ToString, dr.Cells("colrfineitemfine").Value.ToString)
                    sumfine += CDbl(dr.Cells("colrfineitemfine").Value.ToString)
                Next
                ' The amount entered may exceed neither txtrfine nor the total of the listed
                ' fines. Example: fines of 30 and 20 total 50, so entering 60 is rejected.
                If txtamountPay.Text = "" OrElse CDbl(txtrfine.Text) < CDbl(txtamountPay.Text) Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนเงินให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtamountPay.Focus()
                    txtamountPay.Select()
                    btnNormalPay.Enabled = True
                    Exit Sub
                ElseIf sumfine < CDbl(txtamountPay.Text) Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนเงินให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtamountPay.Focus()
                    txtamountPay.Select()
                    btnNormalPay.Enabled = True
                    Exit Sub
                End If

                If txtamountPay.Text = "" OrElse CInt(txtamountPay.Text) = 0 Then
                    MessageBox.Show(getMessage("โปรดระบุจำนวนเงินให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    btnNormalPay.Enabled = True
                    txtamountPay.Select()
                    Exit Sub
                End If
            End If

            'ถ้าเป็นการตั้งค่าให้ยอมให้เติมเงินประกันได้
            If CirMod.PartDeposit And cboPaymenttype.SelectedValue.ToString = "2" Then 'เงินประกัน
                ' Applies only when CirMod.PartDeposit is set and payment type "2" is chosen. If
                ' the balance is below the amount, the user may top up through
                ' CirItfPatron.LoadPatronDeposit, after which the balance is read again. If it is
                ' still short, or the user declines, nothing is paid.
                If objPatron.CurrentDeposit < CDbl(txtamountPay.Text.Trim) Then
                    If MessageBox.Show(getMessage("เงินประกันคงเหลือไม่เพียงพอ ต้องการเติมเงินประกันหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                        objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                        objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                        If objPatron.CurrentDeposit < CDbl(txtamountPay.Text.Trim) Then
                            MessageBox.Show(getMessage("โปรดเติมเงินประกัน"))
                            btnNormalPay.Enabled = True
                            Exit Sub
                        End If
                    Else
                        btnNormalPay.Enabled = True
                        Exit Sub
                    End If
                End If
            End If
            Dim msg As String = ""
            If CirMod.PartDeposit And cboPaymenttype.SelectedValue.ToString = "2" Then 'เงินประกัน
                msg = getMessage("คุณต้องการจ่ายค่าปรับโดยตัดเงินประกัน ใช่หรือไม่?")
            Else
                msg = getMessage("คุณต้องการจ่ายค่าปรับ ใช่หรือไม่?")
            End If
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim invid As String = ""
                ' One invoice id is generated before any Pay call and shared by every transaction
                ' in this run, so the single PrintReceipt call below covers them all. If
                ' generation fails, the run stops before any payment is recorded.
                If Not Fine.GenInvoice(AddressOf Fine.GenInvoiceID, invid) Then
                    MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                    btnNormalPay.Enabled = True
                    Exit Sub
                End If


                Dim bret As Boolean = False

                If rbtItemPay.Checked Then
                    ' Each ticked fine is paid its full amount. bret keeps only the result of the
                    ' last Pay call, and that result decides the receipt printing and block
                    ' removal below.
                    For Each fin As KeyValuePair(Of String, String) In Arrfinid
                        With New Fine(CInt(fin.Key))
                            bret = .Pay(invid, Fine.eTransactype.Pay, CDbl(fin.Value), cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, "")
                            If bret AndAlso cboPaymenttype.SelectedValue.ToString = "2" Then 'เงินประกัน
                                objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                            End If
                        End With
                    Next
                Else
                    ' Spreads the entered amount over the fines in order. Example: paying 50
                    ' against fines of 30 and 40 pays the first 30 in full, leaving 20, then pays
                    ' 20 toward the second, and the loop ends. If a full payment fails, the total
                    ' is not reduced, so the next row can use it.
                    Dim totalfinepay As Decimal = CDec(txtamountPay.Text)
                    Dim itemfinepay As Decimal = 0
                    For Each fin As KeyValuePair(Of String, String) In Arrfinid
                        ' Stops as soon as the entered amount is used up, so the later fines are
                        ' left unpaid.
                        If totalfinepay = 0 Then Exit For

                        itemfinepay = CDec(fin.Value)
                        If totalfinepay >= itemfinepay Then
                            With New Fine(CInt(fin.Key))
                                bret = .Pay(invid, Fine.eTransactype.Pay, itemfinepay, cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, "")
                                If bret AndAlso cboPaymenttype.SelectedValue.ToString = "2" Then 'เงินประกัน
                                    objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                    objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                                End If
                                If bret Then totalfinepay -= itemfinepay
                            End With
                        ElseIf totalfinepay < itemfinepay And totalfinepay > 0 Then
                            With New Fine(CInt(fin.Key))
                                bret = .Pay(invid, Fine.eTransactype.Pay, totalfinepay, cboPaymenttype.SelectedValue.ToString, txtrefdoc.Text.Trim, "")
                                If bret AndAlso cboPaymenttype.SelectedValue.ToString = "2" Then 'เงินประกัน
                                    objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                    objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                                End If
                                If bret Then totalfinepay = 0
                            End With
                        End If
                    Next
                End If

                'พิมพ์ใบเสร็จรับเงิน

                If CirMod.printInvoicetype <> CirMod.ePrinttype.noprint And bret Then
                    ' Prints the receipt only when the configured print type is not noprint and
                    ' the last Pay succeeded.
                    Dim print As Boolean = CirUtil.PrintReceipt(invid)
                End If

                ' After a successful run, the reference document box is cleared and the patron
                ' blocks with codes 1, 6 and 3 are removed.
                If bret Then
                    txtrefdoc.Text = ""
                    objPatron.DeletePatronBlock(1)
                    objPatron.DeletePatronBlock(6)
                    objPatron.DeletePatronBlock(3)
                End If

            End If

            ' The action is logged and the fines reloaded even when the user declined the
            ' confirmation.
            CirUtil.Lastaction(Patronid, CirUtil.Ciraction.PayRFine)
            btnNormalPay.Enabled = True
            readFine()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnNormalPay.Enabled = True
        End Try
    End Sub

    Private Sub cmdreducefine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreducefine.Click
        ' Hands the reduce action over to reducefine.
        reducefine()
    End Sub

#End Region
End Class
