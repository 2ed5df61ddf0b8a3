' Scans the items of a delivery request and, once every item has been scanned, records the whole
' request as in transit. A request code is looked up, and ShowRequest fills the item grid, the
' item key list reqitemLst and the shared fields requestid, _requestcode, userid and reqdata. Each
' barcode scan is checked against reqitemLst and then ticked in the grid by SetInTransit. When
' every grid row is ticked, TransitItem posts all rows with reqdata through UpdateRequest and a
' row is added to the in-transit grid. Scanning depends on ShowRequest having run first, because
' reqitemLst is created only there.
Imports System.Threading

Public Class FrmCirRDTransit
    Const formid As Integer = 58
    Dim requestid As String
    Dim completestate As Boolean = False
    Dim rqcurrentprocess As Integer
    Dim userid As String
    ''' <summary>
    ''' Request code of the loaded request; ShowRequest overwrites it with the code read from the
    ''' data, and SetInTransit treats a non-empty value as the signal to close the form with OK.
    ''' </summary>
    Dim _requestcode As String
    Dim reqdata As NDDRequestData = New NDDRequestData()
    ''' <summary>
    ''' Lookup keys of the request's items, built in the same order and with the same key rule as
    ''' the grid's Colitemid column, so a key found here has a matching grid row.
    ''' </summary>
    Dim reqitemLst As List(Of String)

    ''' <summary>
    ''' A non-empty code fills the text box and _requestcode so a caller can open the form already
    ''' aimed at one request.
    ''' </summary>
    Public Sub New(Optional ByVal Requestcode As String = "")
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Requestcode <> "" Then
            _requestcode = Requestcode
            txtrequestcode.Text = Requestcode
        End If
        txtrequestcode.Select()
    End Sub

    ''' <summary>
    ''' Re-runs the search when a request code is held; otherwise it hides the item panel and
    ''' returns focus to the code box.
    ''' </summary>
    Public Overrides Sub Refresh()
        If _requestcode <> "" Then
            btnSearchRequestcode_Click(btnSearchRequestcode, New EventArgs())
        Else
            pnlRequestitem.Visible = False
            txtrequestcode.Select()
        End If
    End Sub

    ''' <summary>
    ''' Wipes every label, the item grid and the shared request fields; the search calls this before
    ''' each load so nothing from a previous request remains.
    ''' </summary>
    Private Sub btnclear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclear.Click
        txtrequestcode.Text = ""
        _requestcode = ""
        lbresult.Text = ""
        requestid = ""
        lbrequestcode.Text = ""
        lbRequestdate.Text = ""
        lbpayment.Text = ""
        lbpointname.Text = ""
        lbdeliverytime.Text = ""
        lbcurrentprocess.Text = ""
        lbpatroncode.Text = ""
        lbpatronname.Text = ""
        txtbarcode.Text = ""
        dgvItem.Rows.Clear()
        lbitemresult.Text = ""
        lbStatus.Text = ""
        userid = ""
    End Sub

    Private Sub txtrequestcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrequestcode.KeyDown
        If txtrequestcode.Text.Trim <> "" AndAlso e.KeyCode = Keys.Enter Then
            btnSearchRequestcode_Click(btnSearchRequestcode, New EventArgs())
        End If
    End Sub

    Private Sub btnSearchRequestcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchRequestcode.Click
        If txtrequestcode.Text.Trim() <> "" Then
            ' The code is copied before btnclear_Click empties the text box; without this copy the
            ' lookup would get an empty string.
            Dim reqcode As String = txtrequestcode.Text

            btnclear_Click(btnclear, New EventArgs())
            ' An empty id means no request matches the code, so the panel is hidden and nothing is
            ' loaded.
            Dim reqid As String = ResourceDelivery.Getrequestid(reqcode)
            If reqid = "" Then
                lbresult.Text = "ไม่พบ Request code ที่ระบุ"
                pnlRequestitem.Visible = False
                Exit Sub
            End If
            pnlRequestitem.Visible = True
            ShowRequest(reqid)
        End If
    End Sub

    Private Sub txtbarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbarcode.KeyDown
        If txtbarcode.Text.Trim <> "" AndAlso e.KeyCode = Keys.Enter Then
            btnSearchBarcode_Click(btnSearchBarcode, New EventArgs())
        End If
    End Sub

    Private Sub btnSearchBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchBarcode.Click
        If txtbarcode.Text.Trim() = "" Then
            Exit Sub
        End If

        lbitemresult.Text = ""
        Dim itemid As String
        ' The pattern is not anchored, so any text containing "j" plus eight digits matches after
        ' lowercasing; "J12345678" becomes "j12345678". Such codes are used directly as keys and
        ' skip GetItemID and the checkout check.
        If System.Text.RegularExpressions.Regex.IsMatch(txtbarcode.Text.ToLower(), "j[0-9]{8}") Then
            If Not reqitemLst.Contains(txtbarcode.Text.ToLower()) Then
                lbitemresult.Text = String.Format("{0} not in this request.", txtbarcode.Text)
                txtbarcode.SelectAll()
                Exit Sub
            End If
            itemid = txtbarcode.Text.ToLower()
        Else
            ' Ordinary barcodes are turned into an item id, which must then appear in reqitemLst.
            itemid = CirItem.GetItemID(txtbarcode.Text)
            If itemid = "" Then
                lbitemresult.Text = String.Format("Item barcode {0} not found", txtbarcode.Text)
                txtbarcode.SelectAll()
                Exit Sub
            End If
            If Not reqitemLst.Contains(itemid) Then
                lbitemresult.Text = String.Format("Item barcode {0} not in this request.", txtbarcode.Text)
                txtbarcode.SelectAll()
                Exit Sub
            End If

            ' Items must be checked out before transit; when they are not, the checkout form
            ' opens, and on OK the request is reloaded from _requestcode so the grid shows the new
            ' cirid values.
            If Not IsCheckout() Then
                MessageBox.Show("โปรดยืมทรัพยากร ก่อนบันทึกข้อมูลการจัดส่ง")

                'Do Checkout
                Dim frm As FrmCirRDCheckout = New FrmCirRDCheckout(requestid, userid)
                If frm.ShowDialog() = DialogResult.OK Then
                    txtrequestcode.Text = _requestcode
                    btnSearchRequestcode_Click(btnSearchRequestcode, New EventArgs())
                End If
                Exit Sub
            End If
        End If

        ' On success the box is cleared for the next scan; on failure the text stays selected so
        ' it can be retyped.
        Dim isset As Boolean = SetInTransit(itemid)
        If isset Then
            txtbarcode.Text = ""
            txtbarcode.Select()
        Else
            txtbarcode.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Counts rows whose request type is "1" and whose cirid is empty. For example, three rows with
    ''' one type-"1" row lacking a cirid give a count of 1, so the result is False.
    ''' </summary>
    Private Function IsCheckout() As Boolean
        Dim ischeckoutcount As Integer = 0
        ' EndEdit commits any pending cell edit so the loop reads the values that are actually
        ' stored.
        dgvItem.EndEdit()
        For Each drow As DataGridViewRow In dgvItem.Rows
            If drow.Cells("colrequesttypeid").Value.ToString() = "1" AndAlso drow.Cells("colcirid").Value.ToString() = "" Then
                ischeckoutcount += 1
            End If
        Next
        dgvItem.Refresh()

        Return ischeckoutcount = 0
    End Function

    ''' <summary>
    ''' Ticks the first row whose key equals itemid; scanning the same item again only re-ticks it,
    ''' so it is never counted twice.
    ''' </summary>
    Private Function SetInTransit(ByVal itemid As String) As Boolean
        dgvItem.EndEdit()
        For Each drow As DataGridViewRow In dgvItem.Rows
            If drow.Cells("Colitemid").Value.ToString() = itemid Then
                drow.Cells("colstatus").Value = My.Resources.Complete16
                drow.Cells("colcheck").Value = True
                Exit For
            End If
        Next
        dgvItem.Refresh()

        ' Only when every row is ticked does the request get posted; a partial scan returns True
        ' without posting anything.
        Dim isCharge As Boolean = True
        For Each drow As DataGridViewRow In dgvItem.Rows
            If Not CBool(drow.Cells("colcheck").Value) Then
                isCharge = False
                Exit For
            End If
        Next

        If isCharge Then
            ' A failed post returns False and leaves the rows ticked, so a later scan triggers the
            ' post again.
            If Not TransitItem() Then
                Return False
            End If

            dgvIntransit.EndEdit()
            dgvIntransit.Rows.Add(True, My.Resources.Complete16, _requestcode, lbpointname.Text, lbpointname.Tag)
            ' The tab caption shows how many requests have been moved to transit in this session.
            TabPage2.Text = String.Format("Intransit ({0})", dgvIntransit.Rows.Count)
            ' update last status label
            lbStatus.Text = txtbarcode.Text.Trim() & " In Transit. "


            Dim currentprocessrefid, currentprocessname As String
            ' The label is refreshed only if the process lookup succeeds; otherwise it keeps its
            ' old text.
            If ResourceDelivery.GetCurrentProcess(requestid, currentprocessrefid, currentprocessname) Then
                lbcurrentprocess.Text = currentprocessname
            End If


            ' Setting DialogResult closes the form when it is shown modally, returning OK to the
            ' caller.
            If _requestcode <> "" Then
                MessageBox.Show("Transit complete")
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns False when there is no data, when the delivery type is not "2" or when reading
    ''' fails. Otherwise it fills the labels and reqdata, sets whether scanning is enabled from the
    ''' current process, loads the items and returns True.
    ''' </summary>
    Function ShowRequest(ByVal _requestid As String) As Boolean
        requestid = _requestid
        Dim delivery As ResourceDelivery = New ResourceDelivery(_requestid)
        'Request
        Dim dt As DataTable = New DataTable()
        ' The list is recreated for each load, so keys from an earlier request cannot match.
        reqitemLst = New List(Of String)()
        Try
            dt = delivery.GetRequestDetails()

            'Show request if request exists
            If IsNothing(dt) OrElse dt.Rows.Count = 0 Then
                Return False
            End If

            ' The code box is emptied once the request is found; the loaded code stays in
            ' _requestcode and lbrequestcode.
            txtrequestcode.Text = ""
            With dt.Rows(0)
                ' Only delivery type "2" is handled here; other types show the type name and stop
                ' before any label is filled.
                If (.Item("ddtypeid").ToString() <> "2") Then
                    MessageBox.Show(String.Format("รายการร้องขอนี้ เป็นการร้องขอรูปแบบ{0} ไม่ต้องจัดส่งจากการทำงานส่วนนี้", ResourceDelivery.GetDDtypename(.Item("ddtypeid").ToString())))
                    txtrequestcode.SelectAll()
                    Return False
                End If

                lbrequestcode.Text = .Item("requestcode").ToString()
                _requestcode = .Item("requestcode").ToString
                ' The date and time are formatted separately with the UI culture, giving text such
                ' as "05 Mar 2024" followed by the long time.
                lbRequestdate.Text = CDate(BelsaVik.Dates.DateTime.to_ShortDate(.Item("requestdate").ToString())).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture) + " " + BelsaVik.Dates.DateTime.to_LongTime(.Item("requesttime").ToString())

                ' Payment status values other than "0", "1" or "2" leave the label empty, as
                ' btnclear_Click left it.
                Select Case .Item("paymentstatus").ToString()
                    Case "0"
                        lbpayment.Text = "ค้างชำระ"
                    Case "1"
                        lbpayment.Text = "Received Pay slip"
                    Case "2"
                        lbpayment.Text = "ชำระแล้ว"
                End Select

                lbpointname.Text = .Item("POINTNAME").ToString
                lbpointname.Tag = .Item("POINTID").ToString
                ' An empty delivery date leaves the label blank instead of passing an empty string
                ' to the date conversion.
                lbdeliverytime.Text = If(.Item("pointdelvdate").ToString() = "", "", CDate(BelsaVik.Dates.DateTime.to_ShortDate(.Item("pointdelvdate").ToString())).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture) + " " + BelsaVik.Dates.DateTime.to_LongTime(.Item("pointdelvtime").ToString()))
                ' A non-numeric process value makes CInt throw, which the Catch below turns into a
                ' reset form showing the error text.
                rqcurrentprocess = CInt(.Item("rqcurrentprocess").ToString)
                lbcurrentprocess.Text = .Item("reqprocess").ToString

                lbpatroncode.Text = CirPatron.GetpatronCode(.Item("userid").ToString())
                lbpatronname.Text = CirPatron.getName(.Item("userid").ToString())
                userid = .Item("userid").ToString
                ' reqdata is rebuilt from the row so TransitItem sends this request's address,
                ' point and payment fields with the item update.
                reqdata = New NDDRequestData()
                reqdata.ADDRESS = .Item("address").ToString
                reqdata.DISTRICTID = .Item("districtid").ToString
                reqdata.PROVINCEID = .Item("PROVINCEID").ToString
                reqdata.POSTCODE = .Item("POSTCODE").ToString
                reqdata.LOGISTICCOMPID = .Item("LOGISTICCOMPID").ToString
                reqdata.TRACKINGCODE = .Item("TRACKINGCODE").ToString
                reqdata.SENDFILEEMAIL = .Item("SENDFILEEMAIL").ToString
                reqdata.DOWNLOADLINK = .Item("DOWNLOADLINK").ToString
                reqdata.PAYMENTNOTE = .Item("PAYMENTNOTE").ToString
                reqdata.PAYMENTEVIDENCEPATH = .Item("PAYMENTEVIDENCEPATH").ToString
                reqdata.OFFICERNOTE = .Item("OFFICERNOTE").ToString

                reqdata.POINTID = .Item("POINTID").ToString
                reqdata.POINTNAME = .Item("POINTNAME").ToString
                reqdata.POINTDELVDATE = .Item("POINTDELVDATE").ToString
                reqdata.POINTDELVTIME = .Item("POINTDELVTIME").ToString
                reqdata.REQUESTID = _requestid
            End With
        Catch ex As Exception
            ' On any failure the process is reset to 0 and scanning is disabled, so a half-loaded
            ' request cannot be posted.
            rqcurrentprocess = 0
            reqdata = New NDDRequestData()
            pnlRequestitem.Visible = False
            txtbarcode.Enabled = False
            lbresult.Text = ex.Message
            Return False
        End Try

        ' Only process 4 enables scanning; every other value hides the panel and explains why.
        Select Case rqcurrentprocess
            Case 4
                pnlRequestitem.Visible = True
                txtbarcode.Enabled = True
            Case 1, 5
                pnlRequestitem.Visible = False
                txtbarcode.Enabled = False
                lbresult.Text = "Request must be received before transit"
            Case 6, 12
                pnlRequestitem.Visible = False
                txtbarcode.Enabled = False
                lbresult.Text = "Already In transit"
            Case 7
                pnlRequestitem.Visible = False
                txtbarcode.Enabled = False
                lbresult.Text = "Already Delivered"
            Case Else
                pnlRequestitem.Visible = False
                txtbarcode.Enabled = False
                lbresult.Text = "Current process not accept for transit "
        End Select

        'Items details
        Try

            ' Items are loaded even when scanning is disabled. Any error here is swallowed,
            ' leaving the grid empty or partly filled while the method still returns True.
            Dim itemdt As DataTable = delivery.GetItemsDetials(True)
            If IsNothing(itemdt) OrElse itemdt.Rows.Count = 0 Then
                Exit Try
            End If

            For Each dr As DataRow In itemdt.Rows
                ' The key is the item id, or the lowercased barcode when the id is empty; the same
                ' expression feeds reqitemLst so the two stay aligned.
                dgvItem.Rows.Add(False, My.Resources.Deleted, dr("barcode").ToString(), dr("title").ToString(), Nothing, If(dr("itemid").ToString() <> "", dr("itemid").ToString(), dr("barcode").ToString().ToLower()), dr("requestid").ToString(), dt.Rows(0).Item("ddtypeid").ToString(), dr("cirid").ToString(), dr("ddreqtypeid").ToString(), dr("rditemid").ToString())
                reqitemLst.Add(If(dr("itemid").ToString() <> "", dr("itemid").ToString(), dr("barcode").ToString().ToLower()))
            Next

            dgvItem.ClearSelection()
            txtbarcode.Select()
        Catch ex As Exception

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Posts every grid row with action id 7 in a single UpdateRequest call and returns its result,
    ''' or False when a row still needs checkout or an exception occurs.
    ''' </summary>
    Friend Function TransitItem() As Boolean
        Dim postitem As ReqItemData = New ReqItemData()
        Dim postitemLst As List(Of ReqItemData) = New List(Of ReqItemData)
        Dim isComplete As Boolean

        Try
            postitemLst = New List(Of ReqItemData)
            For Each drow As DataGridViewRow In dgvItem.Rows
                ' One type-"1" row without a cirid cancels the whole post, because UpdateRequest
                ' receives all items together or none of them.
                If drow.Cells("colrequesttypeid").Value.ToString() = "1" AndAlso drow.Cells("colcirid").Value.ToString() = "" Then
                    MessageBox.Show("โปรดยืมทรัพยากร ก่อนบันทึกข้อมูลการจัดส่ง")
                    Return False
                End If

                postitem = New ReqItemData()
                postitem.actid = 7
                postitem.itemid = drow.Cells("Colitemid").Value.ToString()
                postitem.rditemid = drow.Cells("colrditemid").Value.ToString()
                postitem.ddreqtypeid = drow.Cells("colrequesttypeid").Value.ToString()
                postitemLst.Add(postitem)

            Next

            Dim delivery As ResourceDelivery = New ResourceDelivery(requestid)
            'PostSave
            isComplete = delivery.UpdateRequest(postitemLst, reqdata)
            ' A non-empty error text is shown to the user but does not change the returned result.
            If (delivery.GetError <> "") Then
                MessageBox.Show(delivery.GetError)
            End If

        Catch ex As Exception
            Return False
        End Try

        Return isComplete
    End Function
End Class
