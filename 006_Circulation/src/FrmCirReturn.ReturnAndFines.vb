' Handles the return screen's check-in by barcode and the payment of return fines, and refreshes
' the patron panels that depend on both. A barcode scan checks the item in and makes the borrower
' on the record the current patron. It adds the item to dgvReturnAll and, when the item carries a
' fine, to dgvReturnFine, then calls DisplayCirInfo. DisplayCirInfo reloads loans, blocks, payable
' fines, holds and losses for objPatron; showRFinePay fills LbFinemax and lbPass before sumfine
' adds them. Paying fines groups the checked dgvReturnFine rows by borrower, issues one invoice
' per borrower, pays each fine under it and removes the paid rows from the grid.
Imports BelsaVik.Dates.DateTime
Imports BelsaVik.Library
Imports BelsaVik.Parameters
Partial Public Class FrmCirReturn
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    ''' <summary>
    ''' Item detail labels. txtbarcode_KeyDown fills them after a successful check-in and resets
    ''' them to "-" when the barcode is unknown or the check-in fails.
    ''' </summary>
    Friend WithEvents lblitemclassname As System.Windows.Forms.Label
    Friend WithEvents lblcallno As System.Windows.Forms.Label
    Friend WithEvents lblbtitle As System.Windows.Forms.Label
    Friend WithEvents lblbibid As System.Windows.Forms.Label
    Friend WithEvents lblitemlocation As System.Windows.Forms.Label
    Friend WithEvents lblbarcode As System.Windows.Forms.Label
    ''' <summary>
    ''' Its SelectedValue is passed to Fine.Pay for every fine. The value "2", together with
    ''' PartDeposit, turns on the deposit-balance checks and refreshes the deposit after each
    ''' payment.
    ''' </summary>
    Friend WithEvents cbopaymenttyper As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Reference document text passed to Fine.Pay for every fine, and cleared once a borrower has
    ''' at least one fine paid.
    ''' </summary>
    Friend WithEvents txtrefdocr As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Total of the selected return fines; when it is empty or zero, btnAllPay_Click refuses to pay
    ''' even if rows are checked.
    ''' </summary>
    Friend WithEvents lbAmountAll As BelsaVik.WaterMarkTextBox

#Region " Event Control "
    ''' <summary>
    ''' Pays every checked fine in dgvReturnFine once the location is open at the current time. The
    ''' checked rows are copied into dtPatron, and its distinct user ids drive the outer loop.
    ''' listfinished collects each fine id whose Pay succeeded so the matching grid rows can be
    ''' removed at the end. The button is disabled while the payment runs and re-enabled on each
    ''' exit after that point, including the catch.
    ''' </summary>
    Private Sub btnAllPay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllPay.Click
        TimeServer()
        Dim dicFinID As New Dictionary(Of String, List(Of String))
        Dim openInfo As LocationPolicy.sLocationOpenHour
        Dim dtPatron As DataTable
        Dim dpPatron As List(Of String)
        Dim listfinished As New List(Of String)
        Try
            ' The open-hours policy for this location and CirMod.dayofweek is checked before the
            ' button is disabled. A closed day stops here, and a time outside TimeOpen to
            ' TimeClose stops at the next check.
            openInfo = LocationPolicy.getLocationPolicy(LibConfig.LocationID, CirMod.dayofweek)
            If openInfo.ISOpen = LocationPolicy.eOpenday.close Then
                MessageBox.Show(getMessage("เป็นวันหยุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Both bounds are inclusive: paying exactly at TimeOpen or at TimeClose passes this
            ' check.
            If openInfo.TimeOpen > Totime Or Totime > openInfo.TimeClose Then
                MessageBox.Show(getMessage("ไม่ได้อยู่ในช่วงเวลาที่ให้บริการยืมคืน" & vbNewLine & " เวลาให้บริการยืมคืนช่วง {0} ถึง {1}", to_LongTime(openInfo.TimeOpen), to_LongTime(openInfo.TimeClose)), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            btnAllPay.Enabled = False
            dtPatron = New DataTable
            dtPatron.Columns.Add("userid")
            dtPatron.Columns.Add("finid")
            dtPatron.Columns.Add("itemfine")

            ' Commits any pending checkbox edit so the loop below reads the current check states.
            dgvReturnFine.EndEdit()
            For Each dr As DataGridViewRow In dgvReturnFine.Rows
                If CBool(dr.Cells("ColReturnfineCheck").Value) Then
                    Dim _pay As New List(Of String) From {{dr.Cells("ColReturnfineItemfine").Value.ToString},
                                                      {dr.Cells("ColReturnfineuserid").Value.ToString}}
                    ' The fine id is the dictionary key, so two checked rows with the same fine id
                    ' make Add throw. That exception is shown by the catch with code 10.
                    dicFinID.Add(dr.Cells("colReturnfineFinID").Value.ToString, _pay)
                    dtPatron.Rows.Add(dr.Cells("ColReturnfineuserid").Value.ToString, dr.Cells("colReturnfineFinID").Value.ToString, dr.Cells("ColReturnfineItemfine").Value.ToString)
                End If
            Next


            ' One entry per borrower. For example, checked rows for users A, A and B give [A, B],
            ' so two invoices are generated later.
            dpPatron = (From u In dtPatron.AsEnumerable Select u.Field(Of String)("userid")).Distinct.ToList
            If dicFinID.Count = 0 Then
                MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการจ่ายค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                btnAllPay.Enabled = True
                Exit Sub
            End If
            If lbAmountAll.Text = "" OrElse CDbl(lbAmountAll.Text) = 0 Then
                MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการจ่ายค่าปรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                btnAllPay.Enabled = True
                Exit Sub
            End If
            Dim message As String = ""
            ' The confirmation wording follows the same condition that later selects the deposit
            ' checks.
            If PartDeposit = True And cbopaymenttyper.SelectedValue.ToString = "2" Then
                message = getMessage("คุณต้องการจ่ายค่าปรับโดยตัดเงินประกัน ใช่หรือไม่?")
            Else
                message = getMessage("คุณต้องการจ่ายค่าปรับ ใช่หรือไม่?")
            End If

            If MessageBox.Show(message, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim InvoiceID As String = ""

                ' Each borrower gets a fresh InvoiceID from Fine.GenInvoice. A failed generation
                ' ends the whole loop, including for borrowers not yet processed.
                For Each payPatronid As String In dpPatron
                    If Not Fine.GenInvoice(AddressOf Fine.GenInvoiceID, InvoiceID) Then
                        MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                        btnAllPay.Enabled = True
                        Exit Sub
                    End If
                    Dim success As Boolean = False
                    ' paidBefore marks where this borrower's successes start in listfinished. The
                    ' receipt and block removal below run only when this borrower had at least one
                    ' successful payment.
                    Dim paidBefore As Integer = listfinished.Count
                    ' payPatronid comes from dtPatron itself, so this filter always matches at
                    ' least one row.
                    Dim dtPatronid As DataTable = (From u In dtPatron.AsEnumerable Where u.Field(Of String)("userid") = payPatronid).CopyToDataTable
                    For Each drPatron As DataRow In dtPatronid.Rows
                        Dim finid As New Fine(drPatron("finid"))
                        Dim patron As New CirPatron(drPatron("userid").ToString, True)
                        ' On the deposit path, a deposit below this fine prompts a top-up through
                        ' LoadPatronDeposit, after which the balance is re-read and shown. For
                        ' example, a deposit of 15 against a fine of 20 prompts. A refusal, or a
                        ' balance still short after the top-up, ends the whole payment run.
                        If PartDeposit = True And cbopaymenttyper.SelectedValue.ToString = "2" Then
                            If patron.CurrentDeposit < CDbl(drPatron("itemfine")) Then
                                If MessageBox.Show(getMessage("เงินประกันคงเหลือไม่เพียงพอ ต้องการเติมเงินประกันหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
                                    CirItfPatron.LoadPatronDeposit(patron.rPatronid)
                                    patron.CurrentDeposit = CirPatron.GetCurrentDeposit(patron.rPatronid)
                                    objUcPatron.lblcurrentDeposit.Text = patron.CurrentDeposit.ToString
                                    If patron.CurrentDeposit < CDbl(drPatron("itemfine")) Then
                                        MessageBox.Show(getMessage("โปรดเติมเงินประกัน"))
                                        btnAllPay.Enabled = True
                                        Exit Sub
                                    End If
                                Else
                                    btnAllPay.Enabled = True
                                    Exit Sub
                                End If
                            End If
                        End If
                        ' Each fine is paid for its own itemfine amount under the borrower's
                        ' shared InvoiceID.
                        success = finid.Pay(InvoiceID, Fine.eTransactype.Pay, drPatron("itemfine"), cbopaymenttyper.SelectedValue.ToString, txtrefdocr.Text.Trim, "")
                        ' After a deposit payment the balance is re-read from
                        ' CirPatron.GetCurrentDeposit so the patron panel shows the stored value.
                        If success AndAlso cbopaymenttyper.SelectedValue.ToString = "2" Then
                            patron.CurrentDeposit = CirPatron.GetCurrentDeposit(patron.rPatronid)
                            objUcPatron.lblcurrentDeposit.Text = patron.CurrentDeposit.ToString
                        End If
                        If success Then listfinished.Add(drPatron("finid").ToString)
                    Next
                    ' At most one receipt is printed per borrower invoice, and only if that
                    ' borrower had a successful payment and printing is not switched off.
                    If printInvoicetype <> ePrintinvoice.NotPrint And listfinished.Count > paidBefore Then
                        PrintReceipt(InvoiceID)
                    End If

                    If listfinished.Count > paidBefore Then
                        ' Blocks are removed from payPatronid, the borrower whose fines were paid.
                        Dim paidPatron As New CirPatron(payPatronid, True)
                        ' Fine, lost and overdue blocks are all removed once any of this
                        ' borrower's fines was paid in this run.
                        paidPatron.DeletePatronBlock(BlockType.Rfine)
                        paidPatron.DeletePatronBlock(BlockType.lost)
                        paidPatron.DeletePatronBlock(BlockType.OverDue)
                        txtrefdocr.Text = ""
                        CirFormRefresh(Me)
                    End If
                Next
            End If
            ' Runs after the confirmation whether the user answered Yes or No.
            Lastaction(Patronid, Ciraction.PayRFine)
            btnAllPay.Enabled = True
            lbAmountAll.Text = ""
            DisplayCirInfo()
            dgvReturnFine.EndEdit()
            If listfinished.Count > 0 Then
                ' Walks backwards so that RemoveAt does not shift the indexes still to be visited.
                For index As Integer = dgvReturnFine.Rows.Count - 1 To 0 Step -1
                    If listfinished.Contains(dgvReturnFine.Rows(index).Cells("colReturnfineFinID").Value.ToString) Then
                        dgvReturnFine.Rows.RemoveAt(index)
                    End If
                Next
            End If
        Catch ex As Exception
            ' The code 03.FormID.10.1 in the message identifies this handler.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 10, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnAllPay.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Keeps txtamountpay as a running total of the checked dgvPatronpay fines by adding or
    ''' subtracting only the changed row's fine, rather than re-summing the grid. For example, a
    ''' total of 50.00 plus a checked 20.00 row gives 70.00, and unchecking that row returns it to
    ''' 50.00.
    ''' </summary>
    Private Sub dgvFine_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPatronpay.CellValueChanged
        ' Changes reported for a header row or column carry index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim total As Double = 0
        ' The total starts from the N2 text this handler last wrote, so the running total depends
        ' on that text not being changed elsewhere. An empty box counts as zero.
        If txtamountpay.Text <> "" Then
            total = CDbl(txtamountpay.Text)
        End If
        If Me.dgvPatronpay.Columns.Item(e.ColumnIndex).Name = "ColPatronpayCheck" Then dgvPatronpay.Invalidate()
        Dim check As Boolean = False
        Me.dgvPatronpay.EndEdit()
        Select Case dgvPatronpay.Columns.Item(e.ColumnIndex).Name
            Case Me.dgvPatronpay.Columns.Item("ColPatronpayCheck").Name
                check = CBool(dgvPatronpay.Rows(e.RowIndex).Cells("ColPatronpayCheck").Value)
                If check = True Then
                    total = total + CDbl(dgvPatronpay.Rows(e.RowIndex).Cells("ColPatronpayitemfine").Value)
                Else
                    total = total - CDbl(dgvPatronpay.Rows(e.RowIndex).Cells("ColPatronpayitemfine").Value)
                    ' Unchecking any row clears the select-all box so it no longer claims that
                    ' every row is checked.
                    If chkpaycheckall.Checked = True Then
                        chkpaycheckall.Checked = False
                    End If
                End If
        End Select
        txtamountpay.Text = total.ToString("N2")
        txtamountpay.TextAlign = HorizontalAlignment.Right
    End Sub


    ''' <summary>
    ''' Commits a checkbox edit as soon as the cell turns dirty, so CellValueChanged fires on the
    ''' click itself rather than when the cell loses focus.
    ''' </summary>
    Private Sub dgvFine_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPatronpay.CurrentCellDirtyStateChanged
        If Me.dgvPatronpay.IsCurrentCellDirty Then Me.dgvPatronpay.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' On Enter with a non-empty barcode, checks the matching item in, shows its details, and lists
    ''' it as returned, and also as fined when a fine was raised.
    ''' </summary>
    Private Sub txtbarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbarcode.KeyDown
        Try
            If txtbarcode.Text <> "" Then
                If e.KeyCode = Keys.Enter Then
                    TimeServer()
                    ' Outside borrowing hours the barcode is cleared and nothing is checked in.
                    If InTimeBorrow() = False Then
                        txtbarcode.Text = ""
                        txtbarcode.Select()
                        Exit Sub
                    End If
                    Dim itemid As String = CirItem.GetItemID(txtbarcode.Text)
                    ' An unknown barcode resets every item label to "-" before returning focus to
                    ' the box.
                    If itemid = "" Then
                        MessageBox.Show(getMessage("ไม่พบทรัพยากรที่ระบุ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        lblcallno.Text = "-"
                        lblbarcode.Text = "-"
                        lblbibid.Text = "-"
                        lblbtitle.Text = "-"
                        lblitemclassname.Text = "-"
                        lblitemlocation.Text = "-"
                        txtbarcode.Text = ""
                        txtbarcode.Select()
                        Exit Sub
                    End If
                    Dim objItem As New CirItem(itemid, True)
                    Dim cir As New Circulation(True)
                    If IsNothing(cir) Then Exit Sub
                    ' Only an item with a current checkout can be returned. With none, the box is
                    ' cleared silently and focus is not reset.
                    Dim cirid As String = cir.getCurrentCheckoutCirid(objItem)
                    If cirid = "" Then
                        txtbarcode.Text = ""
                        Exit Sub
                    End If
                    If objItem.CheckInAlert <> "" Then
                        MessageBox.Show(objItem.CheckInAlert)
                    End If
                    ' The boolean result of CheckIn decides between showing the returned item and
                    ' resetting the labels.
                    Dim success As Boolean = cir.CheckIn(cirid, "1", "", "")

                    If success Then
                        ' The checked-in record supplies the borrower, so the screen switches to
                        ' whoever borrowed the item, whichever patron was shown before.
                        Dim _cirinfo As sCheckout = Circulation.readCirData(cirid, True)
                        If _cirinfo.userid = "" Then Exit Sub
                        Patronid = _cirinfo.userid
                        objPatron = New CirPatron(Patronid, True)
                        objUcPatron.setPatron(objPatron)
                        Dim duetime As String = ""

                        ' A blank DueTime leaves the due column with the date only.
                        If _cirinfo.DueTime <> "" Then
                            duetime = to_LongTime(_cirinfo.DueTime)
                        End If

                        ' Only an item whose fine is above zero joins dgvReturnFine, already
                        ' checked, and displayreturnfine then updates the fine view. Every
                        ' successful return joins dgvReturnAll, unchecked.
                        If _cirinfo.Itemfine > 0 Then
                            dgvReturnFine.Rows.Add(True, "", objItem.itemid, objItem.Barcode, objItem.title, objItem.itemclassName & "(" & objItem.collectionName & ")",
                                                   CDate(to_ShortDate(_cirinfo.Checkoutdate)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & to_LongTime(_cirinfo.CheckoutTime),
                                                   CDate(to_ShortDate(_cirinfo.Duedate)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & duetime,
                                                   _cirinfo.Itemfine.ToString("N2"), objPatron.PatronCode, objPatron.Patronname, "", _cirinfo.CirID, _cirinfo.finid, objPatron.rPatronid)
                            displayreturnfine()
                        End If
                        dgvReturnAll.Rows.Add(False, "", objItem.itemid, objItem.Barcode, objItem.Callno, objItem.title, objItem.itemclassName & "(" & objItem.collectionName & ")",
                                                   CDate(to_ShortDate(_cirinfo.Checkoutdate)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & to_LongTime(_cirinfo.CheckoutTime),
                                                   CDate(to_ShortDate(_cirinfo.Duedate)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & duetime,
                                                   _cirinfo.Itemfine.ToString("N2"), objPatron.PatronCode, objPatron.Patronname, _cirinfo.CirID, _cirinfo.finid)
                        ' The tab caption shows the number of returns listed so far.
                        tpReturn.Text = getMessage("รายการคืน ({0})", dgvReturnAll.Rows.Count)

                        lblcallno.Text = objItem.Callno
                        lblbarcode.Text = objItem.Barcode
                        lblbibid.Text = objItem.BibID
                        lblbtitle.Text = objItem.title
                        lblitemclassname.Text = objItem.itemclassName
                        lblitemlocation.Text = GetLocationName(objItem.locationID)

                        ' Patronid, objPatron and LinkPatronID are all set before DisplayCirInfo
                        ' reloads the panels for this borrower.
                        LinkPatronID = Patronid
                        DisplayCirInfo()
                        CirFormRefresh(Me)
                    Else
                        lblcallno.Text = "-"
                        lblbarcode.Text = "-"
                        lblbibid.Text = "-"
                        lblbtitle.Text = "-"
                        lblitemclassname.Text = "-"
                        lblitemlocation.Text = "-"
                    End If
                    ' Clears and refocuses the box so the next barcode can be scanned straight
                    ' away.
                    txtbarcode.Text = ""
                    txtbarcode.Select()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 11, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region " Display Methods "
    ''' <summary>
    ''' Without a current patron, nothing is loaded and the cursor is restored. The order matters
    ''' for the totals: showRFinePay writes LbFinemax and lbPass, and sumfine, called last, adds
    ''' them.
    ''' </summary>
    Public Sub DisplayCirInfo()
        Me.Cursor = Cursors.WaitCursor
        If IsNothing(objPatron) Then
            Cursor = Cursors.Default
            Exit Sub
        End If
        showbooknotreturn()
        checkblock()
        showRFinePay()
        showLostRFine()

        ShowPatronItemHold()
        ShowPatronBibHold()
        showLost()
        ReadFine()
        sumfine()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' An empty label counts as zero. For example, LbFinemax 120.00 and lbPass 35.50 give lbSumFine
    ''' 155.50.
    ''' </summary>
    Public Sub sumfine()
        Dim totalfine As Double
        Dim finmax As Double
        Dim pass As Double
        If LbFinemax.Text <> "" Then
            finmax = CDbl(LbFinemax.Text)
        End If
        If lbPass.Text <> "" Then
            pass = CDbl(lbPass.Text)
        End If
        totalfine = finmax + pass
        lbSumFine.Text = totalfine.ToString("N2")
    End Sub

    ''' <summary>
    ''' Rebuilds dgvBorrow from objPatron.CheckoutCurrent, and the tab caption shows the row count.
    ''' </summary>
    Private Sub showbooknotreturn()
        Dim dt As DataTable
        Try
            dt = objPatron.CheckoutCurrent
            dgvBorrow.Rows.Clear()
            Dim duetime As String = ""
            For Each dr As DataRow In dt.Rows
                ' duetime is set for every row, so a blank due time never inherits the previous
                ' row's time.
                If dr("duetime").ToString <> "" Then
                    duetime = to_LongTime(dr("duetime").ToString)
                Else
                    duetime = ""
                End If
                Me.dgvBorrow.Rows.Add(False, "", dr("itemid").ToString, dr("barcode").ToString, dr("callno").ToString, dr("title").ToString, dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")",
                                      CDate(to_ShortDate(dr("checkoutdate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & to_LongTime(dr("checkouttime").ToString),
                                      CDate(to_ShortDate(dr("duedate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & duetime, dr("renew").ToString, "", dr("cirid").ToString, "")
            Next
            Me.tpBorrow.Text = getMessage("รายการยืม ({0})", dgvBorrow.RowCount)
            Me.dgvBorrow.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' แสดงบล็อกทั้งหมด
    ''' </summary>
    Public Sub checkblock()
        Dim dthard As DataTable
        Dim dtsoft As DataTable
        ' The grids are cleared before the Try, so they stay empty when loading fails.
        dgvHardBlock.Rows.Clear()
        dgvSoftBlock.Rows.Clear()
        Try

            ' CheckBlock and ShowBlockeforBor are called in this order before dtHardBlock and
            ' dtSoftBlock are read.
            objPatron.CheckBlock()
            objPatron.ShowBlockeforBor()
            dthard = objPatron.dtHardBlock
            dtsoft = objPatron.dtSoftBlock
            For Each dr As DataRow In dthard.Rows
                dgvHardBlock.Rows.Add(False, "", dr("Blocktype").ToString, dr("itemid").ToString, dr("barcode").ToString, dr("title").ToString, dr("itemclassname").ToString, dr("checkoutdate").ToString & " " & dr("checkouttime").ToString, dr("duedate").ToString & " " & dr("duetime").ToString)
            Next
            For Each dr As DataRow In dtsoft.Rows
                dgvSoftBlock.Rows.Add(False, "", dr("Blocktype").ToString, dr("itemid").ToString, dr("barcode").ToString, dr("title").ToString, dr("itemclassname").ToString, dr("checkoutdate").ToString & " " & dr("checkouttime").ToString, dr("duedate").ToString & " " & dr("duetime").ToString)
            Next
            ' The tab caption counts hard and soft blocks together.
            tpBlock.Text = getMessage("รายการบล็อก ({0})", dgvHardBlock.Rows.Count + dgvSoftBlock.Rows.Count)
            dgvHardBlock.ClearSelection()
            dgvSoftBlock.ClearSelection()

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the payable fines of Patronid into dgvPatronpay and resets the running selection
    ''' total. It then writes LbFinemax, lbPass and lbSumFine; with no fine rows, LbFinemax shows
    ''' 0.00.
    ''' </summary>
    Public Sub showRFinePay()
        totalRfine = 0
        txtrfine.Text = ""
        txtamountpay.Text = ""
        Dim dt As DataTable
        Try
            dgvPatronpay.Rows.Clear()
            ' Without a patron id the grid and totals stay cleared, while LbFinemax, lbPass and
            ' lbSumFine keep their previous values.
            If Patronid.Trim = "" Then
                MessageBox.Show("โปรดระบุข้อมูลสมาชิก")
                Exit Sub
            End If
            dt = New DataTable
            dt = CirPatron.GetRfine(Patronid)

            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    ' totalmoney is added from its text form, which relies on implicit conversion
                    ' to Double.
                    totalRfine += dr("totalmoney").ToString
                    Dim rtndate As String = CDate(to_ShortDate(dr("returndate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                    Dim dudate As String = CDate(to_ShortDate(dr("duedate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                    Dim duetime As String = ""
                    If dr("duetime").ToString <> "" Then
                        duetime = to_LongTime(dr("duetime").ToString)
                    Else
                        duetime = ""
                    End If
                    dgvPatronpay.Rows.Add(False, "",
                                          dr("itemid").ToString, dr("barcode"), dr("Callno"),
                                          dr("title"), dr("itemclassname"),
                                          dudate & " " & duetime,
                                          rtndate & " " & to_LongTime(dr("returntime").ToString),
                                          CDbl(dr("totalmoney")).ToString("N2"), dr("CirID"), dr("FINTRANSACID"))
                Next
                txtrfine.Text = totalRfine.ToString("N2")
                txtrfine.TextAlign = HorizontalAlignment.Right

                ' The top-up prompt appears only when PartDeposit is on, the PayFineType parameter
                ' is "1" and the deposit is below the total. For example, a deposit of 100.00
                ' against fines of 150.00 prompts, and 200.00 does not.
                If PartDeposit = True And getParam("PayFineType") = "1" Then
                    If objPatron.CurrentDeposit < totalRfine Then
                        If MessageBox.Show(getMessage("เงินประกันคงเหลือต่ำกว่าค่าปรับค้างจ่าย ต้องการเติมเงินประกันหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
                            CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                            objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                            objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString
                        End If
                    End If
                End If

            End If
            LbFinemax.Text = totalRfine.ToString("N2")
            lbPass.Text = objPatron.totalfineOverdue.ToString("N2")
            ' Same sum as sumfine, computed here from the two labels just written.
            lbSumFine.Text = (CDbl(LbFinemax.Text) + CDbl(lbPass.Text)).ToString("N2")
            tpFine.Text = getMessage("ค่าปรับค้างจ่าย ฿({0})", totalRfine.ToString("N2"))
            dgvPatronpay.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region


End Class
