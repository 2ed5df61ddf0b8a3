' Shows a vendor's purchase-order items and, once the user confirms, undoes the purchase order for
' them in one Oracle transaction. The constructor loads the vendor name and fills the grid from
' ResourceDT. The OK button must call Select_ACQITEMIDList before Cancel_CreatePODoc, because that
' step builds the ItemIDList and ACQITEMAPVList fields the cancel reads. Cancelling sets the items
' back to Verified and may mark their approval order Canceled. It also writes a budget transaction
' per item and adds its net price back to the unit-policy balance.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class DlgCancelPODoc
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Used as the second part of the "06.formId.step.1" codes shown in error message boxes.
    ''' </summary>
    Dim formId As Integer = GlobalVar._DlgCancelPODoc
    Dim strSQL As String = ""
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objpo As New PO
    ''' <summary>
    ''' Comma-separated acqitemid values built by Select_ACQITEMIDList and spliced into the IN (...)
    ''' clauses of Cancel_CreatePODoc.
    ''' </summary>
    Dim ItemIDList As String = ""
    Dim ACQITEMAPVList As ArrayList
    Dim objPolicy As New Policy
    Dim objVendor As New Vendor
    Dim List As New ArrayList
    ''' <summary>
    ''' Rows from the item query, kept after loading so Select_ACQITEMIDList can filter them by
    ''' acqbibid.
    ''' </summary>
    Dim ResourceDT As New DataTable
    Dim _VDID As String = ""

    ''' <summary>
    ''' vdid identifies the vendor for both the name lookup and the item query; status is passed
    ''' unchanged to that query.
    ''' </summary>
    Sub New(ByVal vdid As String, ByVal status As Integer)
        InitializeComponent()
        _VDID = vdid
        txtVendor.Text = objVendor.GetVendorName(_VDID)
        Load_Resource(status, _VDID)
    End Sub

    Private Sub Load_Resource(ByVal status As Integer, ByVal vdid As String)
        Try
            Dim TotalAmount As Double = 0
            Dim iCount As Integer = 0
            ' The two empty strings and the default sort are passed through to the query as given.
            ResourceDT = objpo.QueryAcqitemByVDIDnGroup(status, vdid, "", "", acqSort.Defaultvalue)
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                iCount = 0
                grbResource.Text = getMessage("รายการทรัพยากรในใบสั่งซื้อ ({0})", iCount)
                dgvResource.Rows.Clear()
            Else
                dgvResource.Rows.Clear()
                iCount = ResourceDT.Rows.Count
                grbResource.Text = getMessage("รายการทรัพยากรในใบสั่งซื้อ ({0})", iCount)
                With ResourceDT
                    For i As Integer = 0 To iCount - 1
                        ' Fills blank prices before the CDbl calls below, which would throw on an
                        ' empty string. A blank netprice falls back to price, so price 250,
                        ' netprice blank, discount blank gives 250.00, 0.00, 250.00.
                        If .Rows(i)("price").ToString = "" Then : .Rows(i)("price") = "0" : End If
                        If .Rows(i)("netprice").ToString = "" Then : .Rows(i)("netprice") = .Rows(i)("price") : End If
                        If .Rows(i)("discount").ToString = "" Then : .Rows(i)("discount") = "0" : End If
                        ' Cells are added in grid column order: check flag as the string "False",
                        ' a 1-based row number, then the raw fields and the formatted money
                        ' values. The last cell is quantity times netprice, so quantity 2 at 250
                        ' shows 500.00.
                        dgvResource.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("acqbibid").ToString, .Rows(i)("itemTitle").ToString, .Rows(i)("isbn").ToString, .Rows(i)("vdname").ToString, .Rows(i)("year").ToString, .Rows(i)("edition").ToString, CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"), .Rows(i)("quantity").ToString, (CInt(.Rows(i)("quantity").ToString) * CDbl(.Rows(i)("netprice").ToString)).ToString("#,##0.00"))
                        ' Each line total is rounded to two places by formatting it and parsing it
                        ' back before it is summed.
                        TotalAmount += CDbl((CInt(.Rows(i)("quantity").ToString) * CDbl(.Rows(i)("netprice").ToString)).ToString("#,##0.00"))
                    Next
                End With
            End If
        Catch ex As Exception
            ' Any failure, such as a non-numeric quantity, is reported as code 06.formId.1.1 and
            ' leaves the grid as far as it got.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only after commit. It returns False after a rollback, and also when OpenConn
    ''' fails, because the function then ends without a Return.
    ''' </summary>
    Private Function Cancel_CreatePODoc() As Boolean
        Dim PODate As String = Dates.DateTime.GetServerDateTime
        Dim POTime As String = objClass.GetServerTime
        Dim PO_User As String = Member.Users.UserID
        Dim PODOCID As String = ""
        Dim APPORID As String = ""
        Dim PODOCID_Running As Integer = 0

        Dim dbExec As New DbExecute
        With dbExec
            If .OpenConn Then
                Dim cmd As OracleCommand = dbExec.Conn.CreateCommand
                ' Every statement below runs on this one transaction, so a failure at any step
                ' rolls back the status change and all budget entries together.
                Dim trans As OracleTransaction = dbExec.Conn.BeginTransaction
                cmd.Transaction = trans
                Try
                    ' Moves every selected item back to Verified. This must happen before the
                    ' count query below, which then no longer sees these items as PurchaseOrder.
                    strSQL = "update lib_acqitem set"
                    strSQL &= " PROCESSID=" & CInt(acqItemStatus.Verified)
                    strSQL &= " where acqitemid in (" & ItemIDList & ")"

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    '----Clear PODOCID ของใบอนุมัติสั่งซื้อที่ไม่มีเล่ม/ไม่มี PO ------
                    strSQL = "select distinct a.APPORID"
                    strSQL &= " from lib_acqapproveorder a,lib_acqapporderitem ai"
                    strSQL &= " where a.apporid = ai.apporid"
                    strSQL &= " and ai.acqitemid in (" & ItemIDList & ")"
                    cmd.CommandText = strSQL
                    Dim dr As OracleDataReader = cmd.ExecuteReader
                    ' Only the first APPORID returned is used, even when the items span several
                    ' approval orders.
                    If dr.HasRows Then
                        dr.Read()
                        APPORID = dr("APPORID").ToString
                    End If
                    dr.Close()
                    strSQL = "Select count(ai.acqitemid) as apvcount"
                    strSQL &= " From lib_acqapproveorder a, lib_acqapporderitem ai"
                    strSQL &= " Where a.apporid = ai.apporid"
                    strSQL &= " And a.apporid=" & APPORID
                    ' Counts items of that approval order that are still in PurchaseOrder status
                    ' under any other document. For example, 3 items with 2 cancelled here leaves
                    ' 1, so the order stays open.
                    strSQL &= " And ai.acqitemid In (Select i.acqitemid from lib_acqitem i where i.processid=" & CInt(acqItemStatus.PurchaseOrder) & " )"
                    Dim count_apv As Integer = 0
                    cmd.CommandText = strSQL
                    dr = cmd.ExecuteReader
                    If dr.HasRows Then
                        dr.Read()
                        count_apv = CInt(dr("apvcount").ToString)
                    End If
                    dr.Close()
                    ' When nothing in the approval order is still on a purchase order, the whole
                    ' order is marked Canceled.
                    If count_apv = 0 Then
                        strSQL = "update lib_acqapproveorder set"
                        strSQL &= " APPORSTATUS=" & CInt(acqAPPORStatus.Canceled)
                        strSQL &= " where APPORID=" & APPORID
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If
                    '----------------------------------------------------

                    Dim money As Double = 0
                    ' One budget refund per acqitemid, in the order Select_ACQITEMIDList collected
                    ' them.
                    For Each acqitemid As String In ACQITEMAPVList
                        strSQL = "select i.netprice from lib_acqitem i,lib_acqapporderitem ai"
                        strSQL &= " where i.acqitemid=ai.acqitemid"
                        strSQL &= " and i.acqitemid=" & acqitemid.ToString

                        cmd.CommandText = strSQL
                        dr = cmd.ExecuteReader

                        If dr.HasRows Then
                            dr.Read()
                            money = CDbl(dr("netprice").ToString)
                        End If
                        dr.Close()

                        ' Finds the unit policy (upid), budget and unit charged for the item. The
                        ' grouping collapses duplicate join rows.
                        strSQL = "select i.upid ,b.budgetid,uc.unitid,uc.balancetemp,uc.balance "
                        strSQL &= " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
                        strSQL &= " where i.acqitemid = " & acqitemid.ToString
                        strSQL &= " and i.upid = uc.upid"
                        strSQL &= " and uc.budgetid = b.budgetid"
                        strSQL &= " and uc.unitid = u.unitid"
                        strSQL &= " group by  i.upid ,b.budgetid,uc.unitid, uc.balancetemp,uc.balance"
                        Dim dt As New DataTable
                        Dim da As New OracleDataAdapter(strSQL, .Conn)
                        da.Fill(dt)

                        ' dt.Rows(0) needs the item to have a matching policy row; otherwise the
                        ' exception rolls back the whole cancel. The "15" code, the APPORID and
                        ' the note are recorded with the item's net price.
                        strSQL = objPolicy.INSERT_TRANSACTION(acqitemid.ToString, dt.Rows(0)("unitid").ToString, dt.Rows(0)("budgetid").ToString, money, "15", APPORID, "ยกเลิกการสั่งซื้อ", cmd, dt.Rows(0)("upid").ToString)
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()

                        'update balance
                        strSQL = objPolicy.UpdateBalance(dt.Rows(0)("upid").ToString, money, "plus", cmd)
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    Next

                    trans.Commit()
                    ' The connection is closed here and again in Finally, on both the success and
                    ' the failure path.
                    .CloseConn()
                    Return True
                Catch ex As Exception
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    .CloseConn()
                End Try
            End If
        End With
    End Function
    ''' <summary>
    ''' Collects the distinct acqbibid of each grid row without reading the check column. For each
    ''' one it asks for the vendor's items still in PurchaseOrder status and gathers every
    ''' acqitemid.
    ''' </summary>
    Private Sub Select_ACQITEMIDList()
        Dim DT As New DataTable
        List = New ArrayList
        ACQITEMAPVList = New ArrayList
        For Each row As DataGridViewRow In dgvResource.Rows
            If Not List.Contains(row.Cells("Colacqbibid").Value.ToString) Then List.Add(row.Cells("Colacqbibid").Value.ToString)
        Next

        ' With an empty grid it leaves ItemIDList and ACQITEMAPVList as they were and only resets
        ' the cursor.
        If List.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ItemIDList = ""
        For Each acqbibid As String In List
            Dim filter As String = "acqbibid = " & acqbibid.ToString
            ' Looks up the matching ResourceDT row so the query gets the acqbibid from the data
            ' rather than from the grid text.
            Dim row() As DataRow = ResourceDT.Select(filter)
            DT = objpo.QueryItemnBibPO(acqItemStatus.PurchaseOrder, _VDID, row(0)("acqbibid").ToString)
            For icount As Integer = 0 To (DT.Rows.Count - 1)
                ACQITEMAPVList.Add(DT.Rows(icount)("acqitemid").ToString)
            Next
        Next

        For Each temp As String In ACQITEMAPVList
            ItemIDList &= temp.ToString & ","
        Next
        ' Drops the trailing comma, so items 5 and 7 give "5,7," and then "5,7".
        ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)
    End Sub
    
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Nothing is touched unless the user answers Yes to the confirmation.
        If MessageBox.Show(getMessage("ยืนยันการยกเลิกการจัดทำใบสั่งซื้อหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Select_ACQITEMIDList()
            If Cancel_CreatePODoc() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Setting DialogResult closes the modal dialog and tells the caller to reload. A
                ' failed cancel keeps the dialog open after the error box.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Retry, not Cancel, is the result the caller sees when the user backs out.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Private Sub ckbAll_Click(sender As Object, e As System.EventArgs) Handles ckbAll.Click
        If dgvResource.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor

                If ckbAll.Checked Then
                    For i As Integer = 0 To dgvResource.RowCount - 1
                        dgvResource.Rows(i).Cells(0).Value = True
                        ' DoEvents lets the grid repaint during long loops while the wait cursor
                        ' is shown.
                        Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvResource.RowCount - 1
                        dgvResource.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If

                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub

    Private Sub dgvResource_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResource.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits the pending checkbox edit so the cell Value below reflects the click just
            ' made.
            dgvResource.EndEdit()

            If dgvResource.Rows.Count > 0 Then
                Dim count As Integer = 0
                ' While "all" is ticked, one unticked or empty cell is enough to untick it.
                If ckbAll.Checked = True Then
                    For i As Integer = 0 To dgvResource.RowCount - 1
                        If Not dgvResource.Rows(i).Cells(0).Value Is Nothing Then
                            If CBool(dgvResource.Rows(i).Cells(0).Value) = False Then
                                ckbAll.Checked = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Else
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf ckbAll.Checked = False Then
                    ' While "all" is unticked, it is ticked only when every row is true. An
                    ' explicit false exits at once, and an empty cell is skipped but not counted,
                    ' so it also keeps "all" unticked.
                    For i As Integer = 0 To dgvResource.RowCount - 1
                        If Not dgvResource.Rows(i).Cells(0).Value Is Nothing Then
                            If CBool(dgvResource.Rows(i).Cells(0).Value) = True Then
                                count += 1
                            Else
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Next
                    If count = dgvResource.Rows.Count Then
                        ckbAll.Checked = True
                    End If
                End If
            Else

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    
    Private Sub dgvResource_Click(sender As Object, e As EventArgs) Handles dgvResource.Click
        If dgvResource.RowCount > 0 Then
            ' CBool of an empty cell gives False, so the first click on a new row sets it to True.
            ' This toggles the current row's ColCheck on any click in the grid.
            If CBool(dgvResource.CurrentRow.Cells("ColCheck").Value) Then
                dgvResource.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvResource.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub
End Class
