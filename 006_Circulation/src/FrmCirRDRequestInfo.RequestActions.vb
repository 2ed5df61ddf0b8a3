' Handles one request's item grid, fee totals, payment status and workflow buttons on this form,
' with `rd` doing every load and save. `ShowRequest` fills `dtrequest` from `rd` and sets
' `rqcurrentprocess`, and that stage decides which edits, context-menu commands and save paths are
' open. Editing a page or copy cell recomputes the row fee, the fee sum, the total cost and the
' amount to pay. Rejecting an item recomputes the same totals. Several fields are shared across
' handlers: `cellvalue` is captured on mouse-down so a bad edit can be rolled back,
' `ChangeFlagItem` marks how a row changed, and `hitItemid` carries the right-clicked item to the
' menu command. `dtrequest` must be loaded before any total-cost change, because the
' payment-status handler reads its first row.
Imports System.Threading
Imports BelsaVik
Partial Public Class FrmCirRDRequestInfo
    Inherits _inheritForm

    ''' <summary>
    ''' Recomputes the amount to pay as total cost minus the request's received cost, treating an
    ''' empty received cost as 0. It then picks a status label from that difference. For example,
    ''' total 120.00 and received 100.00 gives 20.00 and the outstanding label. Total 80.00 and
    ''' received 100.00 gives -20.00, so the last branch shows "20.00" overpaid. A zero total with
    ''' zero debt clears the label.
    ''' </summary>
    Private Sub txttotalcost_TextChanged(sender As Object, e As EventArgs) Handles txttotalcost.TextChanged
        txtamountpay.Text = (CDbl(txttotalcost.Text) - If(dtrequest.Rows(0)("receivedcost").ToString = "", 0, CDbl(dtrequest.Rows(0)("receivedcost").ToString))).ToString("n2")
        ' Holds the same difference unformatted, so the comparisons below work on the raw value
        ' rather than the "n2" text.
        Dim valuedebt As String = (CDbl(txttotalcost.Text) - If(dtrequest.Rows(0)("receivedcost").ToString = "", 0, CDbl(dtrequest.Rows(0)("receivedcost").ToString))).ToString
        If CDbl(valuedebt) > 0 Then
            lbPaymentstatus.Text = "ค้างชำระ"
        ElseIf If(txttotalcost.Text = "", 0, CDbl(txttotalcost.Text)) = 0 Then
            lbPaymentstatus.Text = ""
        ElseIf If(txttotalcost.Text = "", 0, CDbl(txttotalcost.Text)) > 0 AndAlso CDbl(valuedebt) = 0 Then
            lbPaymentstatus.Text = "ชำระแล้ว"
        Else
            lbPaymentstatus.Text = $"ชำระไว้เกิน {-CDbl(valuedebt):n2} บาท"
        End If
    End Sub
    ''' <summary>
    ''' Routes clicks on the reject and checkout columns; clicks on any other column do nothing.
    ''' </summary>
    Private Sub dgvReqItem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvReqItem.CellClick
        Try
            If IsNothing(dgvReqItem.CurrentRow) Then Exit Sub
            If dgvReqItem.CurrentRow.Index = -1 OrElse dgvReqItem.CurrentRow.Index = -1 Then Exit Sub
            ' Only used as the third part of error codes elsewhere; nothing in this handler reads
            ' it.
            Dim i As Integer = 3
            Select Case dgvReqItem.CurrentCell.ColumnIndex()
                Case colReject.Index
                    cmdreject.PerformClick()
                Case ColCheckout.Index
                    ' Checkout only applies to rows whose request type is "1"; other rows ignore
                    ' the click.
                    If dgvReqItem.CurrentRow.Cells("colddreqtypeid").Value.ToString <> "1" Then Exit Sub
                    Dim frmcheckout As New FrmCirRDCheckout(requestid, patronid)
                    ' When the checkout dialog returns OK, the item grid is reloaded so the rows
                    ' show the new state.
                    If frmcheckout.ShowDialog = Windows.Forms.DialogResult.OK Then ShowREQItem()
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Recalculates fees after a page, copy-count or item cell is edited. Edits to any other column
    ''' are ignored.
    ''' </summary>
    Private Sub dgvReqItem_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvReqItem.CellValueChanged
        If IsNothing(dgvReqItem.CurrentRow) Then Exit Sub
        Try
            If dgvReqItem.CurrentRow.Index = -1 OrElse dgvReqItem.CurrentRow.Index = -1 Then Exit Sub
            ' Forms the third part of the "03.formid.i.3" error code shown by the inner catch.
            Dim i As Integer = 4
            If IsNothing(dgvReqItem.CurrentCell.Value) Then Exit Sub
            ' `cellvalue` was captured in `dgvReqItem_CellMouseDown`. If the value is unchanged,
            ' the fee is not recalculated.
            If dgvReqItem.CurrentCell.Value.ToString = cellvalue Then Exit Sub
            Dim spagepost As Integer = 0
            Dim staspageformat As String = ""
            Dim changecalvalue As Double
            Try
                If dgvReqItem.CurrentCell.ColumnIndex = Colpage.Index Then
                    staspageformat = dgvReqItem.CurrentCell.Value.ToString
                    ' An empty copy count counts as 1 copy, so the fee is never multiplied by an
                    ' empty value.
                    changecalvalue = If(dgvReqItem.CurrentRow.Cells("ColCopynum").Value.Equals(""), 1, dgvReqItem.CurrentRow.Cells("ColCopynum").Value)
                    ' The change flag is 1 for a page edit, 2 for a copy-count edit, and 3 (set in
                    ' `cmdreject_Click`) for a rejected row.
                    ChangeFlagItem = 1
                ElseIf dgvReqItem.CurrentCell.ColumnIndex = ColCopynum.Index Then
                    staspageformat = dgvReqItem.CurrentRow.Cells("Colpage").Value.ToString
                    changecalvalue = If(dgvReqItem.CurrentCell.Value.Equals(""), 1, dgvReqItem.CurrentCell.Value)
                    ChangeFlagItem = 2
                ElseIf dgvReqItem.CurrentCell.ColumnIndex = colitemid.Index Then
                    Dim itemid As String = dgvReqItem.CurrentRow.Cells("colitemid").Value.ToString
                    staspageformat = dgvReqItem.CurrentRow.Cells("Colpage").Value.ToString
                    changecalvalue = If(dgvReqItem.CurrentRow.Cells("ColCopynum").Value.Equals(""), 1, dgvReqItem.CurrentRow.Cells("ColCopynum").Value)
                    ' An item change sets flag 2 only when the row has no flag yet; otherwise
                    ' `ChangeFlagItem` keeps whatever value it last held.
                    If dgvReqItem.CurrentRow.Cells("colchangeflag").Value.ToString = "" Then
                        ChangeFlagItem = 2
                    End If
                Else
                    Exit Sub
                End If
                ' Fees are recalculated only for rows whose type is not "1" and whose page text
                ' passes `CheckPageformat`. `spagepost` starts at 0 and is handed to both
                ' `CheckPageformat` and `CalProcessFee`. Any other case shows `rd`'s error and
                ' restores the old cell value.
                If dgvReqItem.CurrentRow.Cells("colddreqtypeid").Value.ToString <> "1" AndAlso rd.CheckPageformat(staspageformat, spagepost) Then
                    Dim feeitem As Double = rd.CalProcessFee(dgvReqItem.CurrentRow.Cells("colddreqtypeid").Value.ToString, spagepost)
                    ' The row total is the per-item fee times the copies, e.g. 2.50 × 3 = 7.50.
                    Dim totalfeeitem As Double = feeitem * changecalvalue
                    dgvReqItem.CurrentRow.Cells("ColTotalFee").Value = totalfeeitem.ToString("n2")
                    ' The sum runs over every non-rejected row's ColTotalFee, including the one just updated.
                    ' For example, 7.50 + 10.00 plus 50.00 shipping gives a total cost of 67.50.
                    Dim SumFee As Double = (From c In dgvReqItem.Rows.Cast(Of Windows.Forms.DataGridViewRow)
                                            Where Convert.ToString(c.Cells("ColChangeflag").Value) <> "3"
                                            Select Convert.ToDouble(c.Cells("ColTotalFee").Value)).Sum
                    dgvReqItem.CurrentRow.Cells("ColTotalFee").Value = totalfeeitem.ToString("n2")
                    dgvReqItem.CurrentRow.Cells("ColChangeflag").Value = ChangeFlagItem.ToString
                    txtsumfee.Text = SumFee.ToString("n2")
                    ' The info background colour marks values that have been recalculated but not
                    ' yet saved.
                    txtsumfee.BackColor = SystemColors.Info
                    ' Total cost is the fee sum plus shipping. Setting it raises
                    ' `txttotalcost_TextChanged`, which refreshes the payment-status label. The
                    ' next line then sets the amount to pay to the full total.
                    txttotalcost.Text = (SumFee + CDbl(txtshippingcost.Text)).ToString("n2")
                    txttotalcost.BackColor = SystemColors.Info
                    txtamountpay.Text = txttotalcost.Text
                    txtamountpay.BackColor = SystemColors.Info
                Else
                    MessageBox.Show(rd.GetError)
                    ' Puts back the value captured at mouse-down, so the grid matches the fee that
                    ' was last accepted.
                    dgvReqItem.CurrentCell.Value = cellvalue
                End If
            Catch ex9 As Exception
                dgvReqItem.CurrentCell.Value = cellvalue
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, i, "3") & vbCrLf & ex9.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs before an edit begins. It locks the grid outside stage 1, locks cells on type "1" rows,
    ''' and captures `cellvalue` so later edits can be compared and rolled back.
    ''' </summary>
    Private Sub dgvReqItem_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvReqItem.CellMouseDown
        Try
            ' The grid is only set read-only here, never cleared, so once locked it stays locked
            ' for this form instance.
            If rqcurrentprocess <> 1 Then dgvReqItem.ReadOnly = True
            If dgvReqItem.Rows(e.RowIndex).Cells("colddreqtypeid").Value.ToString = "1" Then
                dgvReqItem.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly = True
            End If

            cellvalue = dgvReqItem.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The current stage picks the action. Stages 1 and 5 save through `SaveAcceptRequest`, stages
    ''' 2, 3, 7, 8 and 10 just close with OK, and all other stages save through `SaveRequest`.
    ''' </summary>
    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles btnAccept.Click
        Select Case rqcurrentprocess
            Case 1, 5
                If SaveAcceptRequest() Then
                    ' `pageChange` records that data was saved, for whatever screen reads it after
                    ' this form closes.
                    pageChange = True
                    MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว")
                    Saved()
                End If
            Case 2, 3, 7, 8, 10
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case Else
                If SaveRequest() Then
                    pageChange = True
                    MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว")
                    Saved()
                End If
        End Select

    End Sub

    ''' <summary>The dialog closes with OK; the screen opened from the menu shows the request as saved.</summary>
    Private Sub Saved()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' `ShowRequest` re-reads the request, including its stage, so the non-modal screen's
        ' buttons follow the new state.
        If Not Modal Then ShowRequest()
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()

    End Sub
    Private Sub btnReject_Click(sender As Object, e As EventArgs) Handles btnReject.Click
        ' The dialog offers Yes, No and Cancel, and any answer except Yes leaves the request
        ' untouched.
        If MessageBox.Show("ท่านต้องการ reject request ใช่หรือไม่", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        If rd.RejectRequest() Then
            pageChange = True
            Saved()
        Else
            MessageBox.Show("Reject request ไม่สำเร็จ")
        End If
    End Sub

    Private Sub btnPay_Click(sender As Object, e As EventArgs) Handles btnPay.Click
        If MessageBox.Show("ท่านต้องการจ่ายค่าบริการใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        If SavePayRequest() Then
            pageChange = True
            ' Reloads the request after payment so status, amounts and buttons follow the saved
            ' data.
            ShowRequest()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick another copy of the same bibliographic record for the current row. The
    ''' grid shows the new item and barcode only if `rd.ChangeItem` succeeds.
    ''' </summary>
    Private Sub cmdchangeunit_Click(sender As Object, e As EventArgs) Handles cmdchangeunit.Click
        ' The row is captured before the dialog opens, and its `rditemid` identifies the request
        ' item being changed.
        Dim row As Windows.Forms.DataGridViewRow = dgvReqItem.CurrentRow
        Dim bibid As String = CirItem.GetBibID(dgvReqItem.CurrentRow.Cells("colitemid").Value.ToString)
        Dim frm As New FrmCirItemCopy(bibid, dgvReqItem.CurrentRow.Cells("colitemid").Value.ToString)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim itemid As String = frm.seletedItemID
            Dim barcode As String = frm.Selectedbarcode
            Dim objreqitem As New ReqItemData
            objreqitem.itemid = itemid
            objreqitem.actid = 15
            objreqitem.rditemid = row.Cells("colrditemid").Value.ToString

            If rd.ChangeItem(objreqitem) Then
                dgvReqItem.CurrentRow.Cells("colitemid").Value = itemid
                dgvReqItem.CurrentRow.Cells("colbarcode").Value = barcode
            Else
                MessageBox.Show("แก้ไข Copy ไม่สำเร็จ")
            End If
        End If
    End Sub

    Private Sub cmdAccept_Click(sender As Object, e As EventArgs) Handles cmdAccept.Click
        ' Only stage 1 allows accepting a single item. Any other stage gets a message naming that
        ' stage through `rd.GetReqProcess`.
        Dim listacceptstatus As New List(Of Integer) From {1}
        If listacceptstatus.Contains(rqcurrentprocess) = False Then
            MessageBox.Show("สถานะ" & rd.GetReqProcess(rqcurrentprocess) & "ไม่อนุญาตให้ accept request")
            Exit Sub
        End If
        If MessageBox.Show("ท่านต้องการ Accept item request ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        If rd.AcceptReqItem(dgvReqItem.CurrentRow.Cells("colrditemid").Value.ToString) Then
            ShowRequest()
        Else
            MessageBox.Show("Accept item ไม่สำเร็จ")
        End If
    End Sub

    ''' <summary>
    ''' Marks the current row as rejected in the grid only; the reject takes effect on the next
    ''' accept. It applies only in stages 1 and 5, and a row already flagged 3 is skipped.
    ''' </summary>
    Private Sub cmdreject_Click(sender As Object, e As EventArgs) Handles cmdreject.Click
        ' Forms the third part of the error code shown by the inner catch.
        Dim functionname As String = "1"
        Try

            Dim listreject As New List(Of Integer) From {1, 5}
            If listreject.Contains(rqcurrentprocess) = False Then Exit Sub
            If dgvReqItem.CurrentRow.Cells("ColChangeflag").Value.ToString = 3.ToString Then
                Exit Sub
            End If
            If MessageBox.Show($"ท่านต้องการ Reject item ใช่หรือไม่{vbNewLine}*การ reject จะมีผลหลังจาก กด accept", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                ' Commits any pending cell edit first, so its fee recalculation runs before this
                ' row's fee is read.
                dgvReqItem.EndEdit()
                ChangeFlagItem = 3
                ' An empty row fee counts as 0.
                Dim feebeforereject As Double = If(dgvReqItem.CurrentRow.Cells("ColTotalFee").Value.ToString = "", 0, dgvReqItem.CurrentRow.Cells("ColTotalFee").Value)
                dgvReqItem.CurrentRow.Cells("ColChangeflag").Value = ChangeFlagItem.ToString
                dgvReqItem.CurrentRow.DefaultCellStyle.ForeColor = Color.Gray
                ' The sum includes the current row even though it is now flagged 3, and its fee is
                ' then subtracted. For example, rows of 7.50 and 10.00 with the 10.00 row rejected
                ' give 17.50 − 10.00 = 7.50.
                Dim sumfeeaftereject As Double = (From c In dgvReqItem.Rows.Cast(Of Windows.Forms.DataGridViewRow)
                                                  Where c.Index = dgvReqItem.CurrentRow.Index OrElse Convert.ToString(c.Cells("ColChangeflag").Value) <> "3"
                                                  Select Convert.ToDouble(c.Cells("ColTotalFee").Value)).Sum
                ' Counts every row in the grid regardless of flag; when the grid holds a single
                ' row, the accept button reads Save.
                Dim countitemvalid As Double = (From c In dgvReqItem.Rows.Cast(Of Windows.Forms.DataGridViewRow)
                                                Select Convert.ToDouble(c.Cells("ColTotalFee").Value)).Count
                If countitemvalid = 1 Then
                    btnAccept.Text = "Save"
                End If
                txtsumfee.Text = (sumfeeaftereject - feebeforereject).ToString("n2")
                txtsumfee.BackColor = SystemColors.Info
                ' Reparses the just-formatted fee sum and adds shipping, e.g. 7.50 + 50.00 =
                ' 57.50.
                txttotalcost.Text = (CDbl(txtsumfee.Text) + CDbl(txtshippingcost.Text)).ToString("n2")
                txttotalcost.BackColor = SystemColors.Info
                txtamountpay.Text = txttotalcost.Text
                txtamountpay.BackColor = SystemColors.Info
                ' The reject cell is replaced by a blank image. A later click on it still reaches
                ' this handler but stops at the flag-3 check.
                Dim Imgblank As New DataGridViewImageCell
                Imgblank.Value = DGVBlankImage()
                dgvReqItem.CurrentRow.Cells("colReject") = Imgblank
            Catch ex10 As Exception
                dgvReqItem.CurrentCell.Value = cellvalue
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, functionname, "1") & vbCrLf & ex10.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            dgvReqItem.ClearSelection()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmditem_Click(sender As Object, e As EventArgs) Handles cmditem.Click
        ' `hitItemid` is set by the right-click in `dgvReqItem_MouseDown`, so this opens the
        ' record of the row that was right-clicked.
        Dim bibid As String = CirItem.GetBibID(hitItemid)
        CirItfCat.LoadItem(bibid, hitItemid, OpenMode.View)
    End Sub

    ''' <summary>
    ''' Builds the context menu for right-clicks. Every command is hidden first, then shown
    ''' according to the clicked row and the current stage, and clicks outside any row hide the
    ''' menu.
    ''' </summary>
    Private Sub dgvReqItem_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvReqItem.MouseDown
        If dgvReqItem.Rows.Count <= 0 Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Right Then
            hitItemid = ""
            Dim hti As Windows.Forms.DataGridView.HitTestInfo = dgvReqItem.HitTest(e.X, e.Y)
            cmditem.Visible = False
            cmdAccept.Visible = False
            cmdreject.Visible = False
            ToolStripSeparator1.Visible = False
            cmdchangeunit.Visible = False
            ToolStripSeparator2.Visible = False
            If hti.RowIndex > -1 And hti.RowIndex <= dgvReqItem.Rows.Count - 1 Then
                ' Moving the current cell to the clicked row makes the menu commands act on that
                ' row rather than the previously selected one.
                dgvReqItem.CurrentCell = dgvReqItem.Rows(hti.RowIndex).Cells(hti.ColumnIndex)
                cmditem.Visible = True
                cmdAccept.Visible = True
                cmdreject.Visible = True
                ToolStripSeparator1.Visible = True
                cmdchangeunit.Visible = True
                ToolStripSeparator2.Visible = True
                ' Without an item id there is nothing to open, so the item command stays hidden
                ' and `hitItemid` stays empty.
                If dgvReqItem.Rows(hti.RowIndex).Cells("colitemid").Value.ToString = "" Then
                    cmditem.Visible = False
                Else
                    cmditem.Visible = True
                    hitItemid = dgvReqItem.Rows(hti.RowIndex).Cells("colitemid").Value.ToString
                End If
                ' Stage 1 shows accept, reject and change-copy. Stage 5 shows only change-copy.
                ' Other stages show only the item command. In stages 1 and 5, type "3" rows hide
                ' change-copy, and it is enabled only when `rd.hasMoreItem` reports other copies.
                If rqcurrentprocess = 1 Then

                    If dgvReqItem.Rows(hti.RowIndex).Cells("colddreqtypeid").Value.ToString = "3" Then
                        cmdchangeunit.Visible = False
                        ToolStripSeparator2.Visible = False
                    Else
                        If rd.hasMoreItem(dgvReqItem.Rows(hti.RowIndex).Cells("colitemid").Value.ToString) Then
                            cmdchangeunit.Enabled = True
                        Else
                            cmdchangeunit.Enabled = False
                        End If
                        ToolStripSeparator2.Visible = True
                    End If
                    cmdAccept.Visible = True
                    cmdreject.Visible = True
                    ToolStripSeparator1.Visible = True
                ElseIf rqcurrentprocess = 5 Then
                    If dgvReqItem.Rows(hti.RowIndex).Cells("colddreqtypeid").Value.ToString = "3" Then
                        cmdchangeunit.Visible = False
                        ToolStripSeparator2.Visible = False
                    Else
                        If rd.hasMoreItem(dgvReqItem.Rows(hti.RowIndex).Cells("colitemid").Value.ToString) Then
                            cmdchangeunit.Enabled = True
                        Else
                            cmdchangeunit.Enabled = False
                        End If
                        ToolStripSeparator2.Visible = True
                    End If
                    cmdAccept.Visible = False
                    cmdreject.Visible = False
                    ToolStripSeparator1.Visible = False
                Else
                    cmdchangeunit.Visible = False
                    cmdAccept.Visible = False
                    cmdreject.Visible = False
                    ToolStripSeparator1.Visible = False
                    ToolStripSeparator2.Visible = False
                End If

                cmuBorrow.Show(dgvReqItem, New Point(e.X, e.Y))
            Else
                cmuBorrow.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the request from `rd` into `dtrequest` and fills the patron, delivery, status and
    ''' tracking sections, then the item grid. Each section has its own try block, so a failure
    ''' shows its own message and the rest still loads.
    ''' </summary>
    Public Sub ShowRequest()
        Dim img As Image = My.Resources.HomeDelivery
        Try
            dtrequest = rd.GetRequestDetails()
            ' A missing table is reported with `rd`'s error under code 03.formid.1.1. An empty
            ' table loads nothing and shows no message.
            If IsNothing(dtrequest) Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 1, "1") & vbCrLf & rd.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If dtrequest.Rows.Count > 0 Then
                Try
                    patronid = dtrequest.Rows(0)("userid").ToString
                    ' A request with no user id stops the load before any delivery details or
                    ' items are shown.
                    If patronid = "" Then
                        MessageBox.Show((GetMessage("ไม่พบสมาชิกที่ระบุ")))
                        Exit Sub
                    End If
                    objpatron = New CirPatron(patronid, True)
                    objUcPatron.setPatron(objpatron)
                    objUcPatron.Refresh()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                Try
                    ddTypeid = dtrequest.Rows(0)("ddtypeid").ToString
                    ' The delivery type picks the icon and panels. Type 1 is file delivery to an
                    ' e-mail address, type 2 is a pick-up point with its date, and type 3 is a
                    ' home address. Any other value keeps the home-delivery icon and leaves the
                    ' panels as they were.
                    Select Case ddTypeid
                        Case "1"
                            img = My.Resources.FileDelivery
                            txtemail.Text = dtrequest.Rows(0)("SENDFILEEMAIL").ToString
                            tlpfile.Visible = True
                            tlpHome.Visible = False
                            tlppoint.Visible = False
                            tlplink.Visible = True
                            tlptrackingcomp.Visible = False
                        Case "2"
                            img = My.Resources.PointDelivery
                            txtpointname.Text = dtrequest.Rows(0)("POINTNAME").ToString
                            txtpointname.Tag = dtrequest.Rows(0)("POINTID").ToString
                            If dtrequest.Rows(0)("pointdelvdate").ToString = "" Then
                                txttimesend.Text = ""
                                txttimesend.Tag = ""
                            Else
                                ' The stored date goes through `Dates.DateTime.to_ShortDate` and
                                ' is shown as "dd MMM yyyy" in the UI culture. The time is
                                ' appended only when present. The Tag keeps the raw date and time
                                ' joined by a space.
                                txttimesend.Text = CDate(Dates.DateTime.to_ShortDate(dtrequest.Rows(0)("pointdelvdate").ToString)).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture) & If(dtrequest.Rows(0)("pointdelvtime").ToString = "", "", " " & Dates.DateTime.to_LongTime(dtrequest.Rows(0)("pointdelvtime").ToString))
                                txttimesend.Tag = dtrequest.Rows(0)("pointdelvdate").ToString & " " & dtrequest.Rows(0)("pointdelvtime").ToString
                            End If
                            txttelpoint.Text = dtrequest.Rows(0)("tel").ToString
                            tlpfile.Visible = False
                            tlpHome.Visible = False
                            tlppoint.Visible = True
                            tlplink.Visible = False
                            tlptrackingcomp.Visible = False
                        Case "3"
                            img = My.Resources.HomeDelivery
                            txtaddress.Text = dtrequest.Rows(0)("address").ToString
                            ' Empty province and district ids select "0".
                            cboprovince.SelectedValue = If(dtrequest.Rows(0)("provinceid").ToString = "", "0", dtrequest.Rows(0)("provinceid").ToString)
                            ' The province handler is called directly because setting
                            ' `SelectedValue` in code does not raise `SelectionChangeCommitted`.
                            ' The district is set only after it runs.
                            cboprovince_SelectionChangeCommitted(cboprovince, New System.EventArgs)
                            cbodistrict.SelectedValue = If(dtrequest.Rows(0)("districtid").ToString = "", "0", dtrequest.Rows(0)("districtid").ToString)
                            txtteladd.Text = dtrequest.Rows(0)("tel").ToString
                            txtzipcode.Text = dtrequest.Rows(0)("postcode").ToString
                            tlpfile.Visible = False
                            tlpHome.Visible = True
                            tlppoint.Visible = False
                            tlplink.Visible = False
                            tlptrackingcomp.Visible = True
                    End Select
                    ' This stage value drives `CheckDisplay` and every handler above that checks
                    ' `rqcurrentprocess`.
                    rqcurrentprocess = CInt(dtrequest.Rows(0)("rqcurrentprocess").ToString)
                    CheckDisplay()
                    pbnddtype.Image = img
                    txtheading.Text = dtrequest.Rows(0)("headerdsp").ToString
                    lbProcessname.Text = dtrequest.Rows(0)("reqprocess").ToString
                    txtrequestcode.Text = dtrequest.Rows(0)("requestcode").ToString
                    txtrequestdate.Text = CDate(Dates.DateTime.to_ShortDate(dtrequest.Rows(0)("requestdate").ToString)).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture) & " " & Dates.DateTime.to_LongTime(dtrequest.Rows(0)("requesttime").ToString)
                Catch ex As Exception
                    MessageBox.Show("showrequest1" & ex.Message)
                End Try
                Try
                    txtnote.Text = dtrequest.Rows(0)("OFFICERNOTE").ToString
                    ' An empty logistics company id selects "0".
                    cboLogisticComp.SelectedValue = If(dtrequest.Rows(0)("LOGISTICCOMPID").ToString <> "", dtrequest.Rows(0)("LOGISTICCOMPID").ToString, "0")
                    txttracking.Text = dtrequest.Rows(0)("TRACKINGCODE").ToString
                Catch ex As Exception
                    MessageBox.Show("showrequest2" & ex.Message)
                End Try
                ShowREQItem()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
