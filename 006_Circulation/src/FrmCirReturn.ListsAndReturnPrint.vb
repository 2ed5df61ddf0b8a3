' Fills the return form's side grids for the current patron: outstanding lost-item fines, item and
' title holds, reported losses and a paged return history. It also handles the grid clicks,
' check-box totals and return-slip printing around them. Each list method clears its grid, reads a
' DataTable from a circulation, hold or patron helper, formats dates as "dd MMM yyyy" in the UI
' culture, and updates the tab caption with a count or total. Show_Replay loads the history once
' into dtHistory and rowCount, and ShowhistoryPage then draws one page of it from the shared
' pageNo and pageRow fields. The return-fine grid keeps lbAmountAll current through
' displayreturnfine and the cell-change handlers, which commit check-box edits at once.
Imports BelsaVik.Database
Imports BelsaVik

Partial Public Class FrmCirReturn
    Inherits BelsaVik._inheritForm
    Implements ItfCirculation


    ''' <summary>
    ''' Lists the patron's unpaid lost-item fines in dgvlostrFine and adds each fine to the form
    ''' field totalRfine. That total then goes to txtrfine, the tab caption and LbFinemax. A Nothing
    ''' or empty table leaves the grid cleared and the total labels unchanged.
    ''' </summary>
    Public Sub showLostRFine()
        'แสดงค่าปรับแจ้งหายค้างจ่าย
        dgvlostrFine.Rows.Clear()
        Try
            Dim dt As New DataTable
            ' The True argument and Patronid select which fines the helper returns; the rows must
            ' carry itemfine, informdate, duedate, cirtypename, itemid, barcode, Callno, title,
            ' itemclassname, collectionname, CirID and FINTRANSACID.
            dt = CirPatron.GetLostRfine(True, Patronid)
            If dt Is Nothing Then
            Else
                If dt.Rows.Count = 0 Then

                Else
                    If dt.Rows.Count > 0 Then
                        If dgvlostrFine.Rows.Count > 0 Then
                            dgvlostrFine.Rows.Clear()
                        End If
                        For Each drFine As DataRow In dt.Rows
                            'ColCheck,colcirtype,ColitemidFine,colbarcode,ColCallnoFine, colBibidFine,colTitleFine,ColitemClassnameFine,colCollectionFine, 
                            'ColDuedateFine,colReturndateFine,colfine,colCirId

                            totalRfine += drFine("itemfine").ToString()
                            ' The inform date goes into the grid column that follows the due date.
                            ' Both dates are first normalised by to_ShortDate and then formatted
                            ' in the current UI culture.
                            Dim _checkoutdate As String = CDate(Dates.DateTime.to_ShortDate(drFine("informdate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                            Dim _duedate As String = CDate(Dates.DateTime.to_ShortDate(drFine("duedate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                            ' Cell order follows the column list above. Class and collection are
                            ' joined as, for example, "Book(General)", and the fine is shown with
                            ' two decimals, so 12.5 becomes "12.50". CirID and FINTRANSACID fill
                            ' the last cells so later actions can find the circulation and fine
                            ' records.
                            dgvlostrFine.Rows.Add(False, "", drFine("cirtypename").ToString(), drFine("itemid").ToString(),
                                                  drFine("barcode"), drFine("Callno"), drFine("title"), drFine("itemclassname").ToString() & "(" & drFine("collectionname").ToString & ")",
                                                  _duedate, _checkoutdate, CDbl(drFine("itemfine").ToString()).ToString("N2"),
                                                  "", drFine("CirID"), drFine("FINTRANSACID"))
                        Next
                        txtrfine.Text = totalRfine.ToString("N2")
                        Dim msg = "ค่าปรับค้างจ่าย ฿({0})"
                        tpFine.Text = getMessage(msg, totalRfine.ToString("N2"))
                        dgvlostrFine.ClearSelection()
                        LbFinemax.Text = totalRfine.ToString("N2")

                        ' The top-up prompt appears only when both the part-deposit mode and the
                        ' PayFineType parameter "1" are on, and the remaining deposit is below the
                        ' fine total. For example, a deposit of 50 against fines of 80.00 triggers
                        ' it.
                        If CirMod.PartDeposit And Parameters.getParam("PayFineType") = "1" Then 'การชำระหนี้เฉพาะส่วนต่าง
                            If objPatron.CurrentDeposit < totalRfine Then
                                Dim chk As Integer = MessageBox.Show(getMessage("เงินประกันคงเหลือต่ำกว่าค่าปรับค้างจ่าย ต้องการเติมเงินประกันหรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If chk = Windows.Forms.DialogResult.Yes Then
                                    ' The deposit is read again after the deposit screen returns,
                                    ' so the patron object and the patron panel label show any
                                    ' amount just added.
                                    CirItfPatron.LoadPatronDeposit(objPatron.rPatronid)
                                    objPatron.CurrentDeposit = CirPatron.GetCurrentDeposit(objPatron.rPatronid)
                                    objUcPatron.lblcurrentDeposit.Text = objPatron.CurrentDeposit.ToString()
                                Else

                                End If

                            End If
                        End If

                    End If
                End If
            End If


        Catch ex As Exception
            ' Errors are reported with a dotted code, form 03, this form's FormID, section 4, then
            ' 1, followed by the exception text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the patron's current item-level holds in dgvItemHold. An empty expireholddate shows as
    ''' "-" instead of a date.
    ''' </summary>
    Public Sub ShowPatronItemHold()
        Dim msg As String = ""
        Try
            Dim dt As New DataTable
            dt = Hold.GetCurrentPTItemHold(Patronid)

            dgvItemHold.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                'ColHoldcheck,ColHoldtype,Colitemholditemid,ColHoldbarcode,ColHoldcallno,ColHoldtitle,ColHolditemclassname,ColHoldholddate,ColHoldstatus,ColHoldexpire,ColHolqueneno
                Dim expireholddate As String = "-"
                If dr("expireholddate").ToString() <> "" Then
                    expireholddate = CDate(Dates.DateTime.to_ShortDate(dr("expireholddate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                End If
                dgvItemHold.Rows.Add(False, "", dr("Itemid").ToString(), dr("Barcode").ToString(), dr("Callno").ToString(),
                                     dr("title").ToString(), dr("Itemclassname").ToString() & "(" & dr("collectionname").ToString() & ")", CDate(Dates.DateTime.to_ShortDate(dr("Holddate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture), _
                                     dr("Holdstatusname").ToString(), expireholddate, dr("queueno").ToString)

            Next

            msg = ""
            msg = "รายการจอง ({0})"
            ' The hold tab counts the rows of both hold grids. Whichever of this method and
            ' ShowPatronBibHold runs last sets the final caption; with 2 item holds and 3 title
            ' holds it shows 5.
            tpHold.Text = getMessage(msg, dgvItemHold.RowCount + dgvBibHold.RowCount)
            tpHold.Refresh()
            dgvItemHold.ClearSelection()
        Catch ex As Exception
            ' Section 5 in the error code identifies this method.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 5, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the patron's title-level holds in dgvBibHold. It follows the same pattern as
    ''' ShowPatronItemHold but has no barcode, call number or class columns.
    ''' </summary>
    Public Sub ShowPatronBibHold()

        Dim msg As String = ""
        Try
            Dim dt As New DataTable
            dt = Hold.GetCurrentPTBibHold(Patronid)
            dgvBibHold.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                'ColbibcheckHold,Colbibtype,ColbibholdBibid,ColbibholdTitle,ColbibholdDate,ColbibholdStatus,ColbibholdExpire,ColbibholdQuenno
                Dim expireholddate As String = "-"
                If dr("expireholddate").ToString() <> "" Then
                    expireholddate = CDate(Dates.DateTime.to_ShortDate(dr("expireholddate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
                End If
                dgvBibHold.Rows.Add(False, "", dr("Bibid").ToString(), dr("title").ToString(),
                                    CDate(Dates.DateTime.to_ShortDate(dr("Holddate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture), dr("Holdstatusname").ToString(),
                                    expireholddate, dr("queueno").ToString)
            Next
            msg = ""
            msg = "รายการจอง ({0})"
            ' The caption is recomputed from both grids so the combined hold count stays right
            ' whichever list is refreshed.
            tpHold.Text = getMessage(msg, dgvItemHold.RowCount + dgvBibHold.RowCount)
            tpHold.Refresh()
            dgvBibHold.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills dgvLost from the LostItem table already held on objPatron, without a new query, and
    ''' sets the lost tab caption to the row count.
    ''' </summary>
    Public Sub showLost()

        Try
            Dim dt As DataTable = objPatron.LostItem
            dgvLost.Rows.Clear()
            For Each dr As DataRow In dt.Rows
                'ColLostcheck,ColLosttype,Collostitemid,Collostbarcode,ColLostcallno,ColLosttitle,ColLostitemclassname,ColLostcheckout,ColLostduedate,ColLostinformdate,collostlostfine,text,cirid
                Dim duedate As String = ""
                ' A due time is optional, so the due column shows just the date when duetime is
                ' empty. Checkout and inform times are always appended.
                If dr("duetime").ToString() <> "" Then
                    duedate = Dates.DateTime.to_LongTime(dr("duetime").ToString())
                End If
                dgvLost.Rows.Add(False, "", dr("itemid").ToString(), dr("barcode").ToString, dr("callno").ToString(),
                                 dr("title").ToString, dr("itemclassname").ToString() & "(" & dr("collectionname").ToString & ")",
                                 CDate(Dates.DateTime.to_ShortDate(dr("checkoutdate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & Dates.DateTime.to_LongTime(dr("checkouttime").ToString),
                                 CDate(Dates.DateTime.to_ShortDate(dr("duedate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & duedate,
                                 CDate(Dates.DateTime.to_ShortDate(dr("informdate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & Dates.DateTime.to_LongTime(dr("informtime").ToString()),
                                 CDbl(dr("lostfine").ToString()).ToString("N2"), dr("cirid").ToString(), "")
            Next
            tpLost.Text = getMessage("รายการแจ้งหาย ({0})", dgvLost.Rows.Count)
            dgvLost.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 7, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the total outstanding fine from CirPatron for objPatron.rPatronid, not for the
    ''' Patronid field used by the list methods.
    ''' </summary>
    Public Function ReadFine() As Double
        Dim Tfine As Double
        Tfine = CirPatron.GetTotalRfine(objPatron.rPatronid)
        Return Tfine
    End Function

    ''' <summary>
    ''' Draws one page of dtHistory into dgvReplayReturn. page is zero-based; the page box shows
    ''' page + 1. rowCount must already be set by Show_Replay.
    ''' </summary>
    Private Sub ShowhistoryPage(ByVal page As Integer)
        pageNo = page
        pageRow = CInt(cboRowPerPage.SelectedItem)
        ' With rowCount 25 and 10 rows per page, Ceiling(2.5) gives 3 pages.
        pageCount = Math.Ceiling(rowCount / pageRow)

        Dim fine As Double = 0
        If dtHistory Is Nothing OrElse dtHistory.Rows.Count = 0 Then
            dgvReplayReturn.Rows.Clear()
        Else
            Dim recMax As Integer
            With dtHistory
                dgvReplayReturn.Rows.Clear()
                ' recMax is the last row index on the page, capped at the final row. Page 2 of 25
                ' rows at 10 per page starts at 20; 10*3-1 = 29 is not below 25, so recMax is 24
                ' and rows 20 to 24 are shown.
                If pageRow * (pageNo + 1) - 1 < rowCount Then
                    recMax = pageRow * (pageNo + 1) - 1
                Else
                    recMax = rowCount - 1
                End If
                For i As Integer = pageRow * pageNo To recMax
                    'ColReplayCheck, ColReplayItemClass, ColReplayItemID, ColReplayBarcode, ColReplayCallno, ColReplayTitle, ColReplayMaterial, ColReplayDuedate, ColReplayReturndate, ColReplayFine, ColReplayTotalfine, ColReplayPatroncode, ColReplayUsername, ColReplayStatus
                    Dim duetime As String = ""
                    If dtHistory.Rows(i)("duetime").ToString() <> "" Then
                        duetime = Dates.DateTime.to_LongTime(dtHistory.Rows(i)("duetime").ToString())
                    End If
                    ' Cells follow the column list above, and the class(collection) text lands in
                    ' the material column. finestatus was filled in by Show_Replay, and cirid and
                    ' FINTRANSACID are added after the listed columns.
                    dgvReplayReturn.Rows.Add("", "", dtHistory.Rows(i)("itemid").ToString(), dtHistory.Rows(i)("barcode").ToString(),
                                         dtHistory.Rows(i)("callno").ToString(), dtHistory.Rows(i)("title").ToString(),
                                         dtHistory.Rows(i)("itemclassname").ToString() & "(" & dtHistory.Rows(i)("collectionname").ToString & ")",
                                         CDate(Dates.DateTime.to_ShortDate(dtHistory.Rows(i)("duedate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & duetime,
                                         CDate(Dates.DateTime.to_ShortDate(dtHistory.Rows(i)("returndate").ToString())).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & Dates.DateTime.to_LongTime(dtHistory.Rows(i)("returntime").ToString()),
                                          CDbl(dtHistory.Rows(i)("startmoney")).ToString("N2"), CDbl(dtHistory.Rows(i)("totalmoney")).ToString("N2"),
                                          dtHistory.Rows(i)("Patronname").ToString(), dtHistory.Rows(i)("userid").ToString(),
                                          dtHistory.Rows(i)("finestatus").ToString(),
                                          dtHistory.Rows(i)("cirid").ToString(), dtHistory.Rows(i)("FINTRANSACID").ToString())
                Next

            End With
        End If
        dgvReplayReturn.ClearSelection()
        lblallpage.Text = "/" & CStr(pageCount)
        ' The page box can be edited only when there is more than one page.
        If pageCount > 1 Then
            txtPage.Text = CStr(pageNo + 1)
            txtPage.Enabled = True
        Else
            txtPage.Text = CStr(pageNo + 1)
            txtPage.Enabled = False
        End If
        If pageNo = 0 Then
            btnFirstPage.Enabled = False
            btnPrv.Enabled = False
        Else
            btnFirstPage.Enabled = True
            btnPrv.Enabled = True
        End If
        ' Next and Last are enabled only while rows remain after this page. A page number past
        ' pageCount draws no rows, and both buttons are then disabled.
        If pageRow * (pageNo + 1) < rowCount Then
            btnLastPage.Enabled = True
            btnNext.Enabled = True
        Else
            btnLastPage.Enabled = False
            btnNext.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the return history into dtHistory and adds a finestatus column for display, then shows
    ''' the first page. If the helper returns Nothing, the grid and paging controls are left as they
    ''' were.
    ''' </summary>
    Public Sub Show_Replay()
        Try
            dtHistory = Circulation.Show_Replay
            If Not IsNothing(dtHistory) Then
                dtHistory.Columns.Add("finestatus")

                For Each _dr As DataRow In dtHistory.Rows
                    Dim finesstatus As String = ""
                    Dim finemoney As Double = 0.0
                    Dim fintransacid As String = ""
                    ' A fintransacid of "0" means the row has no fine transaction and shows "-".
                    ' Otherwise a positive totalmoney becomes an outstanding message carrying the
                    ' amount, and zero or less becomes the paid message.
                    If _dr("fintransacid").ToString() <> "0" Then
                        finemoney = _dr("totalmoney")
                        fintransacid = _dr("FINTRANSACID").ToString()
                        If finemoney > 0 Then
                            finesstatus = getMessage("ค้างจ่าย {0} บาท", finemoney)
                        Else
                            finesstatus = getMessage("จ่ายแล้ว")
                        End If
                    Else
                        finesstatus = "-"
                    End If
                    _dr("finestatus") = finesstatus
                Next

                ' rowCount and pageNo must be set before ShowhistoryPage, because its page count,
                ' row range and button states all come from them.
                rowCount = dtHistory.Rows.Count

                pageNo = 0
                ShowhistoryPage(pageNo)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, FormID, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a mouse press, including a right-click, select the cell under the pointer and make it
    ''' the current cell. This lets cmudisplayitem_Click read CurrentRow as the row that was
    ''' clicked. Presses on headers (index -1) are ignored.
    ''' </summary>
    Private Sub dgvReturnAll_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvReturnAll.CellMouseDown, dgvItemHold.CellMouseDown, dgvLost.CellMouseDown, dgvHardBlock.CellMouseDown, dgvSoftBlock.CellMouseDown, dgvBorrow.CellMouseDown, dgvReturnFine.CellMouseDown
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Exit Sub
        Try
            ' The cast relies on every handled sender being a DataGridView.
            Dim cell As DataGridViewCell = TryCast(sender, DataGridView)(e.ColumnIndex, e.RowIndex)
            If Not cell.Selected Then
                cell.DataGridView.ClearSelection()
                cell.DataGridView.CurrentCell = cell
                cell.Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 10, "1") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles chkpaycheckall and sets every row of dgvPatronpay to the new state. Rows that
    ''' already match are left alone.
    ''' </summary>
    Private Sub btnSelectall_Click(sender As Object, e As EventArgs) Handles btnSelectall.Click
        Dim bln As Boolean = False

        If chkpaycheckall.Checked Then
            chkpaycheckall.Checked = False
            bln = False
        Else
            chkpaycheckall.Checked = True
            bln = True
        End If
        ' EndEdit first commits any pending check-box edit, so it cannot overwrite the value set
        ' in the loop.
        dgvPatronpay.EndEdit()
        For Each _dgvr As DataGridViewRow In dgvPatronpay.Rows
            If Not CBool(_dgvr.Cells("ColPatronpayCheck").Value) = bln Then
                _dgvr.Cells("ColPatronpayCheck").Value = bln
            End If
        Next
        dgvPatronpay.Update()
    End Sub

    ''' <summary>
    ''' The select-all button is enabled only in per-item payment mode. Amount mode disables it and
    ''' moves focus to the amount box.
    ''' </summary>
    Private Sub rbtItemPay_CheckedChanged(sender As Object, e As EventArgs) Handles rbtItemPay.CheckedChanged
        If rbtItemPay.Checked Then
            btnSelectall.Enabled = True
        ElseIf rbtAmountPay.Checked Then
            btnSelectall.Enabled = False
            txtamountpay.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the item behind the clicked grid row in the catalogue editor. Each grid keeps its item
    ''' id in a different column, so the grid's name picks the column.
    ''' </summary>
    Private Sub cmudisplayitem_Click(sender As Object, e As EventArgs) Handles cmudisplayitem.Click
        Dim FindItemid As String = ""
        Dim FindBibid As String = ""
        Try
            ' Any failure here, such as no current row or an empty cell, ends the handler
            ' silently. dgvBibHold is not listed and has no item id, so FindItemid stays blank for
            ' it.
            Select Case dgvrigthclick.Name
                Case dgvReturnAll.Name
                    FindItemid = dgvrigthclick.CurrentRow.Cells("ColReturnallItemid").Value.ToString()
                Case dgvReturnFine.Name
                    FindItemid = dgvrigthclick.CurrentRow.Cells("ColReturnfineItemid").Value.ToString()
                Case dgvBorrow.Name
                    FindItemid = dgvrigthclick.CurrentRow.Cells("ColBorrowItemID").Value.ToString()
                Case dgvHardBlock.Name
                    FindItemid = dgvrigthclick.CurrentRow.Cells("ColHardBlockItemID").Value.ToString()
                Case dgvSoftBlock.Name
                    FindItemid = dgvrigthclick.CurrentRow.Cells("ColSoftBlockItemid").Value.ToString()
                Case dgvItemHold.Name
                    FindItemid = dgvrigthclick.CurrentRow.Cells("Colitemholditemid").Value.ToString()
                Case dgvLost.Name
                    FindItemid = dgvrigthclick.CurrentRow.Cells("Collostitemid").Value.ToString()
            End Select
        Catch ex As Exception
            Exit Sub
        End Try

        If Trim(FindItemid) = "" Then
            Exit Sub
        Else
            ' The bib id is looked up from the item id because LoadItem needs both to open the
            ' record in edit mode.
            FindBibid = CirItem.GetBibID(FindItemid)
            CirItfCat.LoadItem(FindBibid, FindItemid, OpenMode.Edit)
        End If
    End Sub
    ''' <summary>
    ''' On Enter, jumps to the one-based page typed in txtPage. index starts at 0, so an entry of 0
    ''' shows the first page. Text that CInt cannot convert is caught and shown in a message box,
    ''' and the cursor is restored.
    ''' </summary>
    Private Sub txtPage_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPage.KeyDown
        Dim index As Integer
        If e.KeyCode = Keys.Enter Then
            Try
                If Trim(txtPage.Text) <> "" Then
                    If CInt(txtPage.Text) > 0 Then
                        index = CInt(txtPage.Text) - 1
                    End If
                Else
                    Exit Sub
                End If

                Me.Cursor = Cursors.WaitCursor
                ShowhistoryPage(index)
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPage.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Setting Handled to True stops the keystroke from reaching the box, which limits txtPage
        ' to digits and editing keys.
        e.Handled = CheckDigitOnly(KeyAscii)
    End Sub
    ''' <summary>
    ''' Returns True for a character code that should be rejected. Digits and the Back, Return and
    ''' Delete key constants match a Case with no body and fall through to the default False.
    ''' </summary>
    Public Function CheckDigitOnly(ByVal index As Integer) As Boolean
        'Check if user want to using number only
        Select Case index
            Case 48 To 57               '0-9
            Case vbKeyBack, vbKeyReturn, vbKeyDelete 'BackSpace, Return and Delete
            Case Else
                Return True
        End Select
    End Function

    Private Sub chkreturnfine_CheckStateChanged(sender As Object, e As EventArgs) Handles chkreturnfine.CheckStateChanged
        displayreturnfine()
    End Sub
    ''' <summary>
    ''' Sets every row of dgvReturnFine to the header check box's state. It then shows the sum of
    ''' all row fines in lbAmountAll, or zero when unchecked; fines of 10 and 5.5 give "15.50"
    ''' checked and "0.00" unchecked.
    ''' </summary>
    Public Sub displayreturnfine()
        Dim bln As Boolean = chkreturnfine.Checked
        Dim total As Double = 0

        dgvReturnFine.EndEdit()
        ' Each row change also fires dgvReturnFine_CellValueChanged, which updates lbAmountAll
        ' step by step. The final assignment below replaces that with the full total.
        For Each _dgvr As DataGridViewRow In dgvReturnFine.Rows
            total += CDbl(_dgvr.Cells("ColReturnfineItemfine").Value)
            If Not CBool(_dgvr.Cells("ColReturnfineCheck").Value) = bln Then
                _dgvr.Cells("ColReturnfineCheck").Value = bln
            End If
        Next
        If bln = False Then
            total = 0
        End If
        dgvReturnFine.Update()

        lbAmountAll.Text = total.ToString("N2")
    End Sub

    ''' <summary>
    ''' Reads the printable details of the given circulation records: due and return dates and
    ''' times, patron code, name and type, call number, title and barcode. The left joins keep a
    ''' circulation row even when its item, title or patron rows are missing, leaving those columns
    ''' null.
    ''' </summary>
    Private Function getCirDatareport(ByVal strcirid As String) As DataTable
        Dim sql As String = ""
        ' The patron name is the Thai first and last name joined by a space with the SQL ||
        ' operator.
        sql = " select c.duedate ,c.duetime, c.returndate ,c.returntime, u.barcode as patroncode, m.fnamethai || ' ' || m.lnamethai as patronname, "
        sql += " i.callno, b.title ,i.barcode , y.pttypenamethai"
        sql += " from lib_circulation  c left join lib_item i on c.itemid =i.itemid "
        sql += " left join lib_bibinfo b on i.bibid = b.bibid "
        sql += " left join lib_ptuser u on c.userid = u.userid "
        sql += " left join lib_ptmember m on u.memberid = m.memberid "
        sql += " left join lib_pttype y on u.pttypeid = y.pttypeid "
        ' strcirid must already be a comma-separated list of quoted ids, as built in
        ' tsbPrintreturn_Click.
        sql += " where cirid in (" & strcirid & ")"

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(sql)

        Return dt

    End Function

    ''' <summary>
    ''' Prints the returns checked in dgvReturnAll. At least one row must be checked, and a print
    ''' format must be chosen in FrmCirSelectPrint; otherwise a message is shown and nothing prints.
    ''' </summary>
    Private Sub tsbPrintreturn_Click(sender As Object, e As EventArgs) Handles tsbPrintreturn.Click
        Dim selectprint As String
        Dim lstcirid As New List(Of String)
        dgvReturnAll.EndEdit()
        For Each dgvr As DataGridViewRow In dgvReturnAll.Rows
            If CBool(dgvr.Cells("ColReturnallCheck").Value) = True Then
                lstcirid.Add(dgvr.Cells("ColReturnallCirid").Value.ToString())
            End If
        Next

        If lstcirid.Count = 0 Then
            MessageBox.Show("โปรดเลือกรายการคืนที่ต้องการพิมพ์", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim frm As New FrmCirSelectPrint
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            selectprint = frm.selectprint
        Else
            MessageBox.Show(getMessage("กรุณาเลือกรูปแบบการพิมพ์"))
            Exit Sub
        End If

        Dim strin As String = ""
        For Each cir As String In lstcirid
            ' Each id is wrapped in single quotes with any embedded quote doubled. Ids 101 and 102
            ' give "'101', '102', ", which the next line trims to "'101', '102'".
            strin &= "'" & cir.Replace("'", "''") & "', "
        Next
        strin = strin.Trim.TrimEnd(",")

        Dim datacir As DataTable = getCirDatareport(strin)

        ' "a4" opens the RETURN document form on the data, "slip" prints the return-list slip, and
        ' any other value shows an invalid-format message.
        If selectprint = "a4" Then
            Dim frmprint As New FrmCirDoc("RETURN", datacir, Nothing)
            frmprint.Show()
        ElseIf selectprint = "slip" Then
            Dim _printSlip As New PrintSlip(PrintSlip.eReportName.returnlist, datacir)
            _printSlip.Print()
        Else
            MsgBox(getMessage("รูปแบบการพิมพ์ไม่ถูกต้อง"))
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Keeps lbAmountAll in step as rows are checked or unchecked. The current label value is
    ''' parsed as the starting total, and the row's fine is added or subtracted; unchecking a 5.50
    ''' row from "15.50" gives "10.00".
    ''' </summary>
    Private Sub dgvReturnFine_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReturnFine.CellValueChanged
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Dim total As Double = 0
        If Not lbAmountAll.Text = "" Then
            total = CDbl(lbAmountAll.Text)
        End If
        If dgvReturnFine.Columns(e.ColumnIndex).Name = "ColReturnfineCheck" Then
            ' Invalidate repaints the grid so the changed check box is redrawn at once.
            dgvReturnFine.Invalidate()
        End If
        Dim bln As Boolean = False

        dgvReturnFine.EndEdit()
        Select Case dgvReturnFine.Columns(e.ColumnIndex).Name
            Case dgvReturnFine.Columns("ColReturnfineCheck").Name
                bln = dgvReturnFine.Rows(e.RowIndex).Cells("ColReturnfineCheck").Value
                If bln = True Then
                    total += CDbl(dgvReturnFine.Rows(e.RowIndex).Cells("ColReturnfineItemfine").Value)
                Else
                    total -= CDbl(dgvReturnFine.Rows(e.RowIndex).Cells("ColReturnfineItemfine").Value)
                    ' Unchecking any row clears the header box. Its handler is detached meanwhile
                    ' so displayreturnfine does not run, which would uncheck every row and zero
                    ' the total.
                    If chkreturnfine.Checked Then
                        RemoveHandler chkreturnfine.CheckStateChanged, AddressOf chkreturnfine_CheckStateChanged
                        chkreturnfine.Checked = False
                        AddHandler chkreturnfine.CheckStateChanged, AddressOf chkreturnfine_CheckStateChanged
                    End If
                End If
            Case Else
        End Select
        lbAmountAll.Text = total.ToString("N2")
    End Sub
    Private Sub dgvReturnFine_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReturnFine.CellContentClick
        ' Commits a check-box click at once, so CellValueChanged fires on the click and not only
        ' when the cell loses focus.
        dgvReturnFine.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub
    Private Sub dgvReturnFine_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvReturnFine.CurrentCellDirtyStateChanged
        ' Commits as soon as the current cell turns dirty, so a check-box change reaches
        ' CellValueChanged and the total without the user leaving the cell.
        If dgvReturnFine.IsCurrentCellDirty Then
            dgvReturnFine.CommitEdit(System.Windows.Forms.DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

End Class
