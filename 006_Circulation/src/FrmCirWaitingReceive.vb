' Lists the library items in transit to this branch and handles their receipt when a barcode is
' scanned. Refresh first checks the in-transit permission and then loads the waiting grid from one
' SQL query. A scan looks up the item and its open transit record and branches on the item status
' and on whether this branch is the destination. When receipt succeeds, the item's request or hold
' details go to the received grid and the detail labels, the waiting list is reloaded, and the
' second tab is shown. Request pickups can also notify the patron by email.
Imports WUCirculation
Imports BelsaVik
Imports BelsaVik.Library
Imports BelsaVik.EmailQueue
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Member
Imports BelsaVik.Database
Imports BelsaVik.Dates


Public Class FrmCirWaitingReceive
    Implements ItfCirWarning
    Private Const FormID As Integer = 25
    ''' <summary>
    ''' Shared SQL text, rebuilt from scratch each time ShowWaitingReceive runs.
    ''' </summary>
    Private strSQL As String

    ''' <summary>
    ''' Returns this form regardless of Value.
    ''' </summary>
    Public Function getForm(ByVal Value As Boolean) As System.Windows.Forms.Form Implements ItfCirWarning.getForm
        Return Me
    End Function
#Region "ItfCirWarning"


    Public Sub unloadMe()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Overrides Control.Refresh so that a refresh also runs the permission check, reloads the
    ''' waiting list, selects the first tab and puts focus in the barcode box ready for scanning.
    ''' </summary>
    Public Overrides Sub Refresh()
        If UserPrivilege.Permission("CIRFLAGINTRANSIT") = False Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิทำรายการนี้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The close is queued with BeginInvoke, so the method exits here and the form closes
            ' afterwards.
            Me.BeginInvoke(New MethodInvoker(AddressOf unloadMe))
            Exit Sub
        End If
        ShowWaitingReceive()
        TabControl1.SelectedTab = TabPage1
        txtReceiveBarcode.Select()
    End Sub

#End Region

    Private Sub FrmCirWaitingReceive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Both grids share this handler, which keeps column 1 as a 1-based row counter that follows
    ''' the current display order. For example, the row at index 0 gets 1. The value is written only
    ''' when it differs, so repaints that need no change do not modify the cell.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvWaitingReceive.RowPrePaint, dgvReceived.RowPrePaint
        Dim datagridview As DataGridView = CType(sender, DataGridView)
        If Not Equals(datagridview.Rows.Item(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then datagridview.Rows.Item(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
    Private Sub dgvReceived_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReceived.CellDoubleClick
        ' Header cells report -1 for the row or column, so double-clicks there are ignored.
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Then Exit Sub
        Cursor = Cursors.WaitCursor
        Dim itemid, bibid As String
        itemid = ""
        bibid = ""
        CirItem.GetBibID(itemid)
        ' The item id comes from the received grid's hidden item id column and is used to find the
        ' bibliographic record, which then opens read-only.
        itemid = dgvReceived.Item("colrItemid", e.RowIndex).Value.ToString
        bibid = CirItem.GetBibID(itemid)
        CirItfCat.LoadItem(bibid, itemid, BelsaVik.OpenMode.ViewOnly)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does the same as the received-grid handler, but reads the waiting grid's item id column.
    ''' </summary>
    Private Sub dgvWaitingReceive_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWaitingReceive.CellDoubleClick
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Then Exit Sub
        Cursor = Cursors.WaitCursor
        Dim itemid, bibid As String
        itemid = ""
        bibid = ""
        itemid = dgvWaitingReceive.Item("colwrItemid", e.RowIndex).Value.ToString
        bibid = CirItem.GetBibID(itemid)
        CirItfCat.LoadItem(bibid, itemid, BelsaVik.OpenMode.ViewOnly)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the waiting grid from the database and updates the first tab's caption with the row
    ''' count.
    ''' </summary>
    Private Sub ShowWaitingReceive()
        dgvWaitingReceive.Rows.Clear()
        strSQL = " select i.barcode,i.itemid ,i.callno, i.itemstatusid , c.itemclassname, d.LOCATIONNAMETHAI, b.title,  "
        strSQL += " v.requestid, v.requestdate, v.requesttime,v.sourceid , v.destinationid, v.actdate,v.acttime, "

        ' With the "en" culture, English location and status names are used. The patron name falls
        ' back to Thai when both English name parts are null. In Oracle, null || ' ' || null gives
        ' ' ', trim turns that into null, and nvl then picks the Thai name.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL += " d.locationnameeng as locationname, "
            strSQL += " nvl(trim(m.fnameeng || ' ' || m.lnameeng) , trim(m.fnamethai || ' ' || m.lnamethai) )as Patronname, "
            strSQL += " s.itemstatusname as itemstatusname "
        Else
            strSQL += " d.locationnamethai as locationname, "
            strSQL += " m.fnamethai || ' ' || m.lnamethai as Patronname, "
            strSQL += " s.itemstatusdesc as itemstatusname "
        End If


        ' The inline view joins three kinds of active transit (t.status = 1) for items whose
        ' status is 7, 8 or 9. These are transits tied to a request with requestflag 0, transits
        ' tied to a hold with holdstatus 0 or 5, and transits with transittype 1 that have no
        ' patron. UNION also drops duplicate rows across the branches.
        strSQL += " from ("
        ' The ids are converted with to_char so their types line up with the empty-string literals
        ' in the third branch.
        strSQL += " select to_char(r.requestid) requestid, r.itemid, to_char(u.memberid) memberid,  r.requestdate, r.requesttime, t.sourceid , t.destinationid, t.actdate,t.acttime"
        strSQL += " from lib_cirintransit t         "
        strSQL += " left join lib_ciritemrequest r On t.requestid = r.requestid  "
        strSQL += " left join lib_ptuser u On u.userid = r.userid "
        strSQL += " left join lib_item i On r.itemid = i.itemid  "
        strSQL += " where  i.itemstatusid In ('7','8','9') and r.requestflag  =0 and t.status =1 "
        strSQL += " union "
        strSQL += " Select to_char(h.holdid) requestid , h.itemid , to_char(u.memberid) memberid, h.holddate requestdate, h.holdtime requesttime, t.sourceid , t.destinationid, t.actdate,t.acttime "
        strSQL += " from lib_cirintransit t "
        strSQL += " left join lib_ciritemhold h On t.holdid = h.holdid "
        strSQL += " left join lib_ptuser u on u.userid = h.userid "
        strSQL += " left join lib_item i On h.itemid = i.itemid  "
        strSQL += " where  i.itemstatusid in ('7','8','9') and h.holdstatus in (0,5) and t.status =1"
        strSQL += " union "
        ' This branch has no request or patron, so its request id, member id, date and time come
        ' back empty. The row-building loop below turns those into blank cells and a "-" patron.
        strSQL += " select '' requestid , t.itemid , '' memberid, '' requestdate, '' requesttime, t.sourceid , t.destinationid, t.actdate,t.acttime "
        strSQL += " from lib_cirintransit t"
        strSQL += " left join lib_item i on t.itemid = i.itemid"
        strSQL += " where  i.itemstatusid In ('7','8','9')"
        strSQL += " and t.transittype =1 and t.status =1"
        strSQL += " )v"
        strSQL += " left join lib_item i on v.itemid = i.itemid"
        strSQL += " left join lib_bibinfo b On i.bibid = b.bibid"
        strSQL += " left join lib_itemclass c on i.itemclassid = c.itemclassid"
        strSQL += " left join lib_itemstatus s On i.ITEMSTATUSID = s.itemstatusid"
        ' The location shown is the transit's source, while the filter below keeps only transits
        ' whose destination is this branch.
        strSQL += " left join lib_location d on v.sourceid = d.locationid"
        strSQL += " left join lib_ptmember m On v.memberid = m.memberid "
        strSQL += " where v.destinationid = :locationid"
        ' Newest transit activity is listed first.
        strSQL += " order by v.actdate desc , v.acttime desc"

        Dim ArgParam(0) As SQLParam
        ' The destination filter is bound to the configured branch id as a Varchar2 parameter.
        ArgParam(0) = New SQLParam(":locationid", LibConfig.LocationID, OracleDbType.Varchar2, 100)
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, ArgParam)
        ' If the query fails, the error is shown and the grid stays empty, but the tab caption
        ' below is still updated.
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError)
        ElseIf dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                Dim sdate, stime, spatronname As String
                If row("requestdate").ToString <> "" Then
                    ' Stored dates and times are converted with to_ShortDate and to_LongTime. The
                    ' date is then shown as "dd MMM yyyy" in the current UI culture.
                    Dim ddate As Date = to_ShortDate(row("requestdate").ToString)
                    sdate = ddate.ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                Else
                    sdate = ""
                End If
                If row("requesttime").ToString <> "" Then
                    stime = to_LongTime(row("requesttime").ToString)
                Else
                    stime = ""
                End If
                If row("patronname").ToString <> "" Then
                    spatronname = row("patronname").ToString
                Else
                    spatronname = "-"
                End If

                ' The cell order must match the grid's columns: a False check box, an empty
                ' counter that RowPrePaint fills, item fields, the source location, a delete icon,
                ' request id, date, time, patron and raw status id. The scan handler later reads
                ' the item id, barcode and location cells by column name.
                dgvWaitingReceive.Rows.Add(New Object() {False, "", row("itemid").ToString, row("barcode").ToString, _
                                            row("callno").ToString, row("Title").ToString, row("itemclassname").ToString, _
                                             row("itemstatusname").ToString, row("locationname").ToString, My.Resources.GridDelete16, _
                                             row("requestid").ToString, sdate, stime, spatronname, row("itemstatusid").ToString})

            Next
        End If
        TabPage1.Text = getMessage("รายการทรัพยากรรอรับ ({0})", dgvWaitingReceive.RowCount)
    End Sub

    ''' <summary>
    ''' Adds one row to the received grid and fills the detail labels for a received item.
    ''' transittype chooses where the patron details come from: "0" uses the current informed
    ''' request, "2" uses the current hold, and any other value shows only item fields.
    ''' sendfromlocation is passed in ready to display.
    ''' </summary>
    Private Sub ShowReceive(ByVal itemid As String, ByVal sendfromlocation As String, ByVal transittype As String)
        Dim patronid As String = ""
        Dim requestid As String = ""
        Dim requestdate As String = ""
        Dim informdate As String = ""
        Dim expiredate As String = ""
        Dim patronname As String = ""
        Dim Passitem As New CirItem(itemid, True)
        Dim dt2 As New DataTable
        ' The captions are reset to the request wording first, so a hold receipt shown earlier
        ' does not leave its hold captions on a later request receipt.
        lbpatronrequest.Text = "ผู้ขอยืม"
        lbrequestdate.Text = "วันที่ขอยืม"
        Select Case transittype
            Case "0"
                dt2 = RequestItem.GetCurrentInformedItemRequest(Passitem.itemid)
                If dt2.Rows.Count > 0 Then
                    requestid = dt2.Rows(0).Item("requestid").ToString
                    If requestid <> "" Then
                        Dim objRequest As New RequestItem(requestid)
                        patronname = CirPatron.getName(objRequest.Patronid)
                        ' The request, inform and expiry dates are each formatted as "dd MMM yyyy"
                        ' in the current UI culture.
                        requestdate = CDate(to_ShortDate(objRequest.RequestDate)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                        informdate = CDate(to_ShortDate(objRequest.Informdate)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                        expiredate = CDate(to_ShortDate(objRequest.Expiredate)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                    End If
                End If
            Case "2"
                dt2 = Hold.getCurrentItemHold(Passitem.itemid)
                If dt2.Rows.Count > 0 Then
                    lbpatronrequest.Text = "ผู้จอง"
                    lbrequestdate.Text = "วันที่จอง"
                    With dt2.Rows(0)
                        patronname = .Item("name").ToString
                        requestdate = CDate(to_ShortDate(.Item("holddate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                        informdate = ""
                        expiredate = ""
                        ' The inform and expiry dates are read only when holdstatus is "1". For
                        ' other hold statuses they stay empty.
                        If .Item("holdstatus").ToString = "1" Then
                            informdate = CDate(to_ShortDate(.Item("informdate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                            expiredate = CDate(to_ShortDate(.Item("expireholddate").ToString)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                        End If
                    End With
                End If
            Case Else
        End Select
        ' The received grid gets an empty location cell, and its columns after the request id
        ' differ from the waiting grid's.
        dgvReceived.Rows.Add(New Object() {False, "", Passitem.itemid, Passitem.Barcode, _
                        Passitem.Callno, Passitem.title, Passitem.itemclassName, _
                         CirItem.GetItemStatusName(Passitem.itemstatusID), "", requestid, informdate, _
                        patronname, expiredate})
        lblbarcode.Text = Passitem.Barcode
        lblcallno.Text = Passitem.Callno
        lblbtitle.Text = Passitem.title
        lblitemstatus.Text = CirItem.GetItemStatusName(Passitem.itemstatusID)
        lbllocation.Text = CirUtil.GetLocationName(Passitem.locationID)
        lblcurrentlocation.Text = CirUtil.GetLocationName(Passitem.currentLocationID)
        lbltransitFromlocation.Text = sendfromlocation
        If patronname <> "" Then
            lblpatronrequest.Text = patronname
        Else
            lblpatronrequest.Text = "-"
        End If

        ' The request date and expiry labels are written only when a value exists. Otherwise they
        ' keep whatever was there before, which is the "-" set by clearitempanel that the scan
        ' handler calls before each receipt.
        If requestdate <> "" Then
            lblrequestdate.Text = requestdate
        End If
        If expiredate <> "" Then
            lblexpiredate.Text = expiredate
        End If


    End Sub

    ''' <summary>
    ''' Resets every detail label to "-" and clears the status message, so a failed scan never shows
    ''' details from the item scanned before it.
    ''' </summary>
    Public Sub clearitempanel()
        lblbarcode.Text = "-"
        lblcallno.Text = "-"
        lblbtitle.Text = "-"
        lblitemstatus.Text = "-"
        lbllocation.Text = "-"
        lblcurrentlocation.Text = "-"
        lbltransitFromlocation.Text = "-"
        lblpatronrequest.Text = "-"
        lblrequestdate.Text = "-"
        lblexpiredate.Text = "-"
        lblItemdisplay.Text = ""
    End Sub

    ''' <summary>
    ''' Runs a receipt when Enter is pressed with a non-empty barcode. The barcode is resolved to an
    ''' item, the status is checked, and the item's open transit record is compared with this
    ''' branch. Only when a step sets chk to True are the details shown, the list reloaded and the
    ''' received tab opened.
    ''' </summary>
    Private Sub txtReceiveBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReceiveBarcode.KeyDown
        If txtReceiveBarcode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                clearitempanel()

                Dim itemid As String = CirItem.GetItemID(txtReceiveBarcode.Text)
                If itemid = "" Then Exit Sub
                ' EndEdit commits any pending cell edit before the waiting rows are read.
                dgvWaitingReceive.EndEdit()
                Dim row As DataGridViewRow = Nothing

                ' The matching waiting-grid row is used only for its source location text. If the
                ' item is not in the list, row stays Nothing and an empty location is shown.
                For Each eachrow As DataGridViewRow In dgvWaitingReceive.Rows
                    If eachrow.Cells("colwrItemid").Value.ToString = itemid Then
                        row = New DataGridViewRow
                        row = eachrow
                        Exit For
                    End If
                Next

                Dim ObjItem As New CirItem(itemid, True)
                If ObjItem.itemid = "" Then Exit Sub
                Dim lststatus As New List(Of String) From {"7", "8", "9"}

                ' Statuses other than 7, 8 and 9 stop the scan, except status 10. That status
                ' first goes through ProcessRequest and then continues. Its status value on
                ' ObjItem is not reloaded, so it reaches the Case Else branches below.
                If lststatus.Contains(ObjItem.itemstatusID) = False Then

                    ' Status 10 never returns here, so this ProcessRequest result is not used.
                    If ObjItem.itemstatusID = "10" Then
                        ProcessRequest(ObjItem)
                    ElseIf ObjItem.itemstatusID = "12" Then
                        MessageBox.Show("ทรัพยากรอยู่ในสถานะ " & CirItem.GetItemStatusName(ObjItem.itemstatusID) & vbCrLf & "โปรดดำเนินการที่หน้าทรัพยากรรอจัดส่ง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        lblItemdisplay.Text = "ทรัพยากรรอจัดส่ง"
                        Exit Sub
                    Else
                        MessageBox.Show(getMessage("ทรัพยากรไม่ได้อยู่ในสถานะที่กำลังรอรับ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        lblItemdisplay.Text = "ทรัพยากรไม่ได้อยู่ในสถานะที่กำลังรอรับ"

                        Exit Sub
                    End If
                End If
                Try
                    Cursor = Cursors.WaitCursor
                    Dim intrans As DataRow = RequestItem.FindIntransit(ObjItem.itemid)
                    Dim transittype As String = intrans.Item("transittype").ToString
                    Dim chk As Boolean

                    ' If this branch is not the transit's destination, no receipt is done here and
                    ' chk stays False. A hold item goes back through the hold check, and a status
                    ' 9 item with a current request gets a new "12" transit toward the recorded
                    ' destination. Any other item gets a "10" transit with no destination.
                    If intrans.Item("destinationid").ToString <> LibConfig.LocationID Then
                        Select Case ObjItem.itemstatusID
                            Case "8"
                                MessageBox.Show(getMessage("เป็นทรัพยากรจอง ส่งทรัพยากรมาผิดสาขา"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                lblItemdisplay.Text = "ทรัพยากรจองส่งทรัพยากรมาผิดสาขา"
                                Dim ObjHold As New Hold
                                ObjHold.CheckHoldreturn(ObjItem.itemid, False)
                            Case "9"
                                Dim validreq As Boolean = IsRequestValid(ObjItem.itemid)
                                If validreq = True Then
                                    RequestItem.TransAddTransit(ObjItem, "12", intrans("destinationid").ToString)
                                    MessageBox.Show(getMessage("เป็นทรัพยากรที่ขอยืมข้ามห้องสมุดสาขา ส่งทรัพยากรมาผิดสาขา") & vbCrLf & getMessage("เก็บไว้ชั้นทรัพยากรรอส่งออก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    lblItemdisplay.Text = "ทรัพยากรที่ขอยืมข้ามห้องสมุดสาขา ส่งทรัพยากรมาผิดสาขา"
                                End If
                            Case Else
                                MessageBox.Show(getMessage("ทรัพยากรรอจัดส่งไปสาขา {0}", CirUtil.GetLocationName(ObjItem.locationID)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                lblItemdisplay.Text = String.Format("ทรัพยากรรอจัดส่งไปสาขา {0}", CirUtil.GetLocationName(ObjItem.locationID))
                                RequestItem.TransAddTransit(ObjItem, "10", "")
                        End Select

                    Else
                        Select Case ObjItem.itemstatusID

                            ' For status 7, DoReceiveReturn's result decides chk unless the item
                            ' has a current hold. In that case the hold check decides chk, and
                            ' transittype is forced to "2" so ShowReceive shows the holder instead
                            ' of a requester.
                            Case "7"

                                Dim ObjReq As New RequestItem

                                chk = ObjReq.DoReceiveReturn(ObjItem.itemid)
                                Dim dt As DataTable = Hold.getCurrentItemHold(ObjItem.itemid)

                                If dt.Rows.Count = 0 Then
                                    MessageBox.Show(getMessage("เป็นทรัพยากรขึ้นชั้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    lblItemdisplay.Text = "ทรัพยากรขึ้นชั้น"
                                Else
                                    Dim ObjHold As New Hold
                                    chk = ObjHold.CheckHoldreturn(ObjItem.itemid, False)
                                    transittype = "2"
                                End If

                            Case "8"
                                Dim ObjHold As New Hold
                                chk = ObjHold.CheckHoldreturn(ObjItem.itemid, False)
                            Case "9"
                                ' For status 9, ProcessRequest's result becomes chk. The
                                ' cross-branch message then appears even if the receipt failed.
                                chk = ProcessRequest(ObjItem)
                                MessageBox.Show(getMessage("เป็นทรัพยากรที่ขอยืมข้ามห้องสมุดสาขา"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                lblItemdisplay.Text = "ทรัพยากรที่ขอยืมข้ามห้องสมุดสาขา"
                            Case Else
                                ' Any other status that reaches this point at its destination only
                                ' has its status set to 10, and chk stays False.
                                CirItem.updateItemstatus("10", ObjItem.itemid)
                        End Select
                    End If

                    If chk = True Then
                        ' For example, a status 8 item arriving at this branch where
                        ' CheckHoldreturn returns True shows the hold details from ShowReceive.
                        ' The grid is then reloaded, the barcode box is cleared and refocused for
                        ' the next scan, and the received tab is selected.
                        ShowReceive(ObjItem.itemid, If(IsNothing(row), "", row.Cells("colwrLocation").Value.ToString), transittype)
                        ShowWaitingReceive()
                        txtReceiveBarcode.Text = ""
                        txtReceiveBarcode.Select()


                        TabControl1.SelectedTab = TabPage2
                    End If

                Catch ex As Exception
                    ' Any exception from the lookups or updates is shown as an error message, and
                    ' the Finally block always restores the cursor.
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Cursor = Cursors.Default
                End Try

            End If
        End If
    End Sub
    ''' <summary>
    ''' Completes receipt of an item that has a current request and returns whether the scan should
    ''' count as received. With no request, or with a flag other than "0", it returns True and does
    ''' nothing further except show a message for flag "4". With flag "0", it returns False when the
    ''' patron cannot be loaded or DoReceiveRequest fails.
    ''' </summary>
    Private Function ProcessRequest(ByVal objitem As CirItem) As Boolean
        Dim dt As DataTable = RequestItem.GetCurrentItemRequest(objitem.itemid)
        If dt.Rows.Count = 0 Then Return True
        Dim patronid As String = dt.Rows(0).Item("USERID").ToString
        Dim flag As String = dt.Rows(0).Item("Requestflag").ToString
        Dim requestid As String = dt.Rows(0).Item("RequestID").ToString
        If flag = "0" Then
            Dim ObjPatron As New CirPatron(patronid, True)
            ' An empty rPatronid means no patron was loaded for the request's USERID, so the
            ' receipt is not attempted.
            If ObjPatron.rPatronid = "" Then Return False
            Dim ObjRequest As New RequestItem(requestid)
            ' The patron type is passed so that DoReceiveRequest can set the request's inform and
            ' expiry dates, which are read back on the next lines.
            Dim bl As Boolean = ObjRequest.DoReceiveRequest(ObjPatron.PatrontypeID)
            Dim ValidDays As String = ObjRequest.Informdate
            Dim expire As String = ObjRequest.Expiredate
            If bl Then

                txtReceiveBarcode.Text = ""
                MessageBox.Show(getMessage("ผู้ขอยืม {0}", ObjPatron.Patronname) & vbCrLf & getMessage("มารับภายในวันที่ {0}", CDate(to_ShortDate(expire)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' If the patron has no email address, a notice result is recorded instead of
                ' sending mail. Otherwise the operator decides whether to send the email, and a
                ' send failure is reported but does not change the return value.
                If ObjPatron.email = "" Then
                    CirMailMsg.AddSendmailResult("0", objitem.itemid, ObjPatron.rPatronid, "แจ้งให้มารับรายการที่ขอยืม")
                Else
                    Dim result As DialogResult
                    result = MessageBox.Show(getMessage("คุณต้องการส่งอีเมลแจ้งผู้จอง หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If result = Windows.Forms.DialogResult.Yes Then
                        Dim mail As New CirMailMsg("3", "1", LibConfig.LocationID)
                        mail.expiredate = CDate(to_ShortDate(expire)).ToString("dd MMM yyyy", System.Threading.Thread.CurrentThread.CurrentUICulture)
                        mail.GetbookatLocationName = CirUtil.GetLocationName(LibConfig.LocationID)
                        mail.Patronid = ObjPatron.rPatronid
                        mail.patronname = ObjPatron.Patronname
                        mail.PatronMail = ObjPatron.email
                        mail.ItemName = objitem.title
                        mail.Itemid = objitem.itemid
                        If mail.Send = False Then
                            MessageBox.Show(getMessage("ส่งอีเมลไม่สำเร็จ: ") & mail.errmsg)
                        Else
                            MessageBox.Show(getMessage("ส่งอีเมลสำเร็จ"))
                        End If
                    End If
                End If

            Else
                MessageBox.Show(getMessage("ทำการรับทรัพยากรไม่สำเร็จ กรุณาทำรายการใหม่อีกครั้ง"))
                Return False
            End If
        ElseIf flag = "4" Then
            MessageBox.Show(getMessage("รายการขอยืมถูกยกเลิก กรุณาทำรายการส่งกลับสาขา"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return True

    End Function

    ''' <summary>
    ''' Returns True whenever the item has at least one current request row, whatever the row's flag
    ''' is.
    ''' </summary>
    Private Function IsRequestValid(ByVal itemid As String) As Boolean
        Dim dt As DataTable = RequestItem.GetCurrentItemRequest(itemid)
        If dt.Rows.Count <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Pressing Enter with text hides the waiting rows whose barcode does not contain the trimmed
    ''' text, ignoring case. For example, "ab" still matches "XAB12". When a key is pressed while
    ''' the box is already empty, every row is shown again.
    ''' </summary>
    Private Sub tstfindbarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstfindbarcode.KeyDown
        If tstfindbarcode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                For Each row As DataGridViewRow In dgvWaitingReceive.Rows
                    ' The match ignores case and finds the text anywhere in the barcode.
                    row.Visible = LCase(row.Cells("colwrbarcode").Value.ToString).Contains(LCase(tstfindbarcode.Text.Trim))
                Next
            End If
        Else
            For Each row As DataGridViewRow In dgvWaitingReceive.Rows
                row.Visible = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reloads the waiting list without the permission check done by Refresh, then puts focus back
    ''' in the barcode box.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        ShowWaitingReceive()
        txtReceiveBarcode.Select()
    End Sub
End Class
