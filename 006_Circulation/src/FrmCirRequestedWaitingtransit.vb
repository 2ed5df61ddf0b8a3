' Lists the library copies waiting to leave this branch, sends a scanned copy on its way, and
' keeps a list of the copies sent in this session. ShowWaitingTransit runs one five-part query and
' fills the waiting grid; the type combo and barcode search then only hide or show those rows.
' Scanning a barcode checks the copy's status, picks the send routine for its transit type, and
' adds a row to the sent grid through ShowIntransit before reloading the waiting grid. The sent
' grid is filled only from this form, and its checked rows can be printed as transit slips.
' Refresh is the entry point that builds the combo and does the first load.
Imports System.Windows.Forms
Imports System.Threading
Imports BelsaVik
Imports WaterMarkTextBox
Imports Oracle.ManagedDataAccess.Client
Public Class FrmCirRequestedWaitingtransit : Inherits BelsaVik._inheritForm : Implements BelsaVik.ItfCirWarning
    Const FormID As Integer = 24
    Dim strSQL As String
    ''' <summary>
    ''' Holds the combo choices; each id matches an rtype value produced by the waiting-list query.
    ''' </summary>
    Dim dtrecodetype As New DataTable
    ''' <summary>
    ''' Holds the rows from the last ShowWaitingTransit query; it is replaced on every reload.
    ''' </summary>
    Dim dtwaitingTransit As New DataTable

    ''' <summary>
    ''' Satisfies ItfCirWarning by returning this form whatever Value is.
    ''' </summary>
    Public Function getForm(ByVal Value As Boolean) As Form Implements BelsaVik.ItfCirWarning.getForm
        Return Me
    End Function

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Target of the BeginInvoke in Refresh, so the close runs from the message loop after the
    ''' current call has returned.
    ''' </summary>
    Public Sub unloadMe()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The permission check queues the close instead of closing at once; the lines after it still
    ''' run in this call.
    ''' </summary>
    Public Overrides Sub Refresh()
        If Not Member.UserPrivilege.Permission("CIRFLAGINTRANSIT") Then
            MessageBox.Show(getMessage("คุณไม่มีสิทธิทำรายการนี้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.unloadMe))
        End If
        TabControl2.SelectedTab = TabPage1
        CirUtil.TimeServer()
        loadcombo()

        ShowWaitingTransit()
        txtSendbarcode.Select()
    End Sub

    ''' <summary>
    ''' Rebuilds the list on every Refresh. Only "th-TH" gets the Thai labels, and every other
    ''' culture gets the English ones. Index 0 ("All") is selected at the end, which shows every
    ''' row.
    ''' </summary>
    Sub loadcombo()
        dtrecodetype = New DataTable
        dtrecodetype.Columns.Add("id")
        dtrecodetype.Columns.Add("name")
        If LocalSettings.Default.SysCulture = "th-TH" Then
            dtrecodetype.Rows.Add("0", "ทั้งหมด")
            dtrecodetype.Rows.Add("1", "มีผู้ขอยืมต่างสาขา")
            dtrecodetype.Rows.Add("2", "ทรัพยากรส่งคืนสาขา")
            dtrecodetype.Rows.Add("3", "ทรัพยากรส่งคืนสาขา(ผู้ใช้ไม่มารับภายในกำหนด)")
            dtrecodetype.Rows.Add("4", "มีผู้จองต่างสาขา")
            dtrecodetype.Rows.Add("5", "ทรัพยากรกรจอง(ผู้ใช้ไม่มารับภายในกำหนด)")
        Else 'en_us
            dtrecodetype.Rows.Add("0", "All")
            dtrecodetype.Rows.Add("1", "Item being requested by the other branch")
            dtrecodetype.Rows.Add("2", "Item return")
            dtrecodetype.Rows.Add("3", "Request expired and waiting for transit")
            dtrecodetype.Rows.Add("4", "On hold waiting for transit")
            dtrecodetype.Rows.Add("5", "Hold expired wating for transit")
        End If

        cbodatatype.ComboBox.DataSource = dtrecodetype
        cbodatatype.ComboBox.DisplayMember = "name"
        cbodatatype.ComboBox.ValueMember = "id"
        cbodatatype.ComboBox.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' The combo handler is attached here with AddHandler rather than by a Handles clause.
    ''' </summary>
    Private Sub FrmCirRequestedWaitingtransit_Load(sender As Object, e As EventArgs) Handles Me.Load

        AddHandler cbodatatype.SelectedIndexChanged, AddressOf cbodatatype_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Numbers both grids in display order: column 1 of each row is set to its position plus one,
    ''' so the third visible row shows 3. The value is written only when it differs, so a paint does
    ''' not set an unchanged value again.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvRequestforLoan.RowPrePaint, dgvIntransit.RowPrePaint
        Dim grid As DataGridView = CType(sender, DataGridView)
        If Not Equals(grid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then grid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
    ''' <summary>
    ''' Copies the header check box to every sent row, and a print takes only the checked rows.
    ''' </summary>
    Private Sub chkAllTransit_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllTransit.CheckedChanged
        For Each drrow As DataGridViewRow In dgvIntransit.Rows
            drrow.Cells("colIntrCheck").Value = chkAllTransit.Checked
        Next
    End Sub


    ''' <summary>
    ''' Opens the catalogue view for the double-clicked waiting copy; header cells (index -1) are
    ''' ignored.
    ''' </summary>
    Private Sub dgvRequestforLoan_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRequestforLoan.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim itemid As String = ""
        Dim bibid As String = ""
        itemid = dgvRequestforLoan.Item("colRLoanitemid", e.RowIndex).Value.ToString()

        bibid = CirItem.GetBibID(itemid)
        CirItfCat.LoadItem(bibid, itemid, OpenMode.View)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgvIntransit_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvIntransit.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim itemid As String = ""
        Dim bibid As String = ""
        itemid = dgvIntransit.Item("colIntrItemid", e.RowIndex).Value.ToString()

        bibid = CirItem.GetBibID(itemid)
        CirItfCat.LoadItem(bibid, itemid, OpenMode.View)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets the detail labels to "-" before each scan, so a barcode that is not found leaves no
    ''' old details behind.
    ''' </summary>
    Public Sub clearitempanel()
        lblbarcode.Text = "-"
        lblcallno.Text = "-"
        lblbtitle.Text = "-"
        lblitemstatus.Text = "-"
        lbllocation.Text = "-"
        lblcurrentlocation.Text = "-"
        lbltransitTolocation.Text = "-"
        lblpatronrequest.Text = "-"
        lblrequestdate.Text = "-"
    End Sub
    Private Sub txtSendbarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSendbarcode.KeyDown
        ' An empty box ends the handler for any key, so Enter on an empty box does nothing.
        If txtSendbarcode.Text = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ''---- find barcode to sent
            clearitempanel()
            ' GetItemID gives "" when the barcode is unknown, and the scan then ends with the
            ' panel cleared and no message.
            Dim itemid As String = CirItem.GetItemID(txtSendbarcode.Text)
            If itemid = "" Then ' ไม่พบ bar code ในระบบ 
                Exit Sub
            End If
            ' Commits any pending cell edit so the loop reads current values.
            dgvRequestforLoan.EndEdit()
            Dim drsrc As DataGridViewRow = Nothing
            ' Looks for the copy in the waiting grid; the first match is later passed to
            ' ShowIntransit, so the sent row reuses the patron, date and destination already
            ' shown. With no match drsrc stays Nothing.
            For Each dr As DataGridViewRow In dgvRequestforLoan.Rows
                If dr.Cells("colRLoanitemid").Value.ToString() = itemid Then
                    drsrc = New DataGridViewRow
                    drsrc = dr
                    Exit For
                End If
            Next
            Dim item As CirItem
            item = New CirItem(itemid, True)
            ' Statuses 10, 11 and 12 go straight to sending; these are the statuses the first,
            ' second and fourth query branches select.
            Dim lststatus As New List(Of String) From {"10", "11", "12"}
            If Not lststatus.Contains(item.itemstatusID) Then

                ' Status 29 is the one the third query branch selects. It goes ahead only after
                ' the user agrees and the expired request is removed.
                If item.itemstatusID = "29" Then 'on request
                    If MessageBox.Show(getMessage("ทรัพยากรรอผู้ใช้มารับ ต้องการส่งกลับหรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Gives the expired request's id, or "" when the copy's request has not
                        ' expired.
                        Dim reqid As String = RequestItem.ISRequestExpired(itemid)
                        ' Only an expired request can be sent back. When DelExpired fails, a
                        ' message is shown and the send step below is skipped.
                        If reqid <> "" Then ' request expire
                            If Not RequestItem.DelExpired(item, reqid) Then
                                MessageBox.Show(getMessage("ทำการส่งกลับไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show(getMessage("ทรัพยากรอยู่ระหว่างรอผู้ขอยืมมารับ ไม่สามารถส่งกลับได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    MessageBox.Show(getMessage("ทรัพยากรนี้ไม่อยู่ในสถานะที่รอส่งออก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            Try
                Me.Cursor = Cursors.WaitCursor
                ' FindIntransit gives the copy's transit row, or Nothing when there is none.
                Dim dr As DataRow = RequestItem.FindIntransit(item.itemid)
                Dim reqid As String
                Dim Result As Boolean
                Dim transittype As String = ""
                ' With no transit row, transittype stays "" and the Select falls to Case Else, so
                ' the copy is sent as a plain return.
                If IsNothing(dr) Then
                    reqid = ""
                Else
                    transittype = dr("transittype").ToString
                End If

                ' Transit type 0 sends for a request and 2 for a hold, and any other value,
                ' including 1 and "", sends a return. The objects are typed Object, so these calls
                ' are bound at run time.
                Select Case transittype
                    Case "0" 'request
                        reqid = dr("requestid").ToString
                        Dim req As Object = New RequestItem(reqid)
                        Result = req.DoSendRequest
                    Case "2"  'hold
                        reqid = dr("holdid").ToString
                        Dim holdReq As Object = New Hold(reqid)
                        Result = holdReq.DoSendHoldRequest
                    Case Else
                        Dim req As Object = New RequestItem()
                        Result = req.DoSendReturn(item.itemid)
                End Select
                ' ShowIntransit runs before ShowWaitingTransit because drsrc is a row of the
                ' waiting grid, which ShowWaitingTransit clears. Then the scan box is emptied and
                ' the sent tab is shown.
                If Result Then
                    ShowIntransit(item.itemid, drsrc)
                    ShowWaitingTransit()
                    txtSendbarcode.Text = ""
                    txtSendbarcode.Select()
                    TabControl2.SelectedTab = tpSent
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills the detail panel for a copy that was just sent and appends a matching row to the sent
    ''' grid. The patron, date, destination and request id come from the waiting-grid row when one
    ''' is given; otherwise they are read again from the copy's transit row.
    ''' </summary>
    Private Sub ShowIntransit(itemid As String, dr As DataGridViewRow)
        Try
            ' The two captions are reset to the request wording first, because the hold case below
            ' changes them and they would otherwise carry over to the next scan.
            lbpatronrequest.Text = "ผู้ขอยืม"
            lbrequestdate.Text = "วันที่ขอยืม"
            Dim item As New CirItem(itemid, True)
            Dim reqid As String = ""
            lblbarcode.Text = item.Barcode
            lblcallno.Text = item.Callno
            lblbtitle.Text = item.title
            lbllocation.Text = CirUtil.GetLocationName(item.locationID)
            lblcurrentlocation.Text = CirUtil.GetLocationName(item.currentLocationID)
            lblitemstatus.Text = CirItem.GetItemStatusName(item.itemstatusID)
            ' No waiting-grid row: the transit row gives the destination, and its type picks the
            ' source of the date and patron. Type 0 reads the request, type 2 reads the hold data,
            ' and any other type leaves both as "-".
            If IsNothing(dr) Then
                Dim drint As DataRow = RequestItem.FindIntransit(item.itemid)
                If Not IsNothing(drint) Then
                    lbltransitTolocation.Text = CirUtil.GetLocationName(drint("destinationid").ToString)
                    Select Case drint("transittype").ToString
                        Case "0"
                            reqid = drint("requestid").ToString
                            Dim req As New RequestItem(drint("requestid").ToString)
                            ' The stored request date goes through to_ShortDate and CDate and is
                            ' shown as "dd MMM yyyy" in the UI culture.
                            lblrequestdate.Text = CDate(BelsaVik.Dates.DateTime.to_ShortDate(req.RequestDate)).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture)
                            lblpatronrequest.Text = CirPatron.getName(req.Patronid)
                        Case "2"
                            reqid = drint("holdid").ToString
                            Dim holdData As Hold.sHold = Hold.readHoldData(drint("holdid").ToString)
                            lbpatronrequest.Text = "ผู้จอง"
                            lbrequestdate.Text = "วันที่จอง"
                            lblrequestdate.Text = CDate(BelsaVik.Dates.DateTime.to_ShortDate(holdData.holddate)).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture)
                            lblpatronrequest.Text = CirPatron.getName(holdData.userid)
                        Case Else
                            reqid = ""
                            lblrequestdate.Text = "-"
                            lblpatronrequest.Text = "-"
                    End Select
                End If
            Else
                ' The waiting grid already holds display-ready text, so these cells are copied
                ' without formatting again.
                reqid = dr.Cells("colRLoanReqID").Value
                lbltransitTolocation.Text = dr.Cells("colRLoanSendtoLoc").Value.ToString
                lblrequestdate.Text = dr.Cells("colRloanRequestdate").Value.ToString
                lblpatronrequest.Text = dr.Cells("colRLoanPatronname").Value.ToString
            End If
            ' The empty second value is the row-number cell that RowPrePaint fills. The check box
            ' starts unchecked, and the labels just set supply the status, destination, patron and
            ' date.
            dgvIntransit.Rows.Add(New Object() {False, "", item.itemid, item.Barcode, item.Callno, item.title, item.itemclassName, lblitemstatus.Text, lbltransitTolocation.Text, My.Resources.Resources.GridDelete16, reqid, lblpatronrequest.Text, lblrequestdate.Text, ""})
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the waiting grid from the database. The grid is cleared first, so a query error
    ''' leaves it empty.
    ''' </summary>
    Private Sub ShowWaitingTransit()
        dgvRequestforLoan.Rows.Clear()
        ' The server time comes back as date and time parted by a space; only the first part, the
        ' yyyyMMdd date, is used as the expiry cut-off for the third and fifth branches.
        Dim sdt() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim requestdate As String
        Dim requesttime As String
        Dim patronname As String
        Dim reqid As String
        Dim StImg As Image = Nothing
        Dim StCancelImg As Image = My.Resources.Resources.GridDelete16
        ' The outer select adds display names to the union result v. The query chooses English
        ' names only when SysCulture is exactly "en", and there nvl falls back to the Thai patron
        ' name when the English one is null.
        strSQL = " select v.*, " &
                       " u.barcode patroncode, b.title,c.itemclassname, cl.collectionname, "
        If LocalSettings.Default.SysCulture.ToString() = "en" Then
            strSQL &= " d.locationnameeng As locationname,"
            strSQL &= " nvl(trim(m.fnameeng || ' ' || m.lnameeng) , trim(m.fnamethai || ' ' || m.lnamethai) )as Patronname ,"
            strSQL &= " s.itemstatusname As itemstatusname "
        Else
            strSQL &= " d.locationnamethai as locationname, "
            strSQL &= " m.fnamethai || ' ' || m.lnamethai as Patronname, "
            strSQL &= " s.itemstatusdesc as itemstatusname "
        End If

        strSQL &= " from ( "
        ' Branch 1: request transits (type 0) from this branch whose request flag is 0 or 5 and
        ' whose copy status is 11 or 12. Every branch yields the same fifteen columns in the same
        ' order, which UNION needs.
        strSQL &= " Select '1' as rtype,i.barcode,i.itemid ,i.callno, i.itemstatusid,i.bibid ,i.itemclassid, i.collectionid ,"
        strSQL &= "  t.sourceid , t.destinationid,"
        strSQL &= " to_char(r.requestid) requestid, r.requestdate, r.requesttime, ''  expiredate, to_char(r.userid ) userid"
        strSQL &= " from lib_cirintransit t"
        strSQL &= " left join lib_ciritemrequest r on t.requestid = r.requestid"
        strSQL &= " left join lib_item i On t.itemid = i.itemid"
        strSQL &= " where t.requestid is not null"
        strSQL &= " And t.transittype = 0"
        strSQL &= " and r.requestflag in ('0','5')"
        strSQL &= " And i.itemstatusid In ('11','12')"
        strSQL &= " and t.sourceid = :locationid1"
        strSQL &= " UNION "
        ' Branch 2: return transits (type 1) from this branch with copy status 10. The request
        ' columns are empty literals, so these rows show "-" for the date and patron.
        strSQL &= " select '2' as rtype,i.barcode,i.itemid ,i.callno, i.itemstatusid , i.bibid ,i.itemclassid, i.collectionid,"
        strSQL &= " t.sourceid , t.destinationid ,"
        strSQL &= " ''  requestid,''  requestdate, ''  requesttime, ''  expiredate, '' userid "
        strSQL &= " from lib_cirintransit t"
        strSQL &= " left join lib_item i on t.itemid = i.itemid"
        strSQL &= " where t.transittype = 1 "
        strSQL &= " and i.itemstatusid in ('10')"
        strSQL &= " And t.sourceid = :locationid2"
        strSQL &= " UNION "
        ' Branch 3: request transits whose request has flag 1, has been informed and has expired
        ' before today. The copy is at this branch with status 29. It matches on the copy's
        ' current location, not on the transit source.
        strSQL &= " Select '3' as rtype,i.barcode,i.itemid ,i.callno, i.itemstatusid,  i.bibid ,i.itemclassid, i.collectionid ,"
        strSQL &= " t.sourceid , t.destinationid,"
        strSQL &= " to_char(r.requestid) requestid, r.requestdate, r.requesttime, r.expiredate, to_char(r.userid ) userid"
        strSQL &= " from lib_cirintransit t"
        strSQL &= " left join lib_ciritemrequest r On t.requestid = r.requestid"
        strSQL &= " left join lib_item i on t.itemid = i.itemid"
        strSQL &= " where t.requestid Is Not null"
        strSQL &= " and t.transittype = 0"
        strSQL &= " And r.requestflag = 1"
        strSQL &= " and r.informdate is not null"
        strSQL &= " And i.itemstatusid In ('29')"
        strSQL &= " and i.currentlocationid = :locationid3"
        strSQL &= " And r.expiredate Is Not null And r.expiredate < :expiredate"
        strSQL &= " UNION "
        'this part is return from hold find item at other library
        strSQL &= " select '4' as rtype, i.barcode, i.itemid, i.callno, i.itemstatusid, i.bibid, i.itemclassid,"
        strSQL &= " i.collectionid, t.sourceid, t.destinationid, to_char(h.holdid) requestid, "
        strSQL &= " h.holddate requestdate, h.holdtime requesttime, '' expiredate, to_char(h.userid ) userid "
        strSQL &= " from lib_cirintransit t  left join lib_ciritemhold h  on t.holdid = h.holdid "
        strSQL &= " left join lib_item i on h.itemid = i.itemid "
        strSQL &= " where t.transittype = 2 "
        strSQL &= " and h.holdstatus  in ('0','5')"
        strSQL &= " and i.itemstatusid in ('11')"
        strSQL &= " and t.sourceid      =  :locationid4"
        strSQL &= " and i.currentlocationid = :locationid5"
        strSQL &= " UNION "

        'hold expired and waiting for transit
        strSQL &= " SELECT '5' AS rtype,    i.barcode,    i.itemid ,    i.callno,    i.itemstatusid,    i.bibid ,    i.itemclassid, "
        strSQL &= " i.collectionid ,    t.sourceid ,    t.destinationid,    TO_CHAR(h.holdid) requestid, "
        strSQL &= " h.holddate requestdate,     h.holdtime requesttime,   h.expireholddate expiredate,    TO_CHAR(h.userid ) userid "
        strSQL &= " FROM lib_cirintransit t  LEFT JOIN lib_ciritemhold h  ON t.holdid = h.holdid "
        strSQL &= " LEFT JOIN lib_item i  ON t.itemid             = i.itemid  "
        strSQL &= " WHERE t.holdid      IS NOT NULL "
        strSQL &= " AND t.transittype       = 2 "
        strSQL &= " AND h.holdstatus      = 1 "
        strSQL &= " AND h.informdate       IS NOT NULL "
        strSQL &= " AND i.itemstatusid     IN ('26') "
        strSQL &= " AND i.currentlocationid =  :locationid6"
        strSQL &= " AND h.expireholddate       IS NOT NULL "
        strSQL &= " AND h.expireholddate        < :expiredate2"
        strSQL &= " ) v"

        ' All joins are left joins, so a missing title, class, location or patron gives empty text
        ' rather than dropping the row.
        strSQL &= "          left join lib_bibinfo b On v.bibid = b.bibid"
        strSQL &= "          left join lib_itemclass c on v.itemclassid = c.itemclassid"
        strSQL &= "          left join lib_collection cl On v.collectionid = cl.collectionid"
        strSQL &= "          left join lib_itemstatus s on v.itemstatusid = s.itemstatusid"
        strSQL &= "          left join lib_location d On v.destinationid = d.locationid"
        strSQL &= "          left join lib_ptuser u on u.userid = v.userid"
        strSQL &= "         left join lib_ptmember m On u.memberid = m.memberid"
        ' There are eight placeholders, each with its own parameter: six carry this branch's
        ' LocationID and two carry the date part from sdt.
        Dim sqlparam() As BelsaVik.Database.SQLParam = New BelsaVik.Database.SQLParam() {
            New BelsaVik.Database.SQLParam(":locationid1", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":locationid2", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":locationid3", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":expiredate", sdt(0), OracleDbType.Varchar2, 100),
           New BelsaVik.Database.SQLParam(":locationid4", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":locationid5", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100),
              New BelsaVik.Database.SQLParam(":locationid6", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":expiredate2", sdt(0), OracleDbType.Varchar2, 100)
        }
        Dim dbExe As New BelsaVik.Database.DbExecute
        dtwaitingTransit = dbExe.GetRows(strSQL, sqlparam)
        If dbExe.GetError <> "" Then
            MessageBox.Show(dbExe.GetError)
        ElseIf dtwaitingTransit.Rows.Count > 0 Then
            For Each dt As DataRow In dtwaitingTransit.Rows
                If dt.Item("requestid").ToString() <> "" Then
                    reqid = dt.Item("requestid").ToString()
                Else
                    reqid = ""
                End If
                If dt.Item("requestdate").ToString() <> "" Then
                    Dim dte As DateTime = CDate(BelsaVik.Dates.DateTime.to_ShortDate(dt.Item("requestdate").ToString()))
                    requestdate = dte.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture)
                Else
                    requestdate = "-"
                End If
                If dt.Item("requesttime").ToString() <> "" Then
                    requesttime = BelsaVik.Dates.DateTime.to_LongTime(dt.Item("requesttime").ToString())
                Else
                    requesttime = ""
                End If
                ' A row with no patron still gets a blank from the Thai concatenation (null || ' '
                ' || null), so the value is trimmed before the test. In that case the row shows
                ' "-".
                If Not Trim(dt.Item("patronname").ToString()) = "" Then
                    patronname = dt.Item("patronname").ToString()
                Else
                    patronname = "-"
                End If
                ' The bullet colour groups the row types. Only types 1 and 4 get the delete icon,
                ' and those are the only rows CellContentClick will cancel; the others show the
                ' block icon.
                Select Case dt.Item("rtype").ToString()
                    Case "1", "4"
                        StImg = My.Resources.bulletgreen
                        StCancelImg = My.Resources.Resources.GridDelete16
                    Case "2"
                        StImg = My.Resources.bulletblue
                        StCancelImg = My.Resources.Resources.Block16
                    Case "3", "5"
                        StImg = My.Resources.bulletyellow
                        StCancelImg = My.Resources.Resources.Block16
                    Case Else
                        StImg = Nothing
                        StCancelImg = My.Resources.Resources.Block16
                End Select
                ' The row's last value is rtype, which the combo filter and cancel click read
                ' through colRloanRtype; the one before it is the request or hold id.
                dgvRequestforLoan.Rows.Add(New Object() {False, "", StImg, dt.Item("itemid").ToString(), dt.Item("barcode").ToString(), dt.Item("callno").ToString(), dt.Item("Title").ToString(), dt.Item("itemclassname").ToString() & "(" & dt.Item("collectionname").ToString() & ")",
                                                         dt.Item("itemstatusname").ToString(), dt.Item("LOCATIONNAME").ToString(), patronname, requestdate, requesttime, StCancelImg, reqid, dt.Item("rtype").ToString()})
            Next
        End If
        ' Clearing and adding rows makes every row visible again, so a chosen type filter is
        ' applied once more after a reload.
        If cbodatatype.ComboBox.SelectedIndex > 0 Then
            cbodatatype_SelectedIndexChanged(cbodatatype, EventArgs.Empty)
        End If
        ' RowCount counts hidden rows too, so the tab shows the total waiting, not the number
        ' visible under a filter.
        TabPage1.Text = getMessage("ทรัพยากรรอจัดส่ง ({0})", dgvRequestforLoan.RowCount)
    End Sub

    ''' <summary>
    ''' Hides rows instead of querying again. Choosing id "2" ("Item return") leaves only the rows
    ''' from the second query branch.
    ''' </summary>
    Private Sub cbodatatype_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim StImg As Image = Nothing
        Dim StCancelImg As Image = My.Resources.Resources.GridDelete16
        If cbodatatype.ComboBox.SelectedValue.ToString() = "0" Then
            For Each dr As DataGridViewRow In dgvRequestforLoan.Rows
                dr.Visible = True
            Next
            Exit Sub
        End If
        For Each dr As DataGridViewRow In dgvRequestforLoan.Rows
            dr.Visible = True
            dr.Visible = If(LCase(dr.Cells("colRloanRtype").Value) = cbodatatype.ComboBox.SelectedValue.ToString(), True, False)
        Next
    End Sub
    ''' <summary>
    ''' Builds a six-column table from the checked sent rows and hands it to the document form under
    ''' "INTRANSITITEM". A transit row is looked up for each checked copy.
    ''' </summary>
    Private Sub tsbPrintIntransit_Click(sender As Object, e As EventArgs) Handles tsbPrintIntransit.Click
        Dim ItemList As New List(Of String)
        dgvIntransit.EndEdit()
        Dim lstParam As New List(Of String)
        Dim dt As New DataTable
        dt.Columns.Add("patronname")
        dt.Columns.Add("barcode")
        dt.Columns.Add("title")
        dt.Columns.Add("destination")
        dt.Columns.Add("status")
        dt.Columns.Add("source")
        For Each drow As DataGridViewRow In dgvIntransit.Rows
            If drow.Cells("colIntrCheck").Value Then
                ' The source is the one the copy's open transit row names, as the destination is;
                ' with no such row the slip falls back to this branch.
                Dim transit As DataRow = RequestItem.FindIntransit(drow.Cells("colIntrItemid").Value.ToString)
                Dim source As String = If(transit Is Nothing, "", CirUtil.GetLocationName(transit("sourceid").ToString))
                dt.Rows.Add(drow.Cells("colIntrPatronname").Value.ToString, drow.Cells("colIntrBarcode").Value.ToString,
                            drow.Cells("colIntrTitle").Value.ToString, drow.Cells("colIntrSendtoLoc").Value.ToString,
                            drow.Cells("colIntrStatus").Value.ToString, source)
            End If
        Next
        ' Nothing checked means no table rows, so a prompt is shown and no preview opens.
        If dt.Rows.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการพิมพ์"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim preprint As New FrmCirDoc("INTRANSITITEM", dt, Nothing)
        preprint.Show()
    End Sub

    ''' <summary>
    ''' Clicks on the cancel column of a type 1 or 4 row cancel that transit. The user must give a
    ''' reason, which is cut to 500 characters, and any other column or row type does nothing.
    ''' </summary>
    Private Sub dgvRequestforLoan_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRequestforLoan.CellContentClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Dim cancel As Boolean
        Dim lstrequest As New List(Of String) From {"1", "4"}
        If Not lstrequest.Contains(dgvRequestforLoan.Rows(e.RowIndex).Cells("colRloanRtype").Value.ToString()) Then Exit Sub
        Dim requestid As String = dgvRequestforLoan.Rows(e.RowIndex).Cells("colRLoanreqID").Value.ToString()
        Dim strcol As String = dgvRequestforLoan.Columns(e.ColumnIndex).Name
        If strcol = dgvRequestforLoan.Columns("colRLoanCancelReq").Name Then
            Dim strMsg As String = ""
            strMsg = InputBox(getMessage("เหตุผลที่ยกเลิกการจัดส่ง"), getMessage("ข้อความ"))
            ' An empty reason, or a cancelled input box, which also gives an empty string, stops
            ' the cancel.
            If strMsg.Length = 0 Then
                MessageBox.Show(getMessage("โปรดระบุเหตุผล"), "", MessageBoxButtons.OK)
                Exit Sub
            End If
            strMsg = Mid(strMsg, 1, 500)
            Dim req As New RequestItem(requestid)
            cancel = req.DeleteBeforeTransit(strMsg, 4)
        End If
        ' The list is reloaded only when DeleteBeforeTransit reports success.
        If cancel Then
            ShowWaitingTransit()
            txtSendbarcode.Text = ""
            txtSendbarcode.Select()
        End If
    End Sub

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        ShowWaitingTransit()
        txtSendbarcode.Select()
    End Sub

    ''' <summary>
    ''' Clearing the search box shows every waiting row again on the next key press, without waiting
    ''' for Enter.
    ''' </summary>
    Private Sub tstfindbarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles tstfindbarcode.KeyDown
        If tstfindbarcode.Text = "" Then
            For Each drrow As DataGridViewRow In dgvRequestforLoan.Rows
                drrow.Visible = True
            Next
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            ' Resetting the combo to "All" first runs its handler, which shows every row, so the
            ' search starts from the full list.
            cbodatatype.ComboBox.SelectedIndex = 0
            For Each dr As DataGridViewRow In dgvRequestforLoan.Rows
                ' The search is a case-insensitive substring match.
                dr.Visible = LCase(dr.Cells("colRLoanBarcode").Value).Contains(LCase(tstfindbarcode.Text.Trim))
            Next
        End If
    End Sub
End Class
