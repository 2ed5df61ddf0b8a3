' Runs the lost-item workflow for one patron on the circulation form: it fills three grids
' (current checkouts, open lost reports, lost history), records a new lost report, and closes an
' open report when the item is found. InformLost checks service hours, loads the item from
' lostDetail and works out which item the price comes from when it belongs to a main item. It then
' computes the fine, asks for confirmation and hands off to SaveLostItem, which caps the price and
' calls TransacAddLost. After a successful save, InformLost cancels the item's holds and refreshes
' all three grids. TransacFound writes to four tables in one serializable Oracle transaction,
' driven by the form-level Processlost record. The methods share the form fields lostDetail,
' Processlost, objItem, objPatron and strSQL, so strSQL is overwritten before every statement.
Imports System.Windows.Forms
Imports BelsaVik.Database
Imports BelsaVik.Constants
Imports BelsaVik.Dates
Imports BelsaVik
Imports BelsaVik.Parameters
Imports Oracle.ManagedDataAccess.Client
Imports System.Data

Partial Public Class FrmCirLostItem
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    ''' <summary>
    ''' Closes the open lost report for Processlost.cirid as found, marks the loan returned, settles
    ''' the unpaid transaction row with newitemfine and invoiceid, and resets the item status. It
    ''' returns False after a rollback on any exception, or when the connection cannot be opened.
    ''' </summary>
    Public Function TransacFound(ByVal newitemfine As Double, ByVal invoiceid As String) As Boolean
        Dim success As Boolean = True
        ' The server time is formatted with an Oracle-style mask and split on the space. Element 0
        ' feeds every date column and element 1 every time column, so all four statements carry
        ' the same timestamp.
        Dim currentDateTime() As String = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        ' This conversion sits outside the Try, so a non-numeric lbfee.Text throws to the caller
        ' before any connection is opened.
        Processlost.lostfee = CInt(lbfee.Text) 'ตอนบันทึกตรงนี้แหละ
        ' Worked example: lostfee 50, ItemPrice 300 and multiply 2 give 50 + 300 × 2 = 650.
        Dim TotalMoneyPatron As Double = Processlost.lostfee + (Processlost.ItemPrice * Processlost.multiply)
        Dim myTrans As New DbExecute
        If myTrans.OpenConn(Nothing) Then
            'เริ่ม transaction
            Dim objComm As OracleCommand = myTrans.Conn.CreateCommand
            Dim objTran As OracleTransaction = myTrans.Conn.BeginTransaction(IsolationLevel.Serializable) 'used Serializable for preventing deadlock
            ' All four statements reuse this one command bound to objTran, so they commit or roll
            ' back as a unit.
            objComm.Transaction = objTran
            Try
                ' The "closedate is null" condition limits the update to the report that is still
                ' open, so a report that is already closed is left as it is. The item price and
                ' fee are zeroed, and only newitemfine is kept as lostfine.
                strSQL = "update lib_cirinformlost set "
                strSQL &= " closedate = :closedate "
                strSQL &= " ,closetime = :closetime "
                strSQL &= " ,lostfine = :lostfine "
                strSQL &= " ,closeofficer = :closeofficer "
                strSQL &= " ,closetype = :closetype "
                strSQL &= " ,lostitemprice = :lostitemprice "
                strSQL &= " ,lostfee = :lostfee "
                strSQL &= " ,vtcid = :vtcid "
                strSQL &= " where cirid = :cirid "
                strSQL &= " and closedate is null"
                With objComm
                    .Parameters.Clear()
                    .Parameters.Add(":closedate", currentDateTime(0))
                    .Parameters.Add(":closetime", currentDateTime(1))
                    .Parameters.Add(":lostfine", newitemfine.ToString)
                    .Parameters.Add(":closeofficer", UserOfficer)
                    .Parameters.Add(":closetype", "4")
                    .Parameters.Add(":lostitemprice", "0")
                    .Parameters.Add(":lostfee", "0")
                    .Parameters.Add(":vtcid", PublicVar.VirtualID)
                    .Parameters.Add(":cirid", Processlost.cirid)
                    .CommandText = strSQL
                    ' This statement goes through CloseOpenReport instead of ExecuteNonQuery, so
                    ' the command text and parameters must be fully set before the call.
                    CloseOpenReport(objComm)
                End With

                ' The loan row gets cirflag "0", the return date, time and officer from the shared
                ' timestamp, and newitemfine as its fine.
                strSQL = "update lib_circulation set "
                strSQL &= " cirflag = :cirflag "
                strSQL &= " ,recofficer = :recofficer "
                strSQL &= " ,returndate = :returndate "
                strSQL &= " ,returntime = :returntime "
                strSQL &= " ,itemfine = :itemfine "
                strSQL &= " ,vtcidreturn = :vtcidreturn"
                strSQL &= " where cirid = :cirid"
                With objComm
                    .Parameters.Clear()
                    .Parameters.Add(":cirflag", "0")
                    .Parameters.Add(":recofficer", UserOfficer)
                    .Parameters.Add(":returndate", currentDateTime(0))
                    .Parameters.Add(":returntime", currentDateTime(1))
                    .Parameters.Add(":itemfine", newitemfine.ToString)
                    .Parameters.Add(":vtcidreturn", PublicVar.VirtualID)
                    .Parameters.Add(":cirid", Processlost.cirid)
                    .CommandText = strSQL
                    .ExecuteNonQuery()
                End With

                ' Only the row for this cirid that has no invoice yet and whose startmoney still
                ' equals Processlost.ItemFine is rewritten. For example, with ItemFine 20 and
                ' newitemfine 35, that row gets 35 in startmoney, paymoney and realpaymoney, and
                ' totalmoney becomes 0.
                strSQL = "update lib_cirtransac set "
                strSQL &= " startmoney = :startmoney "
                strSQL &= " ,paymoney = :paymoney "
                strSQL &= " ,realpaymoney = :realpaymoney "
                strSQL &= " ,totalmoney = :totalmoney "
                strSQL &= " ,invoiceid = :invoiceid "
                strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                strSQL &= " ,transacdate = :transacdate "
                strSQL &= " ,transactime = :transactime "
                strSQL &= " ,transacofficer = :transacofficer "
                strSQL &= " ,vtcid = :vtcid "
                strSQL &= " ,cpid = :cpid "
                strSQL &= " where cirid = :cirid"
                strSQL &= " and startmoney = :startmoneybef"
                strSQL &= " and invoiceid is null"
                With objComm
                    .Parameters.Clear()
                    .Parameters.Add(":startmoney", newitemfine.ToString)
                    .Parameters.Add(":paymoney", newitemfine.ToString)
                    .Parameters.Add(":realpaymoney", newitemfine.ToString)
                    .Parameters.Add(":totalmoney", "0")
                    .Parameters.Add(":invoiceid", invoiceid)
                    .Parameters.Add(":cirtransactypeid", "1")
                    .Parameters.Add(":transacdate", currentDateTime(0))
                    .Parameters.Add(":transactime", currentDateTime(1))
                    .Parameters.Add(":transacofficer", UserOfficer)
                    .Parameters.Add(":vtcid", PublicVar.VirtualID)
                    ' If no payment type is selected, SelectedValue is Nothing and this line
                    ' throws inside the Try, which rolls back the two updates already executed.
                    .Parameters.Add(":cpid", cboPaymenttype.SelectedValue.ToString)
                    .Parameters.Add(":cirid", Processlost.cirid)
                    .Parameters.Add(":startmoneybef", (Processlost.ItemFine).ToString)
                    .CommandText = strSQL
                    .ExecuteNonQuery()
                End With

                strSQL = " update lib_item"
                strSQL &= " set itemstatusid= :itemstatusid"
                strSQL &= " where itemid = :itemid"
                With objComm
                    .Parameters.Clear()
                    ' The new item status comes from the ReturnItemStatus parameter rather than a
                    ' literal.
                    .Parameters.Add(":itemstatusid", getParam("ReturnItemStatus"))
                    .Parameters.Add(":itemid", Processlost.itemid)
                    .CommandText = strSQL
                    .ExecuteNonQuery()
                End With

                ' Commit is reached only after all four statements have run without an exception.
                objTran.Commit()
            Catch ex As Exception
                ' The error text carries the code 03.formid.8.1 followed by the exception message.
                ' The Finally block closes the connection on both the commit and the rollback
                ' path.
                objTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 8, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                success = False
            Finally
                myTrans.CloseConn(Nothing)
            End Try
        Else
            ' When OpenConn fails, no transaction has started. The suffix "2" separates this case
            ' from the rollback case, and GetError supplies the text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 8, "2") & vbNewLine & myTrans.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            success = False
        End If
        Return success
    End Function

    ''' <summary>
    ''' Rebuilds dgvCheckout from objPatron.CheckoutCurrent. The grid is cleared before the Try, so
    ''' an exception partway through leaves only the rows added so far.
    ''' </summary>
    Public Sub CurrentCheckout()
        Dim dt As DataTable = objPatron.CheckoutCurrent
        dgvCheckout.Rows.Clear()
        Try
            For Each dr As DataRow In dt.Rows
                'recall
                'renew call
                Dim flag As String = ""
                ' A renew count above zero adds the renewal marker. A Cirflag of "5" appends a
                ' second marker, so a row can show both. A DBNull renew value makes CInt throw,
                ' which ends the loop.
                If CInt(dr("renew")) > 0 Then
                    flag = getMessage(" *ยืมต่อ")
                End If

                If dr("Cirflag").ToString = "5" Then
                    flag &= getMessage(" *แก้ไขกำหนดส่ง")
                End If

                ' The values are positional and must follow the grid's column order. Dates pass
                ' through to_ShortDate and CDate and are then formatted with the UI culture. The
                ' edit icon and cirid columns are what later row actions read.
                dgvCheckout.Rows.Add(False, _
                                     "", _
                                     dr("itemid").ToString, _
                                     dr("barcode").ToString, _
                                     dr("callno").ToString, _
                                     dr("title").ToString, _
                                     dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", _
                                     CDate(DateTime.to_ShortDate(dr("checkoutdate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture), _
                                     CDate(DateTime.to_ShortDate(dr("duedate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture), _
                                     flag, _
                                     My.Resources.GridEdit16, _
                                     dr("cirid").ToString, _
                                     "", _
                                     dr("collectionname").ToString)

                ' DateDiff counts days from the due date to dateserver. A positive result means
                ' the due date has passed, and the cell turns red. For example, a due date one day
                ' before the server date gives 1 and red, while the same day gives 0 and green.
                If DateDiff(DateInterval.Day, CDate(DateTime.to_ShortDate(dr("duedate").ToString)), dateserver) > 0 Then 'ครบกำหนดคืน - ดีเลย์วันสุดท้ายของคืน
                    dgvCheckout.Rows(dgvCheckout.Rows.Count - 1).Cells("colCheckoutduedate").Style.ForeColor = Drawing.Color.Red
                Else
                    dgvCheckout.Rows(dgvCheckout.Rows.Count - 1).Cells("colCheckoutduedate").Style.ForeColor = Drawing.Color.Green
                End If
            Next
            ' The tab caption shows the number of rows actually added, not the number of rows in
            ' dt.
            tpBorrow.Text = getMessage("รายการยืม ({0})", dgvCheckout.RowCount)
            dgvCheckout.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 9, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dgvlost from objPatron.LostItem with the same renewal and due-date markers. Each
    ''' row adds the inform date and time, the fine and price, and lostid as the last column.
    ''' </summary>
    Public Sub PatronLost()
        Dim dt As DataTable = objPatron.LostItem
        dgvlost.Rows.Clear()
        Try
            For Each dr As DataRow In dt.Rows
                'recall
                'renew call
                Dim flag As String = ""
                Dim flag2 As String = "0"
                If CInt(dr("renew")) > 0 Then
                    flag = getMessage(" *ยืมต่อ")
                End If

                If dr("Cirflag").ToString = "5" Then
                    flag &= getMessage(" *แก้ไขกำหนดส่ง")
                End If

                dgvlost.Rows.Add(False, _
                                 "", _
                                 dr("itemid").ToString, _
                                 dr("barcode").ToString, _
                                 dr("callno").ToString, _
                                 dr("title").ToString, _
                                 dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", _
                                 CDate(DateTime.to_ShortDate(dr("checkoutdate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) & " " & DateTime.to_LongTime(dr("checkouttime").ToString), _
                                 CDate(DateTime.to_ShortDate(dr("duedate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture), _
                                 CDate(DateTime.to_ShortDate(dr("informdate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) & " " & DateTime.to_LongTime(dr("informtime").ToString), _
                                 CDbl(dr("lostfine")).ToString("N2"), _
                                 CDbl(dr("price")).ToString("N2"), _
                                 flag, _
                                 My.Resources.GridDelete16, _
                                 dr("cirid").ToString, _
                                 "", _
                                 dr("collectionname").ToString, _
                                 dr("lostid").ToString)

            Next
            tpinformlost.Text = getMessage("รายการแจ้งหาย ({0})", dgvlost.RowCount)
            dgvlost.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 10, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dgvlosthistory from objPatron.LostItemHistory. Its marker column is always empty
    ''' because no flag is computed here.
    ''' </summary>
    Public Sub PatronLostHistory()
        Dim dt As DataTable = objPatron.LostItemHistory
        dgvlosthistory.Rows.Clear()
        Try
            For Each dr As DataRow In dt.Rows
                'recall
                'renew call
                Dim flag As String = ""

                dgvlosthistory.Rows.Add(False, _
                                        "", _
                                        dr("itemid").ToString, _
                                        dr("barcode").ToString, _
                                        dr("callno").ToString, _
                                        dr("title").ToString, _
                                        dr("itemclassname").ToString & "(" & dr("collectionname").ToString & ")", _
                                        CDate(DateTime.to_ShortDate(dr("checkoutdate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) & " " & DateTime.to_LongTime(dr("checkouttime").ToString), _
                                        CDate(DateTime.to_ShortDate(dr("duedate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture), _
                                        CDate(DateTime.to_ShortDate(dr("informdate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) & " " & DateTime.to_LongTime(dr("informtime").ToString), _
                                        CDate(DateTime.to_ShortDate(dr("closedate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) & " " & DateTime.to_LongTime(dr("closetime").ToString), _
                                        dr("lostitemstatusname"), _
                                        CDbl(dr("price")).ToString("N2"), _
                                        CDbl(dr("lostfee")).ToString("N2"), _
                                        CDbl(dr("lostfine")).ToString("N2"), _
                                        CDbl(dr("totalpay")).ToString("N2"), _
                                        dr("itemclassid").ToString, _
                                        dr("author").ToString, _
                                        dr("edition").ToString, _
                                        dr("publisher").ToString, _
                                        dr("PUBBEYEAR").ToString, _
                                        flag, _
                                        "", _
                                        dr("cirid").ToString, _
                                        "")

            Next
            tplosthistory.Text = getMessage("ประวัติการแจ้งหาย ({0})", dgvlosthistory.RowCount)
            dgvlosthistory.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 11, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False early when outside service hours, when the item is not found, when no fine
    ''' rule exists, or when the price is zero. Only the confirmed path calls SaveLostItem.
    ''' </summary>
    Private Function InformLost() As Boolean
        Dim success As Boolean = True
        ' Despite its name, checkoutid holds lostDetail.itemid. It is used both to load the item
        ' and to cancel that item's holds.
        Dim checkoutid As String = lostDetail.itemid
        Dim itemidmain As String = ""

        ' The service-hour check runs before any form field is overwritten.
        If Not CirUtil.InTimeBorrow Then
            txtBarcode.Select()
            MessageBox.Show("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน")
            Return False
        End If

        Try
            ' The form fields are filled from lostDetail and both amounts are reset to 0.00, so a
            ' later early return still leaves zeroes on screen.
            txtBarcode.Text = lostDetail.barcode
            lbItemName.Text = lostDetail.itemname
            LbCallNo.Text = lostDetail.callno
            txtItemClass.Text = lostDetail.itemclassname
            lbcollection.Text = lostDetail.collectionname
            txtPriceLost.Text = "0.00"
            lbFineLost.Text = "0.00"

            objItem = New CirItem(checkoutid, True)

            ' A Nothing barcode is treated as a missing item and returns False without a message.
            If objItem.Barcode Is Nothing Then
                Return False
            End If

            itemidmain = objItem.FindMainItem 'สำหรับหนังสือที่ประกอบ

            ' A non-empty main item id means this item belongs to another item. In that case the
            ' price and fine rules depend on whether a companion item is already reported lost.
            If itemidmain <> "" Then
                Dim lostitemid As String = objItem.IsCompanyInLost
                Dim itemclassname As String = CirItem.getitemclassname(itemidmain)

                ' If a companion is already lost, NoFine is set and the price is read from that
                ' lost item. Otherwise the price is read from the main item.
                If lostitemid <> "" Then
                    lostDetail.NoFine = True
                    Dim msg As String = "ทรัพยากรนี้ประกอบกับ ({0}) ไม่คิดราคา และค่าทำรายการ " & vbNewLine & _
                                        " เนื่องจากได้แจ้งหาย ({1}) ไว้แล้ว"
                    MessageBox.Show(getMessage(msg, itemclassname, itemclassname), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    lostDetail.itemidPriceItem = lostitemid
                Else
                    lostDetail.NoFine = False
                    Dim msg As String = ""
                    MessageBox.Show(getMessage("ทรัพยากรนี้ประกอบกับ ({0}) " & vbNewLine & "คิดราคาตาม ({1})", itemclassname, itemclassname), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    lostDetail.itemidPriceItem = itemidmain
                End If
            Else
                ' For a standalone item, the empty price item id later selects objItem.itemPrice.
                lostDetail.NoFine = False
                lostDetail.itemidPriceItem = ""
            End If

            'find fine
            Dim p As New FinePolicy(objPatron.PatrontypeID, objItem.locationID, objItem.itemclassID)

            ' The fine rule is looked up by patron type, item location and item class. If none is
            ' found, the method returns False with no message.
            If Not p.getRule() Then
                Return False
            End If

            ' The fine is computed from the stored circulation record of lostDetail.cirid together
            ' with that rule. It is kept in lostDetail.ItemFine and shown with two decimals.
            Dim c As sCheckout = Circulation.readCirData(lostDetail.cirid, True)
            lostDetail.ItemFine = Fine.CalFine(c, p, True)
            lbFineLost.Text = lostDetail.ItemFine.ToString("N2")

            ' An empty value takes the price of objItem. Every other value is priced through
            ' readbookprice for that item id.
            Select Case lostDetail.itemidPriceItem
                Case ""
                    lostDetail.ItemPrice = objItem.itemPrice
                Case Else 'Hold, ItemidMain, lost companion
                    lostDetail.ItemPrice = readbookprice(lostDetail.itemidPriceItem)
            End Select

            'เปิดเช็คราคา
            If lostDetail.ItemPrice = 0 Then
                MessageBox.Show(getMessage("ไม่พบข้อมูลราคาของทรัพยากรที่ระบุ โปรดระบุราคาทรัพยากร แล้วกด Enter เพื่อบันทึกข้อมูล"), _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtPriceLost.Select()
                Return False
            End If

            txtPriceLost.Text = lostDetail.ItemPrice.ToString("N2")
            Dim msg2 As String = getMessage("คุณต้องการบันทึกข้อมูลแจ้งหายหรือไม่?")
            ' Answering No skips the save but still returns True, because success starts as True.
            If (MessageBox.Show(msg2, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then

                ' The patron id is stored on lostDetail just before saving so the record carries
                ' it.
                lostDetail.userid = Patronid
                success = SaveLostItem(lostDetail)
                If success Then
                    tpinformlost.Select()

                    'cancel hold 
                    Dim hold As New Hold
                    ' Holds are cancelled only after a successful save, and only for this item.
                    hold.CancelLostItemHold(checkoutid)

                    ' All three grids reload so the item moves from checkouts to lost reports.
                    ' lostDetail is then replaced so the next report starts empty.
                    CurrentCheckout()
                    PatronLost()
                    PatronLostHistory()

                    lostDetail = New sInfLost

                    Dim f As Form = Me
                    CirMod.CirFormRefresh(f)
                Else
                    ' When SaveLostItem returns False, the refreshes and hold cancellation are
                    ' skipped.
                    MessageBox.Show(getMessage("บันทึกการแจ้งหายไม่สำเร็จ"))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 12, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Checks the price limit, runs TransacAddLost, and only on success records the last action,
    ''' blocks the patron and offers to print.
    ''' </summary>
    Public Function SaveLostItem(currentLost As sInfLost) As Boolean
        Dim success As Boolean = False

        Try
            ' CInt rounds before comparing. For example, "99999.40" becomes 99999 and passes,
            ' while "99999.60" becomes 100000 and is rejected. Non-numeric text throws and returns
            ' False.
            If CInt(txtPriceLost.Text) > 99999 Then
                MessageBox.Show(getMessage("โปรดระบุราคาทรัพยากรไม่เกิน 99,999 บาท"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' The last action and the patron block run only after TransacAddLost succeeds.
            success = TransacAddLost(currentLost)

            If success Then
                ' These steps follow a successful TransacAddLost and are not part of its
                ' transaction.
                CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Lost)
                objPatron.PatronBlock(4) 'ระงับผู้ใช้จนกว่าทรัพยากรจะคืนและชำระเงิน
                ' The print form is opened modeless with the "LOST" template and the detail rows
                ' for this cirid.
                If MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ ต้องการพิมพ์ใบแจ้งหายหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim pt As DataTable = getLostDetailPrint(currentLost.cirid)
                    Dim frm As System.Windows.Forms.Form = New FrmCirDoc("LOST", pt, Nothing)
                    frm.Show()
                End If
            End If
        Catch ex As Exception
            ' If an exception occurs after TransacAddLost succeeded, success is already True and
            ' is still returned.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 13, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Return success
    End Function

End Class
