' Edits one vendor's quotation response for one bibliographic record inside a quotation. The
' constructor stores the quotation, vendor and record ids and calls Load_Resource, which fills the
' controls from the saved response and collects the item ids the response covers into List.
' btnSave_Click checks the inputs, then Update_Response writes the same price, quantity, discount
' and dates to every item in List in one Oracle transaction. The Leave and KeyPress handlers limit
' what can be typed and reformat prices, and the net-price handler keeps the discount box in step.
Imports System.Linq
Public Class FrmResponseEdit
    ''' <summary>
    ''' Used as the second part of the numbered error codes shown in the exception message boxes.
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmResponseEdit

    Dim objQuotation As New Quotation
    Dim objClass As New AcqClass
    Dim objResource As New Resource

    Dim strSQL As String = ""
    Private _VDID As String = ""
    Private _QTID As String = ""
    Private _ACQBIBID As String = ""
    ''' <summary>
    ''' Item ids filled by Load_Resource and read by Update_Response, which runs one UPDATE per
    ''' entry; if it stays empty, saving changes nothing.
    ''' </summary>
    Dim List As New ArrayList
    Private _Item As String = ""
    ''' <summary>
    ''' Holds the integer passed to the constructor as text; btnSave_Click converts it back with
    ''' CInt and uses it as the upper limit for the quantity.
    ''' </summary>
    Private sumQTY As String = ""
    Dim rDt As New DataTable
    ''' <summary>
    ''' The ids must be stored before Load_Resource runs, because its SQL is built from them.
    ''' </summary>
    Public Sub New(ByVal vdName As String, ByVal qtid As String, ByVal vdid As String, ByVal acqbibid As String, ByVal _sumqty As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.txtVendorName.Text = vdName

        _VDID = vdid
        _QTID = qtid
        _ACQBIBID = acqbibid
        Me.txtQuoNo.Select()
        sumQTY = _sumqty
        Load_Resource()

    End Sub
    ''' <summary>
    ''' Reads the saved response and fills the form. Any error shows a message coded 06.formID.1.1
    ''' and leaves the controls as they were.
    ''' </summary>
    Private Sub Load_Resource()
        Try
            Dim dt As New DataTable
            Dim dtTag05 As New DataTable
            Dim db As New BelsaVik.Database.DbExecute


            ' Starts with an empty list so the item ids come only from this load.
            List = New ArrayList


            ' Groups by the record and by every response column, so qty counts the items that
            ' share one identical set of response values; items with different saved values give
            ' separate rows.
            strSQL = "SELECT b.acqbibid,count(r.acqitemid) as qty, b.title ||' / ' || b.author AS LISTS"


            strSQL += " , r.PRICE,r.QUANTITY,r.DISCOUNT,r.OFFER"
            strSQL += " , r.PRICEUNTIL,r.TRANSFERTIME,r.QUODATE"
            strSQL += " , r.SELECTFLAG, r.EXPIRECOMMENT, r.EXPIREDATE, r.QUONO"

            strSQL += " FROM lib_acqbib b,lib_acqitem i,lib_acqresponse r"

            strSQL += " WHERE r.qtid = " + _QTID
            strSQL += " and r.vdid=" + _VDID
            strSQL += " AND b.acqbibid =" + _ACQBIBID
            strSQL += " AND b.acqbibid =i.acqbibid"
            strSQL += " and r.acqitemid=i.acqitemid"

            strSQL += " group by  b.acqbibid,b.title ||' / '|| b.author"

            strSQL += " , r.PRICE,r.QUANTITY,r.DISCOUNT,r.OFFER"
            strSQL += " ,r.PRICEUNTIL,r.TRANSFERTIME,r.QUODATE"
            strSQL += " ,r.SELECTFLAG, r.EXPIRECOMMENT, r.EXPIREDATE, r.QUONO"

            dt = db.GetRows(strSQL)

            ' When several rows come back, each one overwrites the controls, so the last row's
            ' values are shown.
            For j = 0 To dt.Rows.Count - 1

                lblTitleAuthor.Text = dt.Rows(j)("lists").ToString

                txtQuoNo.Text = dt.Rows(j)("QUONO").ToString

                Me.dtpQuoNo.Value = BelsaVik.Dates.DateTime.Format(dt.Rows(j)("QUODATE").ToString, "/")

                Me.txtTransferTime.Text = dt.Rows(j)("TRANSFERTIME").ToString

                Me.dtpQuoEnd.Value = BelsaVik.Dates.DateTime.Format(dt.Rows(j)("PRICEUNTIL").ToString, "/")

                Me.txtPrice.Text = CDbl(dt.Rows(j)("PRICE").ToString).ToString("#,##0.00")
                ' Net price is price less the discount percentage, for example 1,000.00 with
                ' discount 10 gives 1000 - 1000*10/100 = 900.00.
                Me.txtNetPrice.Text = CDbl(CDbl(dt.Rows(j)("PRICE").ToString).ToString("#,##0.00") - CDbl(dt.Rows(j)("PRICE").ToString).ToString("#,##0.00") * CDbl(dt.Rows(j)("DISCOUNT").ToString).ToString("#,##0.00") / 100).ToString("#,##0.00")
                Me.txtQuantity.Text = dt.Rows(j)("qty").ToString
                Me.txtDiscount.Text = CDbl(dt.Rows(j)("DISCOUNT").ToString).ToString("#,##0.00")

                ' This item-id query does not depend on j, so it runs again for each row and adds
                ' its ids again.
                dtTag05 = objQuotation.QueryBIBnITEMQuotationResponse(_QTID, _ACQBIBID, _VDID)
                For i = 0 To dtTag05.Rows.Count - 1
                    List.Add(dtTag05.Rows(i)("acqitemid").ToString)
                Next


            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure. Only when all pass and the user
    ''' confirms does it save, and it closes with DialogResult OK only if Update_Response returns
    ''' True.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        If txtQuoNo.Text = "" Then
            MessageBox.Show(getMessage("ระบุเลขที่ใบเสนอราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuoNo.Focus()
            Exit Sub
        End If

        ' Both dates are in yyyyMMdd form, where text order matches date order. The quotation date
        ' may be today or earlier, but not later.
        If dtpQuoNo.Value.ToString("yyyyMMdd") > BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) Then
            MessageBox.Show(getMessage("เลือกวันที่ของใบเสนอราคาไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' The transfer time is required only while its box is enabled.
        If txtTransferTime.Text = "" And txtTransferTime.Enabled Then
            MessageBox.Show(getMessage("ระบุจำนวนวันที่ส่งสินค้า"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtTransferTime.Focus()
            Exit Sub
        End If
        ' The price-valid-until date must be strictly after today's server date.
        If dtpQuoEnd.Value.ToString("yyyyMMdd") <= BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) Then
            MessageBox.Show(getMessage("เลือกวันที่สิ้นสุดการยืนราคาไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' If only one of the two prices is filled in, the other copies it, which means a discount
        ' of zero.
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

        ' This runs only after at least one price box has text, and the copying above fills in the
        ' other.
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


        If txtQuantity.Text = "" Then
            MessageBox.Show(getMessage("ระบุจำนวน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuantity.Select()
            Exit Sub
        End If
        If Not IsNumeric(txtQuantity.Text) Then
            MessageBox.Show(getMessage("ระบุจำนวนไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuantity.Clear()
            txtQuantity.Select()
            Exit Sub
        End If
        ' The quantity cannot be more than the total passed to the constructor, for example at
        ' most 5 when 5 was passed.
        If CInt(txtQuantity.Text) > CInt(sumQTY) Then

            MessageBox.Show(getMessage("ระบุจำนวนไม่เกิน {0}", sumQTY), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuantity.Clear()
            txtQuantity.Select()
            Exit Sub
        End If

        ' Prices are already known to be above zero here, so in effect this rejects a quantity of
        ' zero.
        If (CDbl(txtPrice.Text) > 0 Or CDbl(txtNetPrice.Text) > 0) And CInt(txtQuantity.Text) = 0 Then
            MessageBox.Show(getMessage("ระบุจำนวนมากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtQuantity.Clear()
            txtQuantity.Select()
            Exit Sub
        End If


        If MessageBox.Show(getMessage("ต้องการบันทึกข้อมูลการเสนอราคาหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If Update_Response() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the form's values to the response row of every item in List, inside one transaction.
    ''' It returns True only after a commit; an error rolls back and shows code 06.formID.2.1. If
    ''' the connection does not open, it reaches the end without Return and gives the Boolean
    ''' default, False.
    ''' </summary>
    Private Function Update_Response() As Boolean
        Dim price As String
        price = Replace(txtPrice.Text, ",", "")

        Dim qty As Integer
        qty = CInt(txtQuantity.Text)

        ' The discount percentage is worked out again from the two prices with the commas removed.
        ' For example, 1,250.00 and 1,000.00 give (1250-1000)/1250*100 = 20.00.
        Dim discount As String = ((CDbl(Replace(txtPrice.Text, ",", "")) - CDbl(Replace(txtNetPrice.Text, ",", ""))) / CDbl(Replace(txtPrice.Text, ",", "")) * 100).ToString("###0.00")

        Dim netPrice As String = Replace(txtNetPrice.Text, ",", "")

        Dim PriceUntil As String = Me.dtpQuoEnd.Value.ToString("yyyyMMdd")
        Dim transfer As String = objClass.ReTextToInsert(Me.txtTransferTime.Text)
        Dim quodate As String = Me.dtpQuoNo.Value.ToString("yyyyMMdd")
        Dim SelectFlag As Integer = 0
        Dim quono As String = objClass.ReTextToInsert(Me.txtQuoNo.Text)
        Dim db As New BelsaVik.Database.DbExecute

        With db
            Dim connOracle As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            If .OpenConn(connOracle) Then
                Dim cmOralce As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand()
                Dim tn As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction()

                cmOralce.Transaction = tn
                ' Parameters are matched by their :p_ names and not by the order they are added
                ' in.
                cmOralce.BindByName = True
                Try
                    For Each itm As String In List
                        strSQL = "update lib_acqresponse set"
                        strSQL += " PRICE=:p_price"
                        strSQL += " , QUANTITY=:p_quantity"
                        strSQL += " , DISCOUNT=:p_discount"
                        strSQL += " , OFFER=:p_offer"
                        strSQL += " , PRICEUNTIL=:p_priceuntil"
                        strSQL += " , TRANSFERTIME=:p_transfertime"
                        strSQL += " , QUODATE=:p_quodate"
                        strSQL += " , QUONO=:p_quono"

                        strSQL += " where acqitemid =:p_acqitemid"
                        strSQL += " and vdid=:p_vdid"
                        strSQL += " and qtid=:p_qtid"

                        cmOralce.CommandText = strSQL
                        ' Clearing the parameters each time stops the previous item's values from
                        ' being added to the same command again.
                        cmOralce.Parameters.Clear()
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_price", CDbl(price)))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_quantity", CObj(qty)))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_discount", CDbl(discount)))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_offer", CDbl(netPrice)))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_priceuntil", PriceUntil))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_transfertime", transfer))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_quodate", quodate))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_quono", quono))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_acqitemid", itm.ToString()))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_vdid", _VDID))
                        cmOralce.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p_qtid", _QTID))
                        cmOralce.ExecuteNonQuery()
                    Next

                    tn.Commit()
                    .CloseConn(connOracle)

                    Return True
                Catch ex As Exception
                    tn.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Finally
                    .CloseConn(connOracle)
                End Try
            End If


        End With
    End Function

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Catch is empty, so any conversion error here is ignored. One case is an empty price box,
    ''' which makes the discount calculation fail after the net price has already been reformatted.
    ''' </summary>
    Private Sub txtNetPrice_Leave(sender As Object, e As System.EventArgs) Handles txtNetPrice.Leave
        Try
            If txtNetPrice.TextLength <> 0 Then

                txtNetPrice.Text = objClass.ReTextToInsert(txtNetPrice.Text)
                If IsNumeric(txtNetPrice.Text) Then
                    txtNetPrice.Text = CDbl(txtNetPrice.Text).ToString("#,##0.00")

                    ' Recomputes the discount from the current price and net price, using the same
                    ' formula as Update_Response.
                    Dim discount As String = ((CDbl(Replace(txtPrice.Text, ",", "")) - CDbl(Replace(txtNetPrice.Text, ",", ""))) / CDbl(Replace(txtPrice.Text, ",", "")) * 100).ToString("###0.00")

                    txtDiscount.Text = discount
                Else
                    MessageBox.Show(getMessage("ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    txtNetPrice.Clear()
                    ' BeginInvoke puts the focus back on the box after the Leave event has
                    ' finished.
                    BeginInvoke(New MethodInvoker(AddressOf txtNetPrice.Select))

                    Exit Sub
                End If
            Else
                ' An empty net price takes the price's text, so the two boxes stay in agreement.
                txtNetPrice.Text = txtPrice.Text

            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtDiscount_Leave(sender As Object, e As System.EventArgs) Handles txtDiscount.Leave
    End Sub
    ''' <summary>
    ''' Cleans and reformats the price with thousands separators when the focus leaves. An empty box
    ''' becomes 0.00, which btnSave_Click then rejects as not above zero. The discount box is not
    ''' updated here.
    ''' </summary>
    Private Sub txtPrice_Leave(sender As Object, e As System.EventArgs) Handles txtPrice.Leave
        Try
            If txtPrice.TextLength <> 0 Then

                txtPrice.Text = objClass.ReTextToInsert(txtPrice.Text)
                If IsNumeric(txtPrice.Text) Then
                    txtPrice.Text = CDbl(txtPrice.Text).ToString("#,##0.00")

                Else
                    MessageBox.Show(getMessage("ระบุราคาเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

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
    ''' Only typed keys are filtered. The minus sign is not in the allowed set, so a negative value
    ''' cannot be typed.
    ''' </summary>
    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPrice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127 'control keys,comma,period,0-9,delete
            Case Else
                e.Handled = True
                Exit Sub
        End Select

    End Sub
    Private Sub txtNetPrice_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNetPrice.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127 'control keys,comma,period,0-9,delete
            Case Else
                e.Handled = True
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' Unlike the price boxes, comma and period are not allowed here, so only whole numbers can be
    ''' typed for CInt to read.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtQuantity.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 48 To 57, 127 'control keys,0-9,delete
            Case Else
                e.Handled = True
                Exit Sub
        End Select
    End Sub
End Class
