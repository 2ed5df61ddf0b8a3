' Records one vendor's price quotation against the items of a quotation request. The constructor
' stores the quotation and vendor ids and calls Load_Resource, which fills the grid and keeps the
' same table in rDt. Selecting a grid row sets sumQTY, the upper limit for the quantity box.
' btnSave_Click validates the header fields and the prices, then Save_Response writes response
' rows for the first checked grid row and marks its items as quoted. CheckResource and
' CheckQuantity then decide whether the vendor's request, the whole quotation and the items can be
' flagged as finished, and the form closes with OK once every grid row is saved.
Imports VB = Microsoft.VisualBasic

Public Class FrmQuotationResponse
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Used only as the middle part of the numbered error codes shown in the message boxes.
    ''' </summary>
    Private formID As Integer = GlobalVar._FrmQuotationResponse
    Private objQuotation As New Quotation
    Private objClass As New AcqClass
#Disable Warning IDE1006 ' การตั้งชื่อ
    Private objResource As New Resource
#Enable Warning IDE1006 ' การตั้งชื่อ
    ''' <summary>
    ''' Shared by CheckResource, CheckQuantity and Save_Response. The two check functions overwrite
    ''' it while Save_Response is running, which works only because Save_Response rebuilds the
    ''' string before each statement it executes.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Both ids are set by the constructor before Load_Resource runs. They are pasted into SQL
    ''' without quotes, so they must hold numeric text.
    ''' </summary>
    Private _VDID As String = ""
    Private _QTID As String = ""
    Private List As New ArrayList
    Private _Item As String = ""
#Disable Warning BC42105 ' ฟังก์ชันบางฟังก์ชันไม่สิ้นสุดตั้งแต่จังหวะกลับ
#Disable Warning BC42106 ' ฟังก์ชันบางฟังก์ชันไม่สิ้นสุดตั้งแต่จังหวะกลับ
    ''' <summary>
    ''' Returns True when every item listed for the quotation has QTFLAG set. It compares the item
    ''' count with the sum of the 0/1 flags. With no result row, or after an exception, the function
    ''' value is never assigned and stays at the Boolean default False, which is why the warnings
    ''' above are disabled.
    ''' </summary>
    Private Function CheckResource(qtid As String) As Boolean
        Try
            Dim n As Integer

            Dim rDt2 As New DataTable
            Dim myQueryTotal As Integer = 0
            Dim objexec2 As New BelsaVik.Database.DbExecute
            n = 0

            strSQL = "select count(ql.acqitemid) as qty,sum(ql.qtflag) as quantity"
            strSQL &= " from lib_acqquotationlist ql,lib_acqquotation q"
            strSQL &= " where ql.qtid = q.qtid"
            strSQL &= " and ql.qtid=" & qtid
            rDt2 = objexec2.GetRows(strSQL)
            If rDt2.Rows.Count <> 0 And Not rDt2 Is Nothing Then
                n = CInt(rDt2.Rows(0)("qty").ToString)
                myQueryTotal = CInt(rDt2.Rows(0)("quantity").ToString)
                ' Example: 5 listed items with flags summing to 5 gives True; a sum of 4 means one
                ' item has not been quoted yet, so the result is False.
                If n = myQueryTotal Then
                    CheckResource = True
                Else
                    CheckResource = False
                End If
            End If
        Catch ex As Exception
            ' After the message the function still returns False, so callers treat a failed query
            ' as "not finished".
            MessageBox.Show($"06.{formID}.2.1" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
#Enable Warning BC42105 ' ฟังก์ชันบางฟังก์ชันไม่สิ้นสุดตั้งแต่จังหวะกลับ
#Enable Warning BC42106 ' ฟังก์ชันบางฟังก์ชันไม่สิ้นสุดตั้งแต่จังหวะกลับ
    ''' <summary>
    ''' Returns True when the quoted quantity for one bib record covers the item count and every
    ''' vendor the quotation was sent to has a response group. Response rows are grouped, so one
    ''' vendor with a single set of prices yields one row. Like CheckResource, it falls back to
    ''' False when there are no rows or an error occurs.
    ''' </summary>
    Private Function CheckQuantity(acqbibid As String) As Boolean
        Try
            Dim rDt As New DataTable
            Dim objexec3 As New BelsaVik.Database.DbExecute
            Dim x As Integer


            strSQL = "SELECT b.acqbibid,COUNT(r.acqitemid) AS qtyitem,"
            strSQL &= " b.title || ' / ' || b.author AS itemlist,b.isbn,"
            strSQL &= " r.discount,"
            strSQL &= " r.offer,"
            strSQL &= " r.price,"
            strSQL &= " r.priceuntil,"
            strSQL &= " SUM(r.quantity)   AS quantity,"
            strSQL &= " r.quodate,"
            strSQL &= " r.vdid,"
            strSQL &= " r.transfertime,"
            strSQL &= " r.qtid ,"
            strSQL &= " r.selectflag,"
            strSQL &= " NVL(v.VDNAMETH,v.VDNAMEENG) AS vdname"
            strSQL &= " FROM lib_acqresponse r,lib_acqitem i,lib_acqbib b,lib_acqvendor v"
            strSQL &= " WHERE r.qtid = " & _QTID
            strSQL &= " and b.acqbibid=" & acqbibid
            strSQL &= " AND r.acqitemid =i.acqitemid"
            strSQL &= " AND i.acqbibid  =b.acqbibid"
            strSQL &= " AND v.vdid      =r.vdid"
            strSQL &= " GROUP BY b.acqbibid,b.title || ' / ' || b.author,b.isbn,"
            strSQL &= " r.discount,"
            strSQL &= " r.offer,"
            strSQL &= " r.price,"
            strSQL &= " r.priceuntil,"
            strSQL &= " r.quodate,"
            strSQL &= " r.vdid,"
            strSQL &= " r.transfertime,"
            strSQL &= " r.qtid,"
            strSQL &= " r.selectflag,"
            strSQL &= " NVL(v.VDNAMETH, v.VDNAMEENG)"
            ' The sort order matters, because the loop below keeps only the qtyitem of the last
            ' row.
            strSQL &= " ORDER BY r.offer,qtyitem DESC,r.transfertime,r.priceuntil DESC,r.quodate"
            rDt = objexec3.GetRows(strSQL)
            Dim vdCount As Integer = 0
            strSQL = "select count(vdid) as vdid from lib_acqsendquo"
            strSQL &= " where qtid=" & _QTID
            ' vdCount is the number of vendors in lib_acqsendquo for this quotation. It must equal
            ' the number of grouped response rows.
            vdCount = CInt(objexec3.GetResult(strSQL))
            Dim i As Integer = 0
            Dim z As Integer = 0
            If rDt.Rows.Count <> 0 And Not rDt Is Nothing Then
                ' z is overwritten on each pass, while i accumulates the quantity of every row.
                For x = 0 To rDt.Rows.Count - 1
                    z = CInt(rDt.Rows(x)("qtyitem").ToString)
                    i += CInt(rDt.Rows(x)("quantity").ToString)
                Next
                ' Example: two vendors each answer for 3 items with quantities 2 and 1. Then i=3
                ' and z=3, and with vdCount=2 and 2 rows the result is True.
                If i >= z Then
                    If vdCount = rDt.Rows.Count Then
                        CheckQuantity = True
                    Else : CheckQuantity = False
                    End If
                Else : CheckQuantity = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"06.{formID}.3.1" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the vendor's pending items and stores the query result in rDt, which
    ''' Save_Response filters later. An empty or missing result just clears the grid.
    ''' </summary>
    Private Sub Load_Resource()
        Try
            Dim i As Integer = 0
            rDt = objQuotation.QueryQuotationResponse(_QTID, _VDID, False)
            If rDt Is Nothing OrElse rDt.Rows.Count = 0 Then
                dgvQuotationResource.Rows.Clear()
            Else

                dgvQuotationResource.Rows.Clear()

                With rDt
                    For i = 0 To .Rows.Count - 1
                        ' The first cell is the unchecked Colcheck box and the second is a 1-based
                        ' row number; the remaining cells come from the query columns in this
                        ' order.
                        dgvQuotationResource.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("ACQBIBID").ToString,
                                                      .Rows(i).Item("itemTitle").ToString, .Rows(i).Item("title").ToString,
                                                      .Rows(i).Item("author").ToString, .Rows(i).Item("isbn").ToString,
                                                      .Rows(i).Item("year").ToString, .Rows(i).Item("edition").ToString,
                                                      .Rows(i).Item("VDNAME").ToString, .Rows(i).Item("quantity").ToString, .Rows(i).Item("locationid").ToString)

                    Next

                    ' Checking the first row lets Save work without a click, because Save_Response
                    ' only processes checked rows.
                    dgvQuotationResource.Rows(0).Cells("Colcheck").Value = True
                End With
            End If

        Catch ex As Exception
            MessageBox.Show($"06.{formID}.1.1" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Filled from the selected row's Colquantity by dgvQuotationResource_SelectionChanged.
    ''' btnSave_Click uses it as the maximum quantity.
    ''' </summary>
    Private sumQTY As String = ""
    Private rDt As New DataTable
    ''' <summary>
    ''' The ids must be assigned before Load_Resource, because its query uses them.
    ''' </summary>
    Public Sub New(vdName As String, qtid As String, vdid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtVendorName.Text = vdName
        _VDID = vdid
        _QTID = qtid
        txtQuoNo.Select()
        Call Load_Resource()

    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and each failure exits early. Only when all of them pass,
    ''' and the user confirms, is Save_Response called.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        If txtQuoNo.Text = "" Then
            MessageBox.Show(getMessage("ระบุเลขที่ใบเสนอราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuoNo.Focus()
            Exit Sub
        End If
        ' Both dates are yyyyMMdd strings of fixed width, so string comparison orders them
        ' correctly. A quotation date later than the server date is rejected.
        If dtpQuoNo.Value.ToString("yyyyMMdd") > BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) Then
            MessageBox.Show(getMessage("เลือกวันที่ของใบเสนอราคาไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        If txtTransferTime.Text = "" And txtTransferTime.Enabled = True Then
            MessageBox.Show(getMessage("ระบุจำนวนวันที่ส่งสินค้า"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtTransferTime.Focus()
            Exit Sub
        ElseIf txtTransferTime.Text = "0" Then
            MessageBox.Show(getMessage("ระบุจำนวนวันที่ส่งสินค้าให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtTransferTime.Focus()
            Exit Sub
        End If
        If dtpQuoEnd.Value.ToString("yyyyMMdd") <= BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) Then
            MessageBox.Show(getMessage("เลือกวันที่สิ้นสุดการยืนราคาไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' If only one price is given, it is copied into the other, so a single price means no
        ' discount. Both empty still fails the next check.
        If txtNetPrice.Text = "" Then
            txtNetPrice.Text = txtPrice.Text
        End If
        If txtPrice.Text = "" Then
            txtPrice.Text = txtNetPrice.Text
        End If
        If txtPrice.Text = "" And txtNetPrice.Text = "" Then
            MessageBox.Show(getMessage("ระบุราคาเต็มหรือราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If txtNetPrice.Text = "" Then
                txtPrice.Focus()
            End If
            If txtNetPrice.Text = "" Then
                txtNetPrice.Focus()
            End If
            Exit Sub
        End If
        ' After this check both prices are above zero, so the division in Save_Response cannot be
        ' by zero.
        If CDbl(txtPrice.Text) <= 0 Or CDbl(txtNetPrice.Text) <= 0 Then
            MessageBox.Show(getMessage("ระบุราคามากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If CDbl(txtPrice.Text) <= 0 Then
                txtPrice.Select()
            End If
            If txtNetPrice.Text = "0" Then
                txtNetPrice.Select()
            End If
            Exit Sub
        End If
        ' The full price must be at least the net price, which keeps the derived discount
        ' percentage from going negative.
        If CDbl(txtPrice.Text) < CDbl(txtNetPrice.Text) Then
            MessageBox.Show(getMessage("ราคาเต็มน้อยกว่าราคาสุทธิ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPrice.Select()
            Exit Sub
        End If
        If txtQuantity.Text = "" Then
            MessageBox.Show(getMessage("ระบุจำนวน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuantity.Select()
            Exit Sub
        ElseIf IsNumeric(txtQuantity.Text) = False Then
            MessageBox.Show(getMessage("ระบุจำนวนไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuantity.Clear()
            txtQuantity.Select()
            Exit Sub
        ElseIf CInt(txtQuantity.Text) > CInt(sumQTY) Then
            MessageBox.Show(getMessage("ระบุจำนวนไม่เกิน {0}", sumQTY), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuantity.Clear()
            txtQuantity.Select()
            Exit Sub
        End If
        ' Because both prices are positive at this point, this effectively rejects a quantity of
        ' 0.
        If ((CDbl(txtPrice.Text) > 0) Or (CDbl(txtNetPrice.Text) > 0)) And
          CInt(txtQuantity.Text) = 0 Then
            MessageBox.Show(getMessage("ระบุจำนวนมากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuantity.Clear()
            txtQuantity.Select()
            Exit Sub
        End If

        If MessageBox.Show(getMessage("ต้องการบันทึกข้อมูลการเสนอราคาหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' The return value is not used; Save_Response shows its own success message and closes
            ' the form itself.
            If Save_Response() = True Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves only the first checked grid row per call. For each item of that bib record it inserts
    ''' one LIB_ACQRESPONSE row and flags the item in LIB_ACQQUOTATIONLIST, then removes the grid
    ''' row and updates the completion flags. It returns False on any exception without showing a
    ''' message.
    ''' </summary>
    Private Function Save_Response() As Boolean
        ' discount holds the full price without thousands separators; it is written into the PRICE
        ' column.
        Dim discount As String = Replace(txtPrice.Text, ",", "")
        Dim quantity As Integer = CInt(txtQuantity.Text)
        ' offer is the discount percentage. Example: price 1,250.00 and net 1,000.00 gives
        ' (1250-1000)/1250*100 = "20.00".
        Dim offer As String = ((CDbl(Replace(txtPrice.Text, ",", "")) - CDbl(Replace(txtNetPrice.Text, ",", ""))) / CDbl(Replace(txtPrice.Text, ",", "")) * 100).ToString("###0.00")
        Dim priceuntil As String = Replace(txtNetPrice.Text, ",", "")
        Dim enddate As String = Me.dtpQuoEnd.Value.ToString("yyyyMMdd")
        Dim transfertime As String = objClass.ReTextToInsert(txtTransferTime.Text)
        Dim quodate As String = Me.dtpQuoNo.Value.ToString("yyyyMMdd")
        Dim flag As Integer = 0
        Dim quono As String = objClass.ReTextToInsert(txtQuoNo.Text)
        Dim acqbibid As String = ""
        Dim objexec As New BelsaVik.Database.DbExecute
        Dim alist As New ArrayList()

        Try
            For i As Integer = 0 To (dgvQuotationResource.Rows.Count - 1)
                If CBool(dgvQuotationResource.Rows(i).Cells("Colcheck").Value) Then
                    Dim dt As New DataTable
                    alist = New ArrayList
                    Dim quantityBIB As Integer = 0
                    Dim searchLocation As String = ""
                    Dim sexp As String = "acqbibid = " & dgvQuotationResource.Rows(i).Cells("ColACQBIBID").Value.ToString & ""
                    Dim rows As DataRow() = rDt.Select(sexp)
                    acqbibid = dgvQuotationResource.Rows(i).Cells("ColACQBIBID").Value.ToString
                    ' Returns the item ids of this bib record for the quotation and vendor. If it
                    ' returns no rows, nothing is saved for this grid row and the loop moves on.
                    dt = objQuotation.QueryBIBnITEMQuotationResponse(_QTID, dgvQuotationResource.Rows(i).Cells("ColACQBIBID").Value.ToString, _VDID)
                    If dt.Rows.Count > 0 Then
                        quantityBIB = CInt(dt.Rows(0)("quantity").ToString)
                        For k As Integer = 0 To (dt.Rows.Count - 1)
                            alist.Add(dt.Rows(k)("acqitemid").ToString)
                        Next

                        Dim z As Integer = 0
                        For Each item As String In alist
                            ' The first `quantity` items get QUANTITY 1 and the rest get 0.
                            ' Example: with quantity 2 and three items, z=0 and z=1 insert 1, and
                            ' z=2 inserts 0.
                            If quantity <= z Then
                                ' Values are written by position: PRICE gets discount, QUANTITY
                                ' gets 0 or 1, DISCOUNT gets offer, OFFER gets priceuntil,
                                ' PRICEUNTIL gets enddate, and QUONO is the only quoted text
                                ' value.
                                strSQL = "INSERT INTO LIB_ACQRESPONSE (QTID, ACQITEMID, VDID,PRICE, QUANTITY, DISCOUNT, OFFER, " _
                                     & " PRICEUNTIL, TRANSFERTIME, QUODATE,SELECTFLAG,QUONO)"
                                strSQL &= " VALUES(" & _QTID & ""
                                strSQL &= "," & item.ToString
                                strSQL &= "," & _VDID
                                strSQL &= "," & NumericLiteral(discount)
                                strSQL &= ",0"
                                strSQL &= "," & offer
                                strSQL &= "," & NumericLiteral(priceuntil)
                                strSQL &= "," & enddate
                                strSQL &= "," & NumericLiteral(transfertime)
                                strSQL &= "," & quodate
                                strSQL &= "," & flag
                                strSQL &= ",'" & quono & "'"
                                strSQL &= ")"
                                objexec.Execute(strSQL)

                                ' Every item is flagged, whether or not it was given quantity 1;
                                ' this is the flag that CheckResource totals.
                                strSQL = "UPDATE LIB_ACQQUOTATIONLIST SET"
                                strSQL &= " QTFLAG=1"
                                strSQL &= " WHERE ACQITEMID = " & item.ToString
                                strSQL &= " and qtid=" & _QTID
                                objexec.Execute(strSQL)
                            Else
                                strSQL = "INSERT INTO LIB_ACQRESPONSE (QTID, ACQITEMID, VDID,PRICE, QUANTITY, DISCOUNT, OFFER, " _
                                     & " PRICEUNTIL, TRANSFERTIME, QUODATE,SELECTFLAG,QUONO)"
                                strSQL &= " VALUES(" & _QTID & ""
                                strSQL &= "," & item.ToString
                                strSQL &= "," & _VDID
                                strSQL &= "," & NumericLiteral(discount)
                                strSQL &= ",1"
                                strSQL &= "," & offer
                                strSQL &= "," & NumericLiteral(priceuntil)
                                strSQL &= "," & enddate
                                strSQL &= "," & NumericLiteral(transfertime)
                                strSQL &= "," & quodate
                                strSQL &= "," & flag
                                strSQL &= ",'" & quono & "'"
                                strSQL &= ")"
                                objexec.Execute(strSQL)

                                strSQL = "UPDATE LIB_ACQQUOTATIONLIST SET"
                                strSQL &= " QTFLAG=1"
                                strSQL &= " WHERE ACQITEMID = " & item.ToString
                                strSQL &= " and qtid=" & _QTID
                                objexec.Execute(strSQL)
                            End If

                            z += 1
                        Next

                        MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The row is removed before the checks, and row i is not read again in
                        ' this call.
                        dgvQuotationResource.Rows.RemoveAt(i)
                        ' Once all listed items are flagged, this vendor's entry in LIB_ACQSENDQUO
                        ' is marked as answered.
                        If CheckResource(_QTID) = True Then 'update QTFLAG ตารางส่วนการ
                            strSQL = "update LIB_ACQSENDQUO set qtflag=1"
                            strSQL &= " where qtid=" & _QTID
                            strSQL &= " and vdid=" & _VDID
                            objexec.Execute(strSQL)
                        End If
                        ' The whole quotation is marked only when all items are flagged and this
                        ' bib record's quantities and vendor responses are complete.
                        If CheckResource(_QTID) = True AndAlso CheckQuantity(acqbibid) = True Then 'update QTFLAG ตารางเสนอราคา
                            strSQL = "update LIB_ACQQUOTATION set qtflag=1"
                            strSQL &= " where qtid=" & _QTID
                            objexec.Execute(strSQL)
                        End If

                        ' When this bib record's quantity is covered, each of its items gets
                        ' processid 404.
                        If CheckQuantity(acqbibid) = True Then
                            For Each item As String In alist
                                strSQL = "update lib_acqitem set processid=404"
                                strSQL &= " where acqitemid=" & item.ToString
                                objexec.Execute(strSQL)
                            Next
                        End If

                        ' When the grid becomes empty, the loop ends and falls through to the
                        ' close logic below. Otherwise the next row is preselected and the price
                        ' boxes are cleared for new input.
                        If dgvQuotationResource.Rows.Count = 0 Then
                            Exit For
                        Else
                            dgvQuotationResource.Rows(0).Cells("Colcheck").Value = True
                            txtPrice.Clear()
                            txtPrice.Select()
                            txtNetPrice.Clear()
                            txtDiscount.Clear()
                        End If

                        Save_Response = True

                        ' Leaving here still runs Finally, which closes the connection. The form
                        ' stays open for the next row.
                        Exit Function
                    End If
                End If
            Next
            ' Reached when no checked row produced items, or when the last row was just saved.
            ' Only the empty-grid case closes the form with OK.
            If dgvQuotationResource.RowCount = 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
            Save_Response = True
        Catch ex As Exception
            ' The error is swallowed, so statements already executed before the failure remain
            ' applied.
            Save_Response = False
        Finally
            objexec.CloseConn()
        End Try
    End Function

    ''' <summary>
    ''' Parses the value with the current culture and writes it with the invariant culture, so the
    ''' SQL always uses "." as the decimal separator. Non-numeric text throws, and Save_Response's
    ''' Catch handles that.
    ''' </summary>
    Private Shared Function NumericLiteral(value As String) As String
        Return CDec(value).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Normalises the net price to #,##0.00 and shows the derived discount percentage. An empty box
    ''' takes the full price.
    ''' </summary>
    Private Sub txtNetPrice_Leave(sender As Object, e As EventArgs) Handles txtNetPrice.Leave
        Try
            If txtNetPrice.TextLength <> 0 Then
                txtNetPrice.Text = objClass.ReTextToInsert(txtNetPrice.Text)
                If IsNumeric(txtNetPrice.Text) Then
                    txtNetPrice.Text = CDbl(txtNetPrice.Text).ToString("#,##0.00")

                    ' Same formula as offer in Save_Response. If txtPrice is empty, CDbl throws
                    ' and the empty Catch leaves txtDiscount unchanged.
                    Dim y As String = ((CDbl(Replace(txtPrice.Text, ",", "")) - CDbl(Replace(txtNetPrice.Text, ",", ""))) / CDbl(Replace(txtPrice.Text, ",", "")) * 100).ToString("###0.00")

                    txtDiscount.Text = y
                Else
                    MessageBox.Show("ระบุราคาเป็นตัวเลข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtNetPrice.Clear()
                    ' The Select is queued to run after the current Leave processing finishes, so
                    ' focus returns to the cleared box.
                    BeginInvoke(New MethodInvoker(AddressOf txtNetPrice.Select))
                    Exit Sub
                End If

            Else
                ' Copying the full price means a zero discount. txtDiscount is not recalculated in
                ' this branch.
                txtNetPrice.Text = txtPrice.Text
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' When no current row exists, for example right after the grid is cleared, the exception is
    ''' ignored and sumQTY keeps its previous value.
    ''' </summary>
    Private Sub dgvQuotationResource_SelectionChanged(sender As Object, e As EventArgs) Handles dgvQuotationResource.SelectionChanged
        Try
            sumQTY = dgvQuotationResource.CurrentRow.Cells("Colquantity").Value.ToString
            txtQuantity.Text = sumQTY
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Makes the check boxes behave as single selection: all are cleared first, so the Else branch
    ''' always runs and leaves only the current row checked.
    ''' </summary>
    Private Sub dgvQuotationResource_Click(sender As Object, e As EventArgs) Handles dgvQuotationResource.Click
        If dgvQuotationResource.RowCount > 0 Then
            For i As Integer = 0 To (dgvQuotationResource.RowCount - 1)
                dgvQuotationResource.Rows(i).Cells("Colcheck").Value = False
            Next
            If CBool(dgvQuotationResource.CurrentRow.Cells("Colcheck").Value) Then
                dgvQuotationResource.CurrentRow.Cells("Colcheck").Value = False
            Else : dgvQuotationResource.CurrentRow.Cells("Colcheck").Value = True
            End If
        End If
    End Sub

    Private Sub txtDiscount_Leave(sender As Object, e As EventArgs) Handles txtDiscount.Leave
    End Sub
    ''' <summary>
    ''' Reformats a numeric full price as #,##0.00. An empty box becomes "0.00", which btnSave_Click
    ''' then rejects as not above 0.
    ''' </summary>
    Private Sub txtPrice_Leave(sender As Object, e As EventArgs) Handles txtPrice.Leave
        Try
            If txtPrice.TextLength <> 0 Then
                txtPrice.Text = objClass.ReTextToInsert(txtPrice.Text)
                If IsNumeric(txtPrice.Text) Then
                    txtPrice.Text = CDbl(txtPrice.Text).ToString("#,##0.00")
                Else
                    MessageBox.Show("ระบุราคาเป็นตัวเลข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPrice.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtPrice.Select))
                    Exit Sub
                End If
            Else
                txtPrice.Text = "0.00"
            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Allows control characters (including backspace), comma, period, digits and 127. Setting
    ''' Handled suppresses every other key.
    ''' </summary>
    Private Sub txtPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 44 : Exit Sub
            Case 46 : Exit Sub
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtNetPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNetPrice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 44 : Exit Sub
            Case 46 : Exit Sub
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same filter as the price boxes but without comma and period, so only whole numbers can be
    ''' typed.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQuantity.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtTransferTime_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTransferTime.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

End Class
