' Runs a receive-at-point screen for delivery requests: a request code is looked up, its header
' and items are loaded, and each item barcode is then scanned until every item is ticked. The
' search handler resolves the code to an id and hands it to ShowRequest, which fills the labels,
' builds reqdata, decides from the request's process whether scanning is allowed, and fills
' dgvItem and ItemLst. Each accepted scan goes through SetInTransit, and the last one calls
' ReceiveItem to save all items with reqdata. The service point comes from a stored user setting,
' must be set before any search, and must match the request's point.
Imports BelsaVik
Public Class FrmCirRDReceive
    Const formid = 58
    ''' <summary>
    ''' Id of the request currently loaded; set by ShowRequest and used by ReceiveItem and the
    ''' process lookup after receiving.
    ''' </summary>
    Dim requestid As String
    Dim completestate As Boolean = False
    ''' <summary>
    ''' Process code read from the request header; ShowRequest uses it to decide whether barcodes
    ''' may be scanned.
    ''' </summary>
    Dim rqcurrentprocess As Integer
    Dim requestcode As String
    ''' <summary>
    ''' Delivery details copied from the request header, passed unchanged to UpdateRequest when the
    ''' items are received.
    ''' </summary>
    Dim reqdata As New NDDRequestData
    ''' <summary>
    ''' Point id read from, and saved back to, the user setting; an empty value blocks every search.
    ''' </summary>
    Dim CurrentPointid As String
    ''' <summary>
    ''' Item ids of the loaded request, used to reject scanned barcodes from other requests; it
    ''' stays Nothing until the clear handler or ShowRequest assigns it.
    ''' </summary>
    Dim ItemLst As List(Of String)

    ''' <summary>
    ''' A non-empty code is only placed in the box and field here; nothing is searched until Refresh
    ''' is called.
    ''' </summary>
    Sub New(Optional ByVal Requestcode As String = "")

        ' This call is required by the designer.
        InitializeComponent()
        If Requestcode <> "" Then
            Me.requestcode = Requestcode
            txtrequestcode.Text = Requestcode
        End If
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FrmCirRDReceive_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CurrentPointid = GetSetting("belsavik3_0", "cirsetting", "currentrdpoint", "")
        ' With no stored point the label stays empty and no name lookup is made.
        lbpoint.Text = If(CurrentPointid = "", "", ResourceDelivery.getDDPointname(CurrentPointid))
        If CurrentPointid = "" Then MessageBox.Show("โปรดตั้งค่า Current Point")
        txtrequestcode.Focus()
    End Sub

    ''' <summary>
    ''' Re-runs the search when a request code is known, so a form built with a code loads it on
    ''' Refresh.
    ''' </summary>
    Public Overrides Sub Refresh()
        If requestcode <> "" Then
            btnSearchRequestcode_Click(btnSearchRequestcode, New System.EventArgs)
        Else
            pnlRequestitem.Visible = False
            txtrequestcode.Select()
        End If
    End Sub

    Private Sub btnclear_Click(sender As Object, e As EventArgs) Handles btnclear.Click
        txtrequestcode.Text = ""
        requestcode = ""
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
        ' Because every search starts by clearing, ItemLst is always a list (possibly empty)
        ' before any barcode is checked.
        ItemLst = New List(Of String)
    End Sub

    Private Sub txtrequestcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtrequestcode.KeyDown
        If txtrequestcode.Text.Trim <> "" Then
            If e.KeyCode = Keys.Return Then
                btnSearchRequestcode_Click(btnSearchRequestcode, New System.EventArgs)
            End If
        End If
    End Sub

    Private Sub btnSearchRequestcode_Click(sender As Object, e As EventArgs) Handles btnSearchRequestcode.Click
        If txtrequestcode.Text.Trim = "" Then Return
        ' The code is copied before clearing, since the clear handler empties the text box.
        Dim reqcode = txtrequestcode.Text
        btnclear_Click(btnclear, New EventArgs)
        If CurrentPointid = "" Then
            MessageBox.Show("โปรดตั้งค่า Current Point")
            Return
        End If
        Dim rqid = ResourceDelivery.Getrequestid(reqcode)
        If rqid = "" Then
            lbresult.Text = "ไม่พบ Request code ที่ระบุ"
            pnlRequestitem.Visible = False
        Else
            pnlRequestitem.Visible = True
            ' The barcode box is enabled only when ShowRequest returns True.
            If ShowRequest(rqid) Then
                txtbarcode.Enabled = True
            Else
                txtbarcode.Enabled = False
            End If
        End If
    End Sub

    Private Sub txtbarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbarcode.KeyDown
        If txtbarcode.Text.Trim <> "" Then
            If e.KeyCode = Keys.Return Then
                btnSearchBarcode_Click(btnSearchBarcode, New System.EventArgs)
            End If
        End If
    End Sub

    Private Sub btnSearchBarcode_Click(sender As Object, e As EventArgs) Handles btnSearchBarcode.Click
        If txtbarcode.Text.Trim = "" Then Return
        lbitemresult.Text = ""
        ' A barcode with no matching item yields an empty id and is reported as not found before
        ' the request check.
        Dim itemid = CirItem.GetItemID(txtbarcode.Text)
        If itemid = "" Then
            lbitemresult.Text = String.Format("Item barcode {0} not found", txtbarcode.Text)
            txtbarcode.SelectAll()
            Return
        ElseIf Not ItemLst.Contains(itemid) Then
            lbitemresult.Text = String.Format("Item barcode {0} not in this request.", txtbarcode.Text)
            txtbarcode.SelectAll()
            Return
        End If

        Dim stt = SetInTransit(itemid)
        If stt Then
            txtbarcode.Text = ""
            txtbarcode.Select()
        Else
            txtbarcode.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Marks the grid row for the scanned item as done, then receives the whole request once every
    ''' row is ticked; returns False when the scan must be repeated.
    ''' </summary>
    Private Function SetInTransit(ByVal itemid As String) As Boolean
        dgvItem.EndEdit()
        For Each dr As DataGridViewRow In dgvItem.Rows
            If dr.Cells("Colitemid").Value.ToString = itemid Then
                ' Rows whose request type is "1" need a loan id first; the row is left unticked
                ' and the scan is refused.
                If dr.Cells("colrequesttypeid").Value.ToString = "1" AndAlso dr.Cells("colcirid").Value.ToString = "" Then
                    MessageBox.Show("โปรดยืมทรัพยากร ก่อนบันทึกข้อมูลการจัดส่ง")
                    Return False
                End If
                dr.Cells("colstatus").Value = My.Resources.Complete16
                dr.Cells("colcheck").Value = True
                ' Only the first matching row is ticked.
                Exit For
            End If
        Next
        dgvItem.Refresh()
        Dim allcomplete As Boolean = True
        For Each dr As DataGridViewRow In dgvItem.Rows
            ' Rows are added with False in this column, so any item not yet scanned keeps
            ' allcomplete False. With three items and two scanned, the loop stops at the third and
            ' only the status label changes.
            If CBool(dr.Cells("colcheck").Value) = False Then
                allcomplete = False
                Exit For
            End If
        Next
        If allcomplete Then
            ' If saving fails the rows stay ticked and the user must scan again to retry.
            If Not ReceiveItem() Then Return False
            dgvIntransit.EndEdit()
            ' Uses requestcode and the point label before the clear below empties them.
            dgvIntransit.Rows.Add(True, My.Resources.Complete16, requestcode, lbpointname.Text, lbpointname.Tag)
            TabPage2.Text = String.Format("Received ({0})", dgvIntransit.Rows.Count)

            Dim stt(2) As String
            If ResourceDelivery.GetCurrentProcess(requestid, stt(0), stt(1)) Then
                lbcurrentprocess.Text = stt(1)
            End If
            MessageBox.Show("Received complete")
            btnclear_Click(btnclear, New EventArgs)
            pnlRequestitem.Visible = False
            txtbarcode.Enabled = False
            txtrequestcode.Select()
            ' When the form is shown as a dialog, this closes it and returns OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            lbStatus.Text = txtbarcode.Text.Trim & " " & "Received. "
        End If
        Return True
    End Function


    ''' <summary>
    ''' Loads one request into the form and returns False on any failure, a point mismatch or an
    ''' empty header; the header reads come from the first row only.
    ''' </summary>
    Public Function ShowRequest(ByVal _requestid As String) As Boolean
        requestid = _requestid
        Dim rq = New ResourceDelivery(_requestid)
        Dim dt As New DataTable
        Try
            dt = rq.GetRequestDetails
            ' An empty result leaves requestid set to the new id but the labels empty.
            If IsNothing(dt) OrElse dt.Rows.Count = 0 Then Return False
            txtrequestcode.Text = ""
            Dim r = dt.Rows(0)
            lbrequestcode.Text = r("requestcode").ToString
            requestcode = r("requestcode").ToString
            lbRequestdate.Text = CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("requestdate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) _
                & " " & BelsaVik.Dates.DateTime.to_LongTime(r("requesttime").ToString)
            Dim ps As String = r("paymentstatus").ToString
            ' A status other than 0, 1 or 2 leaves the payment label as it was.
            Select Case ps
                Case "0"
                    lbpayment.Text = "ค้างชำระ"
                Case "1"
                    lbpayment.Text = "Received Pay slip"
                Case "2"
                    lbpayment.Text = "ชำระแล้ว"
            End Select
            lbpointname.Text = r("POINTNAME").ToString
            lbpointname.Tag = r("POINTID").ToString
            lbdeliverytime.Text = If(r("pointdelvdate").ToString = "", "", CDate(BelsaVik.Dates.DateTime.to_ShortDate(r("pointdelvdate").ToString)).ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(r("pointdelvtime").ToString))
            ' An empty or non-numeric value throws here and is caught below, giving False.
            rqcurrentprocess = CInt(r("rqcurrentprocess").ToString)
            lbcurrentprocess.Text = r("reqprocess").ToString
            lbpatroncode.Text = CirPatron.GetpatronCode(r("userid").ToString)
            lbpatronname.Text = CirPatron.getName(r("userid").ToString)
            ' The check runs after the labels are filled, so a mismatch still shows the request
            ' details but returns before reqdata is rebuilt and before items are loaded.
            If dt.Rows(0)("pointid").ToString <> CurrentPointid Then
                MessageBox.Show("โปรดตรวจสอบ/แก้ไขจุดบริการให้ถูกต้อง" & vbCrLf &
                    String.Format("Request receive at : {0}", dt.Rows(0)("pointname").ToString) & vbCrLf &
                    String.Format("Current Point: {0}", ResourceDelivery.getDDPointname(CurrentPointid)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            reqdata = New NDDRequestData
            reqdata.ADDRESS = r("address").ToString
            reqdata.DISTRICTID = r("districtid").ToString
            reqdata.PROVINCEID = r("PROVINCEID").ToString
            reqdata.POSTCODE = r("POSTCODE").ToString
            reqdata.LOGISTICCOMPID = r("LOGISTICCOMPID").ToString
            reqdata.TRACKINGCODE = r("TRACKINGCODE").ToString
            reqdata.SENDFILEEMAIL = r("SENDFILEEMAIL").ToString
            reqdata.DOWNLOADLINK = r("DOWNLOADLINK").ToString
            reqdata.PAYMENTNOTE = r("PAYMENTNOTE").ToString
            reqdata.PAYMENTEVIDENCEPATH = r("PAYMENTEVIDENCEPATH").ToString
            reqdata.OFFICERNOTE = r("OFFICERNOTE").ToString
            reqdata.POINTID = r("POINTID").ToString
            reqdata.POINTNAME = r("POINTNAME").ToString
            reqdata.POINTDELVDATE = r("POINTDELVDATE").ToString
            reqdata.POINTDELVTIME = r("POINTDELVTIME").ToString
            reqdata.REQUESTID = _requestid
            r = Nothing
        Catch er As Exception
            MessageBox.Show(er.Message)
            Return False

        End Try

        ' Only processes 6 and 12 allow scanning; every other value hides the item panel and
        ' explains why in the result label.
        Select Case rqcurrentprocess
            Case 6, 12
                txtbarcode.Enabled = True
            Case 1, 5
                pnlRequestitem.Visible = False
                txtbarcode.Enabled = False
                lbresult.Text = "Request must be received before transit"
            Case 7
                pnlRequestitem.Visible = False
                txtbarcode.Enabled = False
                lbresult.Text = "Already Delivered"
            Case Else
                pnlRequestitem.Visible = False
                txtbarcode.Enabled = False
                lbresult.Text = "Current process not accept for point receive "
        End Select

        Try
            Dim dtI = rq.GetItemsDetials(True)
            If Not (IsNothing(dtI) OrElse dtI.Rows.Count = 0) Then
                For Each dr As DataRow In dtI.Rows
                    ' The request's type id comes from the header table, so every row gets the
                    ' same value; the status image starts as the deleted icon until the item is
                    ' scanned.
                    dgvItem.Rows.Add(False, My.Resources.Deleted, dr("barcode").ToString, _
                                                   dr("title").ToString, Nothing, _
                                                   dr("itemid").ToString, dr("requestid").ToString, dt.Rows(0)("ddtypeid").ToString, _
                                                   dr("cirid").ToString, dr("ddreqtypeid").ToString, _
                                                   dr("rditemid").ToString)
                Next
                dgvItem.ClearSelection()
                txtbarcode.Select()
                ' Built from the same table as the grid, so every id here has a row in dgvItem.
                ItemLst = (From r As DataRow In dtI Select r.Field(Of String)("itemid")).ToList
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False

        End Try
        Return True
    End Function

    ''' <summary>
    ''' Saves every grid row as one action list together with reqdata, returning False on a
    ''' loan-rule violation, a save failure or any exception.
    ''' </summary>
    Friend Function ReceiveItem() As Boolean
        Dim actData As New ReqItemData
        Dim actDataLst As New List(Of ReqItemData)
        Try
            actDataLst = New List(Of ReqItemData)
            For Each dr As DataGridViewRow In dgvItem.Rows
                ' Rechecked here for all rows, since the scan check only covers the scanned row.
                If dr.Cells("colrequesttypeid").Value.ToString = "1" AndAlso dr.Cells("colcirid").Value.ToString = "" Then
                    MessageBox.Show("โปรดยืมทรัพยากร ก่อนบันทึกข้อมูลการจัดส่ง")
                    Return False
                End If
                actData = New ReqItemData
                ' Each item is sent with action id 14.
                actData.actid = 14
                actData.itemid = dr.Cells("Colitemid").Value.ToString
                actData.rditemid = dr.Cells("colrditemid").Value.ToString
                actDataLst.Add(actData)
            Next

            Dim rs As Boolean
            Dim r = New ResourceDelivery(requestid)
            rs = r.UpdateRequest(actDataLst, reqdata)
            ' Any error text from the delivery object is shown even when the update reports
            ' success.
            If r.GetError <> "" Then MessageBox.Show(r.GetError)

            Return rs
        Catch ex As Exception
            ' Exceptions are swallowed; the caller sees only False, with no message.
            Return False
        End Try

    End Function

    Private Sub lbpoint_Click(sender As Object, e As EventArgs) Handles lbpoint.Click
        ' The loaded request is cleared first, so it cannot be received under a point other than
        ' the one it was checked against.
        btnclear_Click(btnclear, New EventArgs)
        Dim fp As New FrmCirRDselectpoint()
        If fp.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim ptid = fp.selectpointid
            lbpoint.Text = fp.selectpointname
            lbpoint.Tag = ptid
            ' Saved to the user setting, so the next load of the form starts at this point.
            SaveSetting("belsavik3_0", "cirsetting", "currentrdpoint", ptid)
            CurrentPointid = ptid
        End If
    End Sub

    Private Sub PbPoint_Click(sender As Object, e As EventArgs) Handles PbPoint.Click
        lbpoint_Click(lbpoint, New EventArgs)
    End Sub
End Class
