' Manages library resource-delivery requests stored in an Oracle database. It reads request
' headers and their item rows, loads lookup lists for the officer screens, validates page ranges,
' calculates fees, and applies transactional state changes as items are accepted, rejected,
' packed, sent and received. An instance is usually built with a request id: the constructor loads
' the header into private fields and the items into a DataTable, and later methods rely on that
' requestid and userid. Each state change opens one connection, runs all its statements on one
' OracleCommand inside one transaction, writes item and request history rows, and commits or rolls
' back as a unit. Failures come back through GetError, a Boolean result or a message box,
' depending on the method.
Option Strict Off
Imports Circulation.CirMod
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
''' <summary>
''' Instance members work on the single request loaded into this object. Shared members are
''' standalone lookups that take every id they need as an argument.
''' </summary>
Public Class ResourceDelivery
    Const formid = 56
    ''' <summary>
    ''' Values of Roman numerals, looked up by name in RomanToInt through Enum.Parse. Each member
    ''' name must therefore be exactly one uppercase letter, and any letter not listed here makes
    ''' the parse throw.
    ''' </summary>
    Private Enum RomanDicimal
        I = 1
        V = 5
        X = 10
        L = 50
        C = 100
        D = 500
        M = 1000
    End Enum

#Region "Variable"

    ''' <summary>
    ''' Scratch buffer for SQL text. Almost every instance method overwrites it, so its content is
    ''' meaningful only inside the method that has just built it.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Holds the most recent failure message recorded by any method of this instance. Methods
    ''' assign it when something fails but do not clear it on success, so read GetError right after
    ''' the call being checked.
    ''' </summary>
    Dim errmsg_ As String
    ''' <summary>
    ''' Request context for this object. The constructor sets requestid, which most instance queries
    ''' and updates bind. GetRequestDetails fills userid, ddtypeid and Currentprocessid from the
    ''' header row, and userid then scopes the queries in UserReceived. sendmail uses sendfileemail
    ''' as the mail recipient.
    ''' </summary>
    Dim requestid, userid, ddtypeid, Currentprocessid, sendfileemail As String
    ''' <summary>
    ''' Backing fields for the public properties. GetRequestDetails fills them from the header row,
    ''' and sendmail copies downloadlink_ and officernote_ into the mail body.
    ''' </summary>
    Dim shippingcost_ As Double
    Dim trackingcode_ As String
    Dim logisticcompid_ As String
    Dim downloadlink_ As String
    Dim Pointname_ As String
    Dim Deliverydate_ As String
    Dim Deliverytime_ As String
    Dim officernote_ As String
    ''' <summary>
    ''' dtrequest holds the header row read by GetRequestDetails. dtreqitem holds the item rows read
    ''' by GetItemsDetials, and sendmail filters it for titles.
    ''' </summary>
    Dim dtrequest, dtreqitem As DataTable
    Friend Enum changetype
        [Nothing] = 0
        Pageno = 1
        Copy = 2
        item = 2
        Shipping = 4
        PacktoPointdelivery = 7
        PacktohomeDelivery = 9
        OfficerSendfile = 10
        RejectItem = 3
        ChangePoint = 11
    End Enum
    ''' <summary>
    ''' Action codes written to the actid column of lib_ndditemhistory. Members after the first
    ''' number themselves 2, 3 and so on up to 16, so inserting or reordering a member changes the
    ''' stored code of every later one.
    ''' </summary>
    Friend Enum ActId
        CreateRequestbymember = 1
        RejectedByMember
        RejectedByOfficer
        OfficerAccept
        OfficerChangeInfo
        MemberApproveChange
        PacktoDelevery_Point
        MemberReceived_point
        OfficerSendfile
        PacktoDelivery_home
        MemberReceived_home
        CreateRequestbyOfficer
        MemberChangeInfo
        OfficerReceivePointDelivery
        OfficerUpdateInfo_nolog
        GrabOutForDelivery
    End Enum
    ''' <summary>
    ''' Process ids stored in rqcurrentprocess for requests and rdcurrentprocess for items, numbered
    ''' 1 to 12 in declaration order. Several queries use the same numbers as literals, for example
    ''' (1,4) for OrderSent and OrderReceived, or "3" for RejectedByOfficer, so the order here has
    ''' to stay fixed.
    ''' </summary>
    Friend Enum RQProcessID
        OrderSent = 1
        RejectedByMember
        RejectedByOfficer
        OrderReceived
        WaitingForApprove
        WaitingForTransit2Point
        DeliveredPoint
        DeliveredFile
        Intransit2Home
        DeliveredHome
        WaitingforReceive
        IntransitPoint
    End Enum
    ''' <summary>
    ''' Condition codes written to condid in lib_nddreqhistory, numbered 1 to 18 in declaration
    ''' order. RejectRequest and RejectReqItem pass the literals "5" and "9", which are AllitemIs3
    ''' and SomeItemIs3 in this numbering.
    ''' </summary>
    Friend Enum RQCond
        AllItemIs1 = 1
        SomeItemIs11
        SomeItemIs2
        AllitemIs2
        AllitemIs3
        allactiveIs4
        SomeActiveIs12
        SomeItemIs5
        SomeItemIs3
        allactiveIs6
        allactiveIs7
        allactiveIs8
        allactiveIs9
        allactiveIs10
        ChangeShippingcost
        ChangeTotalcost
        AllactiveIs13
        AllActiveIs14
    End Enum
#End Region

#Region "Property"

    ''' <summary>
    ''' Shipping cost loaded by GetRequestDetails; an empty column becomes 0. Setting this property
    ''' changes only this object. The database is written only by UpdateAcceptRequest or
    ''' UpdateRequest, which take their values from NDDRequestData.
    ''' </summary>
    Public Property ShippingCost() As Double
        Get
            Return shippingcost_
        End Get
        Set(ByVal value As Double)
            shippingcost_ = value
        End Set
    End Property
    Public Property Trackingcode() As String
        Get
            Return trackingcode_
        End Get
        Set(ByVal value As String)
            trackingcode_ = value
        End Set
    End Property
    Public Property LogisticCompID() As String
        Get
            Return logisticcompid_
        End Get
        Set(ByVal value As String)
            logisticcompid_ = value
        End Set
    End Property
    Public Property DownloadLink() As String
        Get
            Return downloadlink_
        End Get
        Set(ByVal value As String)
            downloadlink_ = value
        End Set
    End Property
    Public Property PointName() As String
        Get
            Return Pointname_
        End Get
        Set(ByVal value As String)
            Pointname_ = value
        End Set
    End Property
    ''' <summary>
    ''' Raw POINTDELVDATE text as stored. getdeliveryAddress reformats the same column for display,
    ''' but this property returns it unchanged.
    ''' </summary>
    Public Property DeliveryDate() As String
        Get
            Return Deliverydate_
        End Get
        Set(ByVal value As String)
            Deliverydate_ = value
        End Set
    End Property
    Public Property DeliveryTime() As String
        Get
            Return Deliverytime_
        End Get
        Set(ByVal value As String)
            Deliverytime_ = value
        End Set
    End Property
    Public Property officerNote() As String
        Get
            Return officernote_
        End Get
        Set(ByVal value As String)
            officernote_ = value
        End Set
    End Property
    ''' <summary>
    ''' Returns errmsg_. It is empty until some method records a failure, and it keeps the last
    ''' message after that.
    ''' </summary>
    Public ReadOnly Property GetError() As String
        Get
            Return errmsg_
        End Get
    End Property

#End Region

#Region "functions"
    ''' <summary>
    ''' Turns a comma-separated value list into numbered bind placeholders for an IN clause, adding
    ''' one SQLParam per value to paramlst. Spaces and then single quotes around each value are
    ''' trimmed. Example: "3, '5',7" with prefix "procid" adds :procid0=3, :procid1=5 and
    ''' :procid2=7, and returns ":procid0,:procid1,:procid2". An empty string still produces one
    ''' placeholder bound to an empty value.
    ''' </summary>
    Private Shared Function BindInList(ByVal values As String, ByVal prefix As String, ByVal paramlst As List(Of SQLParam)) As String
        Dim names As New List(Of String)
        Dim index As Integer = 0
        For Each value As String In values.Split(","c)
            Dim name As String = ":" & prefix & index.ToString
            paramlst.Add(New SQLParam(name, value.Trim.Trim("'"c), , 100))
            names.Add(name)
            index += 1
        Next
        Return String.Join(",", names)
    End Function

    ''' <summary>
    ''' Finds delivery requests for an item where both the request and the item are still at process
    ''' 1 or 4, oldest request first, optionally limited to one user. A database error is shown in a
    ''' message box with code 03.56.0.1. Exceptions are swallowed, and dt is returned as it stood.
    ''' </summary>
    Public Shared Function CurrentRDItemtocheckout(ByVal itemid As String, Optional ByVal userid As String = "") As DataTable
        Dim strsql As String
        Dim res, sqmsg As String
        Dim dt As DataTable
        Dim clsdb As New DbExecute
        res = "0"
        Try
            strsql = "select * from lib_nddrequest n left join lib_nddreqitem i on n.requestid = i.requestid "
            strsql = strsql & " where i.itemid= :itemid "
            ' The userid clause and its parameter are added under the same condition, so
            ' placeholders and parameters stay paired.
            If userid <> "" Then strsql = strsql & " and userid =:userid "
            strsql = strsql & " and (rqcurrentprocess in (1,4))"
            strsql = strsql & " and (rdcurrentprocess in (1,4))"
            strsql = strsql & " order by requestdate, requesttime "
            Dim comd As New List(Of SQLParam)
            comd.Add(New SQLParam(":itemid", itemid, , 100))
            If userid <> "" Then comd.Add(New SQLParam(":userid", userid, , 100))
            dt = clsdb.GetRows(strsql, comd.ToArray())
            ' A Nothing table marks a failed query. The message box appears only when DbExecute
            ' also reports error text; otherwise Nothing is returned silently.
            If dt Is Nothing Then
                If clsdb.GetError <> "" Then
                    sqmsg = String.Format("{0}.{1}.{2}.{3}", "03", formid, res, "1")
                    MessageBox.Show(sqmsg & vbNewLine & clsdb.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns active request headers (requeststatus 1) with a display caption and the member's
    ''' barcode. requestid may be a comma-separated list bound through BindInList, and id restricts
    ''' the result to one userid. Passing "" for an argument drops that filter, so two empty
    ''' arguments return every active request.
    ''' </summary>
    Friend Function GetRequestHeader(ByVal id As String, ByVal requestid As String) As DataTable
        Dim dt As New DataTable
        Try

            Dim paramlst As New List(Of SQLParam)
            Dim clsdb As New DbExecute
            ' headerdsp joins three parts. The first is the English type name, or the Thai name
            ' when the English one is null. The second is the text ' From '. The third is the
            ' location initial, or the location's Thai name when the initial is null.
            strSQL = " select nvl(T.DDTYPENAMEENG,t.ddtypenamethai) || ' From ' || nvl(L.LOCATIONINITIAL ,L.LOCATIONNAMETHAI) headerdsp, n.ddtypeid, "
            strSQL &= " n.*, u.barcode "
            strSQL &= " from lib_nddrequest n"
            strSQL &= " left join lib_nddtype t on n.ddtypeid = t.ddtypeid"
            strSQL &= " left join lib_ptuser u on u.userid = n.userid"
            strSQL &= " left join lib_location l on n.locationid = l.locationid"
            strSQL &= " where requeststatus = 1"
            ' Each id in the list gets its own bind variable instead of being pasted into the SQL
            ' text.
            If requestid <> "" Then
                strSQL &= " and requestid in (" & BindInList(requestid, "rqid", paramlst) & ")"
            End If
            If id <> "" Then
                strSQL &= " and userid = :userid"
                paramlst.Add(New SQLParam(":userid", id, , 100))
            End If

            dt = clsdb.GetRows(strSQL, paramlst.ToArray())
            If clsdb.GetError <> "" Then
                errmsg_ = clsdb.GetError
            End If
            clsdb.CloseConn()
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists active requests for an officer overview, newest first by requestdate and then
    ''' requesttime. processid is a comma-separated list of request process ids, and "" means all
    ''' processes. locationid "0" means all locations. Each row also carries the patron's name, the
    ''' process name and the summed fee of the request's active items.
    ''' </summary>
    Friend Function GetRequestHeaderAll(ByVal processid As String, ByVal locationid As String) As DataTable
        Dim dt As New DataTable
        Try

            Dim paramlst As New List(Of SQLParam)
            Dim clsdb As New DbExecute
            strSQL = " select nvl(T.DDTYPENAMEENG,t.ddtypenamethai) || ' From ' || nvl(L.LOCATIONINITIAL ,L.LOCATIONNAMETHAI) headerdsp, n.ddtypeid, "
            strSQL &= " n.*, u.barcode ,f.totalfee , f.prefixabbnamethai ||  m.fnamethai || ' ' || m.lnamethai  patronname, p.reqprocess "
            strSQL &= " from lib_nddrequest n"
            strSQL &= " left join lib_nddtype t on n.ddtypeid = t.ddtypeid"
            strSQL &= " left join lib_ptuser u on u.userid = n.userid"
            strSQL &= " left join lib_ptmember m on u.memberid = m.memberid"
            strSQL &= " left join lib_prefix f on m.prefixid = f.prefixid"
            strSQL &= " left join lib_location l on n.locationid = l.locationid"
            strSQL &= " left join lib_nddreqprocess p on n.rqcurrentprocess = p.reqprocessid"
            ' The subquery sums feeprice only over items with rdstatus 1. Items switched to
            ' rdstatus 0 do not count, and a request with no such item gets a null totalfee.
            strSQL &= " left join ( select requestid , sum(feeprice) totalfee from lib_nddreqitem where rdstatus = 1 group by requestid) f on n.requestid = f.requestid"
            strSQL &= " where requeststatus = 1"
            If processid <> "" Then
                strSQL &= " and rqcurrentprocess in (" & BindInList(processid, "procid", paramlst) & ")"
            End If
            ' "0" is the all-locations value here, not an empty string.
            If locationid <> "0" Then
                strSQL &= " and n.locationid =:locationid "
                paramlst.Add(New SQLParam(":locationid", locationid, , 100))
            End If
            strSQL &= " order by requestdate desc, requesttime desc"

            dt = clsdb.GetRows(strSQL, paramlst.ToArray())
            If clsdb.GetError <> "" Then
                errmsg_ = clsdb.GetError
            End If
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return dt
    End Function


    ''' <summary>
    ''' Counts active requests using the same process and location filters as GetRequestHeaderAll.
    ''' It returns 0 when the query throws, and the message goes to errmsg_.
    ''' </summary>
    Friend Function GetCountRequestAll(ByVal processid As String, ByVal locationid As String) As Integer
        Dim intresult As New Integer
        Try
            Dim paramlst As New List(Of SQLParam)
            Dim clsdb As New DbExecute
            strSQL = " select count(*) "
            strSQL &= " from lib_nddrequest n"
            strSQL &= " left join lib_nddtype t on n.ddtypeid = t.ddtypeid"
            strSQL &= " left join lib_ptuser u on u.userid = n.userid"
            strSQL &= " left join lib_location l on n.locationid = l.locationid"
            strSQL &= " where requeststatus = 1"
            If processid <> "" Then
                strSQL &= " and rqcurrentprocess in (" & BindInList(processid, "procid", paramlst) & ")"
            End If
            If locationid <> "0" Then
                strSQL &= " and n.locationid =:locationid "
                paramlst.Add(New SQLParam(":locationid", locationid, , 100))
            End If

            ' The scalar returned by the query is converted to Integer implicitly, which Option
            ' Strict Off allows.
            intresult = clsdb.ExecuteScalar(strSQL, paramlst.ToArray())
            If clsdb.GetError <> "" Then
                errmsg_ = clsdb.GetError
            End If
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return intresult
    End Function
    ''' <summary>
    ''' Creates an object with no request loaded, for the lookups and methods that receive their own
    ''' ids. requestid stays Nothing.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Loads the request header first, which sets userid, ddtypeid, the current process and the
    ''' delivery fields. It then loads the active items into dtreqitem. Errors from either load are
    ''' stored in errmsg_ instead of being thrown.
    ''' </summary>
    Public Sub New(ByVal requestid As String)
        Me.requestid = requestid
        GetRequestDetails()
        GetItemsDetials()
    End Sub

    ''' <summary>
    ''' Maps a public request code to its internal requestid. It returns "" when the lookup throws.
    ''' </summary>
    Friend Shared Function Getrequestid(ByVal requestcode As String) As String
        Dim requestid As String = ""
        Try
            Dim clsdb As New DbExecute
            requestid = clsdb.GetResult("select requestid from lib_nddrequest where requestcode = :requestcode", New SQLParam(":requestcode", requestcode, , 100))
        Catch ex As Exception
        End Try
        Return requestid
    End Function
    ''' <summary>
    ''' Returns the Thai name of a delivery type, or "" when the lookup throws.
    ''' </summary>
    Friend Shared Function GetDDtypename(ByVal ddtypeid As String) As String
        Dim ddtypename As String = ""
        Try
            Dim clsdb As New DbExecute
            ddtypename = clsdb.GetResult("select ddtypenamethai from lib_nddtype where ddtypeid = :ddtypeid", New SQLParam(":ddtypeid", ddtypeid, , 100))
        Catch ex As Exception
        End Try
        Return ddtypename
    End Function

    ''' <summary>
    ''' Reads the request's current process id and process name into the ByRef arguments and returns
    ''' True. It returns False on a database error, when no request row exists, or on an exception.
    ''' In those cases the ByRef arguments keep whatever the caller passed in.
    ''' </summary>
    Friend Shared Function GetCurrentProcess(ByVal requestid As String, ByRef currentprocessid As String, ByRef currentprocessname As String) As Boolean
        Dim dt As New DataTable
        Dim strSQL As String
        Dim clsdb As New DbExecute
        Try
            strSQL = "select rqcurrentprocess , p.reqprocess from lib_nddrequest n"
            strSQL = strSQL & " left join lib_nddreqprocess p on n.rqcurrentprocess = p.reqprocessid"
            strSQL = strSQL & " where  n.requestid = :requestid"
            dt = clsdb.GetRows(strSQL, New SQLParam(":requestid", requestid, , 100))
            If clsdb.GetError <> "" Then
                Return False
            Else
                ' A request id with no header row is treated as a failure, not as an empty result.
                If dt.Rows.Count = 0 Then
                    Return False
                Else
                    With dt.Rows(0)
                        currentprocessid = .Item("rqcurrentprocess").ToString
                        currentprocessname = .Item("reqprocess").ToString
                    End With
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Finds requests of ddtypeid 2 that still hold the item with this barcode, where the request
    ''' is at process 1 or 4 and the item has controlstatus 1. The joins are left joins, but the
    ''' WHERE conditions on i and m drop rows without a match. Several rows can come back if more
    ''' than one such request exists. An exception leaves an empty table.
    ''' </summary>
    Friend Shared Function GetrequestidByItembarcode(ByVal barcode As String) As DataTable
        Dim dt As New DataTable
        Try
            Dim clsdb As New DbExecute
            Dim strSQL As String
            strSQL = "select r.requestid from lib_nddreqitem r "
            strSQL &= " Left join lib_item i on r.itemid = i.itemid "
            strSQL &= " left join lib_nddrequest m on r.requestid = m.requestid"
            strSQL &= " where i.barcode = :barcode"
            strSQL &= " and i.controlstatus = 1"
            strSQL &= " and m.rqcurrentprocess in (1,4) and m.ddtypeid = 2"
            dt = clsdb.GetRows(strSQL, New SQLParam(":barcode", barcode, , 100))
        Catch
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Loads the header row for requestid into dtrequest and copies its delivery fields into the
    ''' fields behind the properties. When no row is found, those fields keep their previous values.
    ''' Errors go to errmsg_.
    ''' </summary>
    Friend Function GetRequestDetails() As DataTable
        dtrequest = New DataTable
        Try
            strSQL = " select nvl(T.DDTYPENAMEENG,t.ddtypenamethai) || ' From ' || nvl(L.LOCATIONINITIAL ,L.LOCATIONNAMETHAI) headerdsp, n.ddtypeid"
            strSQL &= " ,p.reqprocess,n.* "
            strSQL &= " from lib_nddrequest n"
            strSQL &= " left join lib_nddtype t on n.ddtypeid = t.ddtypeid"
            strSQL &= " left join lib_location l on n.locationid = l.locationid"
            strSQL &= " left join lib_nddreqprocess p on n.rqcurrentprocess = p.reqprocessid"
            strSQL &= " where  requestid = :requestid"
            Dim clsdb As New DbExecute
            dtrequest = clsdb.GetRows(strSQL, New SQLParam(":requestid", requestid, , 100))
            If clsdb.GetError <> "" Then errmsg_ = clsdb.GetError
            If Not IsNothing(dtrequest) Then
                If dtrequest.Rows.Count > 0 Then
                    With dtrequest.Rows(0)
                        userid = .Item("userid").ToString()
                        ddtypeid = .Item("ddtypeid").ToString
                        Currentprocessid = .Item("rqcurrentprocess").ToString
                        ' An empty shippingcost column becomes 0. Any other value is converted to
                        ' Double by the late-bound assignment.
                        shippingcost_ = If(.Item("shippingcost").ToString = "", 0, .Item("shippingcost"))
                        trackingcode_ = .Item("trackingcode").ToString
                        logisticcompid_ = .Item("logisticcompid").ToString
                        downloadlink_ = .Item("downloadlink").ToString
                        Pointname_ = .Item("pointname").ToString
                        ' Goes through the DeliveryDate property setter, which writes the same
                        ' Deliverydate_ field the neighbouring lines write directly.
                        DeliveryDate = .Item("POINTDELVDATE").ToString
                        Deliverytime_ = .Item("POINTDELVTIME").ToString
                        officernote_ = .Item("OFFICERNOTE").ToString
                    End With
                End If
            End If
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return dtrequest
    End Function

    ''' <summary>
    ''' Loads the request's items into dtreqitem with request type, process description, title, call
    ''' number and any loan dates. Onlyactive, True by default, limits the result to rows with
    ''' rdstatus 1. Pass False to include inactive rows as well.
    ''' </summary>
    Friend Function GetItemsDetials(Optional ByVal Onlyactive As Boolean = True) As DataTable
        dtreqitem = New DataTable
        Try
            strSQL = " select t.ddreqtype, "
            ' A row without an itemid takes its barcode column from jmarcid and its title from
            ' lib_srljfilter. A row with an itemid uses that item's barcode and its bib record's
            ' title.
            strSQL &= " case when r.itemid is null then r.jmarcid else i.barcode end as barcode,"
            strSQL &= " case when r.itemid is null then j.title else f.title end as title, P.ACTDETAIL,"
            strSQL &= " i.callno, c.checkoutdate , c.checkouttime, c.duedate, c.duetime,c.cirid, i.callno, r.* from lib_nddreqitem r"
            strSQL &= " left join lib_item i on r.itemid = i.itemid "
            strSQL &= " left join lib_bibinfo f on f.bibid= i.bibid "
            strSQL &= " left join lib_nddrequesttype t on t.ddreqtypeid = R.DDREQTYPEID"
            strSQL &= " left join lib_srljfilter j on j.jmarcid = r.jmarcid "
            strSQL &= " left join lib_nddprocess p on R.RDCURRENTPROCESS = P.PROCESSID "
            ' The loan columns from lib_circulation stay null until the request item has a cirid.
            strSQL &= " left join lib_circulation c on c.cirid = r.cirid "
            strSQL &= " where r.requestid = :requestid "
            If Onlyactive Then
                strSQL &= " and r.rdstatus = 1 "
            End If

            Dim clsdb As New DbExecute
            dtreqitem = clsdb.GetRows(strSQL, New SQLParam(":requestid", requestid, , 100))
            If clsdb.GetError <> "" Then errmsg_ = clsdb.GetError
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return dtreqitem
    End Function

    ''' <summary>
    ''' Logistic companies sorted by name, for a selection list.
    ''' </summary>
    Friend Function load_logstComp() As DataTable
        Dim dt As New DataTable
        Try
            strSQL = "select * from lib_nddlogisticcomp order by logisticcompname"
            Dim clsdb As New DbExecute
            dt = clsdb.GetRows(strSQL, New SQLParam() {})
            If clsdb.GetError <> "" Then errmsg_ = clsdb.GetError
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Active delivery points only (status 1), sorted by name.
    ''' </summary>
    Friend Function Load_ddpoint() As DataTable
        Dim dt As New DataTable
        Try
            strSQL = "select * from lib_nddpoint where status = 1 order by pointname"
            Dim clsdb As New DbExecute
            dt = clsdb.GetRows(strSQL, New SQLParam() {})
            If clsdb.GetError <> "" Then errmsg_ = clsdb.GetError
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns the point's name, or "" when the lookup throws. Errors are not passed on to the
    ''' caller.
    ''' </summary>
    Friend Shared Function getDDPointname(ByVal pointid As String) As String
        Dim ddpointname As String = ""
        Try
            Dim strsql As String
            strsql = "select pointname from lib_nddpoint where pointid = :pointid"
            Dim clsdb As New DbExecute
            ddpointname = clsdb.GetResult(strsql, New SQLParam(":pointid", pointid, , 100))
            If clsdb.GetError <> "" Then
            End If
        Catch ex As Exception
        End Try
        Return ddpointname
    End Function
    ''' <summary>
    ''' All districts, or only those of one province when provinceid is given, sorted by district
    ''' name.
    ''' </summary>
    Friend Function Load_district(Optional ByVal provinceid As String = "") As DataTable
        Dim dt As New DataTable
        Dim paramlst As New List(Of SQLParam)
        Try
            strSQL = "select * from lib_adddistrict "
            If provinceid <> "" Then
                strSQL &= " where provinceid = :provinceid "
                paramlst.Add(New SQLParam(":provinceid", provinceid, , 100))
            End If
            strSQL &= "order by districtname"
            Dim clsdb As New DbExecute
            dt = clsdb.GetRows(strSQL, paramlst.ToArray())
            If clsdb.GetError <> "" Then errmsg_ = clsdb.GetError
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return dt
    End Function
    Friend Function Load_province() As DataTable
        Dim dt As New DataTable
        Try
            strSQL = "select * from lib_addprovince order by provincename"
            Dim clsdb As New DbExecute
            dt = clsdb.GetRows(strSQL, New SQLParam() {})
            If clsdb.GetError <> "" Then errmsg_ = clsdb.GetError
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Looks up the display name of a request process id. It returns Nothing if the lookup throws
    ''' before any value is assigned.
    ''' </summary>
    Friend Function GetReqProcess(ByVal reqpreocessid As Integer) As String
        Dim reqprocessname As String
        Try
            strSQL = "select reqprocess from lib_nddreqprocess where reqprocessid = :reqprocessid "
            Dim clsdb As New DbExecute
            reqprocessname = clsdb.GetResult(strSQL, New SQLParam(":reqprocessid", reqpreocessid.ToString, , 100))
            If clsdb.GetError <> "" Then errmsg_ = clsdb.GetError
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return reqprocessname
    End Function
    ''' <summary>
    ''' Returns reqprocessid and remarkstatus for one process, or for all processes in id order when
    ''' the argument is left at its default "".
    ''' </summary>
    Friend Function GetReqProcessStatus(Optional ByVal reqpreocessid As String = "") As DataTable
        Dim dtstatus As DataTable
        Try
            strSQL = "select reqprocessid, remarkstatus from lib_nddreqprocess "
            If reqpreocessid <> "" Then
                strSQL &= " where reqprocessid=:reqprocessid"
            End If
            strSQL &= " order by reqprocessid"
            Dim clsdb As New DbExecute
            dtstatus = clsdb.GetRows(strSQL, New SQLParam(":reqprocessid", reqpreocessid, , 100))
            If clsdb.GetError <> "" Then errmsg_ = clsdb.GetError
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return dtstatus
    End Function
    ''' <summary>
    ''' Fee policy of active request types (statusid 1), optionally for one type. Null costrate and
    ''' maxtotalcost are returned as 0. Errors are not reported, and an exception returns the empty
    ''' table.
    ''' </summary>
    Friend Function getReqtypeFeePolicy(Optional ByVal ddreqtypeid As String = "") As DataTable
        Dim dt As New DataTable
        Try
            strSQL = " select ddreqtypeid, nvl(costrate,0) costrate, nvl(maxtotalcost,0) maxtotalcost "
            strSQL &= " from lib_nddrequesttype"
            strSQL &= " where statusid = 1"
            If ddreqtypeid <> "" Then
                strSQL &= " and ddreqtypeid = :ddreqtypeid"
            End If
            Dim clsdb As New DbExecute
            dt = clsdb.GetRows(strSQL, New SQLParam(":ddreqtypeid", ddreqtypeid, , 100))
            If clsdb.GetError <> "" Then
            End If
        Catch
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Fee for cn units of a request type: cn times costrate, capped at maxtotalcost. Example:
    ''' costrate 2 and cn 30 give 60, and with maxtotalcost 50 the result is 50. With no policy row
    ''' the fee is 0. A null maxtotalcost is read as 0, so any positive product is then capped to 0.
    ''' </summary>
    Friend Function CalProcessFee(ByVal reqtype As String, ByVal cn As Integer) As Double
        Dim fee As Double
        Try
            Dim dt As DataTable = getReqtypeFeePolicy(reqtype)
            If IsNothing(dt) OrElse dt.Rows.Count = 0 Then
            Else
                ' CInt rounds the rate to a whole number with banker's rounding before
                ' multiplying, so 2.5 becomes 2 and 3.5 becomes 4. The cap is rounded the same
                ' way.
                fee = cn * CInt(dt.Rows(0).Item("costrate"))
                If fee > CInt(dt.Rows(0).Item("maxtotalcost")) Then
                    fee = CInt(dt.Rows(0).Item("maxtotalcost"))
                End If
            End If
        Catch ex As Exception
            errmsg_ = ex.Message
        End Try
        Return fee
    End Function

    ''' <summary>
    ''' Reads picture-server settings row 12 and fills the computed url column. The url is the
    ''' protocol, the server address, '/', the folder path and a trailing '/'. Returns Nothing if
    ''' anything throws, including when no table comes back.
    ''' </summary>
    Friend Function GetPaySlipServer() As DataTable
        Dim dt As New DataTable
        Try
            ' The literal '' url adds an empty column to the result, so the next step can write
            ' the built address into it in place.
            strSQL = "select picprotocal,serveraddr,folderpath, picusername, picpassword,'' url from lib_picparameter where parameterid=12 "
            Dim clsdb As New DbExecute
            dt = clsdb.GetRows(strSQL, New SQLParam() {})
            If dt.Rows.Count > 0 Then
                dt.Rows(0).Item("url") = String.Format("{0}{1}/{2}/", dt.Rows(0).Item("picprotocal").ToString, dt.Rows(0).Item("serveraddr").ToString, dt.Rows(0).Item("folderpath").ToString)
            End If
        Catch ex As Exception
            Return Nothing
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Validates a page specification such as "1-3,5,iv-vi" and returns the number of distinct
    ''' pages in countpage. Spaces are removed, the text is upper-cased, and entries are split on
    ''' commas and then on '-'. Arabic and Roman pages are collected in separate lists. countpage is
    ''' overwritten at the end with the combined list sizes, so the running increments inside the
    ''' loop do not affect the returned count.
    ''' </summary>
    Friend Function CheckPageformat(ByVal page As String, ByRef countpage As Integer) As Boolean
        Dim result As Boolean
        Dim valcharlst As New List(Of String)
        valcharlst.AddRange(New String() {"I", "V", "X", "L", "C", "D", "M"})
        Dim plist As New List(Of String)
        Dim rlist As New List(Of String)
        Dim isRoman As Boolean
        page = page.ToUpper
        Try
            ' Replace strips every space first, so "1 - 3" is read as "1-3".
            Dim split() As String = Replace(page, " ", "").Split(",")
            For Each dp As String In split
                Dim isnumber() As String = dp.Split("-")
                For Each n As String In isnumber
                    ' isRoman is reset for each part. It is set when the part is not numeric but
                    ' consists only of I, V, X, L, C, D or M, so after this loop it reflects the
                    ' entry's last part. An empty part has no characters to reject, so it also
                    ' ends up flagged as Roman.
                    isRoman = False
                    If Not IsNumeric(n) Then
                        For Each c As Char In n
                            If Not valcharlst.Contains(c) Then
                                errmsg_ = "Page must be number"
                                result = False
                                Exit Try
                            End If
                        Next
                        isRoman = True
                    End If
                Next
                ' Two parts form a range. Example: "3-5" adds 3, 4 and 5 to plist. "5-3" fails
                ' with "Wrong format", and "0-2" fails the zero check.
                Select Case isnumber.Length
                    Case 2

                        If IsNumeric(isnumber(0)) AndAlso IsNumeric(isnumber(1)) Then
                            Dim start As Integer = If(isnumber(0) = "", 0, CInt(isnumber(0)))
                            Dim last As Integer
                            last = If(isnumber(1) = "", 0, CInt(isnumber(1)))
                            If start > last Then
                                errmsg_ = "Wrong format"
                                result = False
                                Exit Try
                            End If
                            If start.Equals(0) OrElse last.Equals(0) Then
                                errmsg_ = "Page no. can not be zero."
                                result = False
                                Exit Try
                            End If
                            ' A range with equal ends, such as "4-4", counts as one page.
                            If start = last Then
                                countpage += 1
                                If Not plist.Contains(start.ToString) Then
                                    plist.Add(start.ToString)
                                End If
                            Else
                                countpage = countpage + (last - start) + 1
                                For i = start To last
                                    If Not plist.Contains(i.ToString) Then
                                        plist.Add(i.ToString)
                                    End If
                                Next
                            End If
                        ElseIf isRoman Then
                            ' Roman ranges are converted with RomanToInt and expanded into rlist
                            ' as integers, so "IV-VI" adds 4, 5 and 6.
                            Dim rstart As Integer = RomanToInt(isnumber(0))
                            Dim rlast As Integer = RomanToInt(isnumber(1))
                            If rstart = rlast Then
                                countpage += 1
                                If Not rlist.Contains(rstart.ToString) Then
                                    rlist.Add(rstart.ToString)
                                End If
                            Else
                                If rstart > rlast Then
                                    errmsg_ = "Wrong format"
                                    result = False
                                    Exit Try
                                End If
                                countpage = countpage + (rlast - rstart) + 1
                                For i = rstart To rlast
                                    If Not rlist.Contains(i.ToString) Then
                                        rlist.Add(i.ToString)
                                    End If
                                Next
                            End If
                        Else
                            errmsg_ = "Wrong format"
                            result = False
                            Exit Try
                        End If
                    ' A single page. An empty entry, such as the middle of "1,,2" or a trailing
                    ' comma, is skipped without an error. Roman pages are stored as their integer
                    ' value.
                    Case 1
                        If isnumber(0) <> "" Then
                            countpage += 1
                            If isRoman Then
                                If Not rlist.Contains(RomanToInt(isnumber(0)).ToString) Then
                                    rlist.Add(RomanToInt(isnumber(0)).ToString)
                                End If
                            Else
                                ' Page 0 is refused, matching the zero check for ranges.
                                If CInt(isnumber(0)) = 0 Then
                                    errmsg_ = "Page no. can not be zero."
                                    result = False
                                    Exit Try
                                End If
                                If Not plist.Contains(isnumber(0)) Then
                                    plist.Add(isnumber(0))
                                End If
                            End If
                        End If
                    ' Three or more parts, as in "1-2-3", are rejected.
                    Case Else
                        errmsg_ = "Wrong format"
                        result = False
                        Exit Try
                End Select
            Next
            ' result becomes True only when every entry has passed. Exit Try and any exception,
            ' for example a number too large for CInt, leave it False.
            result = True
        Catch ex As Exception
        End Try
        ' Distinct page count. For "1-3,2,iv", plist holds 1, 2 and 3 and rlist holds 4, giving 4.
        ' The lists are kept separate, so "4,iv" counts as 2.
        countpage = rlist.Count + plist.Count
        Return result
    End Function

    ''' <summary>
    ''' Converts a Roman numeral by adding symbol values from left to right. A symbol followed by a
    ''' larger one is paired with it and contributes the difference. Example: "MCMXC" gives 1000,
    ''' then CM as 900, then XC as 90, for a total of 1990. "N" returns 0. A character that is not a
    ''' RomanDicimal name makes Enum.Parse throw.
    ''' </summary>
    Public Shared Function RomanToInt(ByVal strroman As String) As Integer
        strroman = strroman.ToUpper.Trim
        If strroman = "N" Then Return 0
        Dim i As Integer = 0
        Dim list As New ArrayList
        Dim cprev, cnext, cpprev As Integer
        cprev = 1000
        While i < strroman.Length
            Dim c As Char = strroman(i)
            cnext = CInt([Enum].Parse(GetType(RomanDicimal), c.ToString))
            cpprev = 0
            ' When a larger symbol follows, both are consumed in one step. For "IV", 5 - 1 = 4 is
            ' added and i moves past the V.
            If i < strroman.Length - 1 Then
                Dim cp As Char = strroman(i + 1)
                cpprev = CInt([Enum].Parse(GetType(RomanDicimal), cp.ToString))
                If cpprev > cnext Then
                    cprev = cnext - 1
                    cnext = cpprev - cnext
                    i += 1
                End If
            End If
            list.Add(cnext)
            i += 1
        End While
        Dim sum As Integer = 0
        For Each n As Integer In list
            sum = sum + n
        Next
        Return sum
    End Function

    ''' <summary>
    ''' Rejects the whole request as the officer inside one transaction. Every item still at process
    ''' 1, 5 or 11 moves to 3 with rdstatus 0 and changeflag 1, and gets an item history row with
    ''' actid 3. The request gets history condid 5 and moves to process 3. Returns True only after
    ''' the commit. An error inside the transaction rolls back without a message and returns False.
    ''' </summary>
    Friend Function RejectRequest() As Boolean
        Dim res As Boolean = False
        Dim clsdb As New DbExecute
        Try
            If clsdb.OpenConn Then
                ' Every statement below reuses this one command, so all of them run in the
                ' transaction assigned here. OracleCommand binds parameters by position by
                ' default, so each group of Add calls follows the order of the placeholders in its
                ' SQL text.
                Dim comd As OracleCommand = clsdb.Conn.CreateCommand
                Dim tran As OracleTransaction = clsdb.Conn.BeginTransaction
                comd.Transaction = tran
                Try
                    'ช็คเงือนไข
                    Dim processid As String = ""
                    strSQL = "select userid from lib_nddrequest where requestid = :requestid and rqcurrentprocess in (1)"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.CommandText = strSQL
                    Dim dr As OracleDataReader = comd.ExecuteReader
                    If dr.Read Then
                        processid = dr.GetValue(0).ToString
                    End If
                    'ดูว่ามี item ไหนบ้าง รอ approve/ รออนุญาต อยู่ 
                    strSQL = "select * from lib_nddreqitem where requestid = :requestid and rdcurrentprocess in (1,5,11) "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.CommandText = strSQL
                    ' The matching items are read fully into a DataTable first, so the updates in
                    ' the loop run on the same command after the read has finished.
                    Dim clsdata As New OracleDataAdapter(comd)
                    Dim dt As New DataTable
                    clsdata.Fill(dt)
                    For Each drow As DataRow In dt.Rows
                        'update reqitem
                        strSQL = "update lib_nddreqitem set rdcurrentprocess = :rdcurrentprocess, changeflag=1, rdstatus=:rdstatus where rditemid = :rditemid "
                        comd.Parameters.Clear()
                        comd.Parameters.Add(":rdcurrentprocess", "3")
                        comd.Parameters.Add(":rdstatus", "0")
                        comd.Parameters.Add(":rditemid", drow("rditemid").ToString)
                        comd.CommandText = strSQL
                        comd.ExecuteNonQuery()
                        'insert reqitemhistory
                        strSQL = "insert into lib_ndditemhistory (userflag, actid, rditemid, actpersonid)"
                        strSQL = strSQL & " values(1, 3, :rditemid, :userid)"
                        comd.Parameters.Clear()
                        comd.Parameters.Add(":rditemid", drow("rditemid").ToString)
                        comd.Parameters.Add(":userid", UserOfficer)
                        comd.CommandText = strSQL
                        comd.ExecuteNonQuery()
                        'upd itemstatus
                        If drow("itemid").ToString <> "" Then
                            ' Rows with an itemid release that item. Status 27 goes back to 1, and
                            ' an item in any other status is left alone by the WHERE clause.
                            strSQL = "update lib_item set itemstatusid = 1"
                            strSQL = strSQL & " where itemid = :itemid and itemstatusid = 27"
                            comd.Parameters.Clear()
                            comd.Parameters.Add(":itemid", drow("itemid").ToString)
                            comd.CommandText = strSQL
                            comd.ExecuteNonQuery()
                        End If
                    Next

                    'log
                    strSQL = " insert into lib_nddreqhistory (userflag, requestid, actpersonid, condid)"
                    strSQL &= " values(1, :requestid, :userid, :condid)"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.Parameters.Add(":userid", UserOfficer)
                    ' condid 5 is RQCond.AllitemIs3.
                    comd.Parameters.Add(":condid", "5")
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    ' requeststatus stays 1 here, so the rejected request still appears in queries
                    ' that filter on requeststatus 1.
                    strSQL = " update lib_nddrequest set rqcurrentprocess = :rqcurrentprocess ,requeststatus=:requeststatus where requestid = :requestid "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":rqcurrentprocess", "3")
                    comd.Parameters.Add(":requeststatus", "1")
                    comd.Parameters.Add(":requestid", requestid)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()

                    tran.Commit()
                    res = True
                Catch ex As Exception
                    tran.Rollback()
                End Try
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            clsdb.CloseConn()
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Rejects one item of this request, which is allowed only while the item is at process 1. It
    ''' then checks the other items that are not at process 2 or 3. That decides whether the whole
    ''' request is rejected or waits for approval, and totalcost is recomputed from the remaining
    ''' fees. All statements share one transaction, and exceptions roll back and show a message box.
    ''' </summary>
    Friend Function RejectReqItem(ByVal rditemid As String) As Boolean
        Dim res As Boolean = False
        Dim clsdb As New DbExecute
        Dim processallow As New List(Of String)
        processallow.Add("1")
        Dim itemid As String = ""
        Try
            If clsdb.OpenConn Then
                Dim comd As OracleCommand = clsdb.Conn.CreateCommand
                Dim tran As OracleTransaction = clsdb.Conn.BeginTransaction
                comd.Transaction = tran
                Try
                    'ช็คเงือนไข
                    Dim currentprocessid As String = ""
                    strSQL = "select rdcurrentprocess, itemid from lib_nddreqitem where rditemid =:rditemid"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":rditemid", rditemid)
                    comd.CommandText = strSQL
                    Dim dr As OracleDataReader = comd.ExecuteReader
                    If dr.Read Then
                        currentprocessid = dr.GetValue(0).ToString
                        itemid = dr.GetValue(1).ToString
                    End If
                    ' A missing item, or one past process 1, stops here with errmsg_ set. The
                    ' Finally block still closes the connection after this Return.
                    If currentprocessid = "" OrElse Not processallow.Contains(currentprocessid) Then
                        errmsg_ = "Unable to reject this item"
                        tran.Rollback()
                        Return False
                    End If
                    dr.Dispose()
                    ' Counts the other items still in play and sums their fees. nvl keeps the sum
                    ' at 0 when none remain.
                    strSQL = "select count(*), nvl(sum(feeprice),0) from lib_nddreqitem where requestid = :requestid and rditemid <> :rditemid"
                    strSQL &= " and rdcurrentprocess not in (2,3)"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.Parameters.Add(":rditemid", rditemid)
                    comd.CommandText = strSQL
                    Dim dr2 As OracleDataReader = comd.ExecuteReader
                    Dim allreject As Boolean = True
                    Dim totalcost As Double
                    If dr2.Read Then
                        Dim cnreject As Object = dr2.GetValue(0)
                        totalcost = dr2.GetValue(1)
                        ' Option Strict Off evaluates this as (count > 0) = 0. A count of 0 gives
                        ' False, which equals 0, so allreject is True. Any count above 0 gives
                        ' True, which is -1 as a number, so allreject is False.
                        allreject = If(IsNothing(cnreject), 0, cnreject) > 0 = 0
                    End If
                    dr2.Dispose()
                    'update reqitem
                    strSQL = "update lib_nddreqitem set rdcurrentprocess = :rdcurrentprocess, changeflag=1, rdstatus=:rdstatus where rditemid = :rditemid "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":rdcurrentprocess", "3")
                    ' When other items remain, the rejected row keeps rdstatus 1 and so stays
                    ' among the active rows, now at process 3. Only the last rejection sets
                    ' rdstatus to 0.
                    comd.Parameters.Add(":rdstatus", If(allreject, "0", "1"))
                    comd.Parameters.Add(":rditemid", rditemid)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    'insert reqitemhistory
                    strSQL = "insert into lib_ndditemhistory (userflag, actid, rditemid, actpersonid)"
                    strSQL &= " values(1, :actid, :rditemid, :userid)"
                    comd.Parameters.Clear()
                    ' ActId.RejectedByOfficer is 3.
                    comd.Parameters.Add(":actid", CInt(ActId.RejectedByOfficer).ToString)
                    comd.Parameters.Add(":rditemid", rditemid)
                    comd.Parameters.Add(":userid", UserOfficer)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    'update itemstatus
                    If itemid <> "" Then
                        strSQL = "update lib_item set itemstatusid = 1"
                        strSQL &= " where itemid = :itemid and itemstatusid = 27"
                        comd.Parameters.Clear()
                        comd.Parameters.Add(":itemid", itemid)
                        comd.CommandText = strSQL
                        comd.ExecuteNonQuery()
                    End If
                    'log
                    strSQL = " insert into lib_nddreqhistory (userflag, requestid, actpersonid, condid)"
                    strSQL &= " values(1, :requestid, :userid, :condid)"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.Parameters.Add(":userid", UserOfficer)
                    ' condid 5 (AllitemIs3) is used when nothing remains, and 9 (SomeItemIs3)
                    ' otherwise.
                    comd.Parameters.Add(":condid", If(allreject, "5", "9"))
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    ' totalcost is rebuilt as the stored shippingcost plus the remaining fees.
                    ' With fees 20 and 30 left and shippingcost 40, it becomes 90. Process 3 with
                    ' requeststatus 0 closes the request. Process 5 (WaitingForApprove) with
                    ' status 1 keeps it open.
                    strSQL = " update lib_nddrequest set rqcurrentprocess = :rqcurrentprocess ,requeststatus=:requeststatus , totalcost=shippingcost+:totalcost where requestid = :requestid "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":rqcurrentprocess", If(allreject, "3", "5"))
                    comd.Parameters.Add(":requeststatus", If(allreject, "0", "1"))
                    comd.Parameters.Add(":totalcost", totalcost.ToString)
                    comd.Parameters.Add(":requestid", requestid)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    tran.Commit()
                    res = True
                Catch ex As Exception
                    tran.Rollback()
                    res = False
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            clsdb.CloseConn()
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Accepts one item at process 1 or 5, moving it to 4 (OrderReceived) with rdstatus 1 and
    ''' logging actid 4. The request itself moves to 4 with condid 6 only when no other item is
    ''' still at process 1 and the request is still at 1. A request at 5 keeps its process even when
    ''' this was the last pending item.
    ''' </summary>
    Friend Function AcceptReqItem(ByVal rditemid As String) As Boolean
        Dim res As Boolean = False
        Dim clsdb As New DbExecute
        Dim currentPrecessIDAllow As New List(Of String)
        currentPrecessIDAllow.Add(CInt(RQProcessID.OrderSent).ToString)
        currentPrecessIDAllow.Add(CInt(RQProcessID.WaitingForApprove).ToString)
        Try
            If clsdb.OpenConn Then
                Dim comd As OracleCommand = clsdb.Conn.CreateCommand
                Dim tran As OracleTransaction = clsdb.Conn.BeginTransaction
                comd.Transaction = tran
                Try
                    'ช็คเงือนไข
                    Dim currentprocessid As String = ""
                    strSQL = "select rdcurrentprocess from lib_nddreqitem where rditemid =:rditemid"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":rditemid", rditemid)
                    comd.CommandText = strSQL
                    Dim dr As OracleDataReader = comd.ExecuteReader
                    If dr.Read Then
                        currentprocessid = dr.GetValue(0).ToString
                    End If
                    If currentprocessid = "" OrElse Not currentPrecessIDAllow.Contains(currentprocessid) Then
                        errmsg_ = "Unable to accept this item"
                        tran.Rollback()
                        Return False
                    End If
                    dr.Dispose()
                    ' Only other items still at process 1 hold the request back. Items at 5, or
                    ' items already rejected, do not.
                    strSQL = "select count(*), nvl(sum(feeprice),0) from lib_nddreqitem where requestid = :requestid and rditemid <> :rditemid"
                    strSQL &= " and rdcurrentprocess in (1)"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.Parameters.Add(":rditemid", rditemid)
                    comd.CommandText = strSQL
                    Dim dr2 As OracleDataReader = comd.ExecuteReader
                    Dim allaccept As Boolean = True
                    Dim totalcost As Double
                    If dr2.Read Then
                        Dim valotherallowproc As Object = dr2.GetValue(0)
                        totalcost = dr2.GetValue(1)
                        ' The same Option Strict Off comparison as in RejectReqItem: a count of 0
                        ' makes allaccept True.
                        allaccept = If(IsNothing(valotherallowproc), 0, valotherallowproc) > 0 = 0
                    End If
                    dr2.Dispose()
                    'update reqitem
                    strSQL = "update lib_nddreqitem set rdcurrentprocess = :rdcurrentprocess, rdstatus=:rdstatus where rditemid = :rditemid "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":rdcurrentprocess", "4")
                    comd.Parameters.Add(":rdstatus", "1")
                    comd.Parameters.Add(":rditemid", rditemid)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    'insert reqitemhistory
                    strSQL = "insert into lib_ndditemhistory (userflag, actid, rditemid, actpersonid)"
                    strSQL &= " values(1, :actid , :rditemid, :userid)"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":actid", CInt(ActId.OfficerAccept).ToString)
                    comd.Parameters.Add(":rditemid", rditemid)
                    comd.Parameters.Add(":userid", UserOfficer)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    'get status request
                    strSQL = "select rqcurrentprocess from lib_nddrequest where requestid = :requestid "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.CommandText = strSQL
                    ' The request's process is read inside the same transaction, after the item
                    ' update above.
                    Dim drp As OracleDataReader = comd.ExecuteReader
                    Dim currentstatus As String = ""
                    If drp.Read Then
                        currentstatus = drp.GetValue(0).ToString
                    End If
                    drp.Dispose()
                    'log allow process/ req process
                    If allaccept And currentstatus = "1" Then
                        ' The request-level move happens only when both conditions hold; otherwise
                        ' only the item row and its history change.
                        strSQL = " insert into lib_nddreqhistory (userflag, requestid, actpersonid, condid)"
                        strSQL &= " values(1, :requestid, :userid, :condid)"
                        comd.Parameters.Clear()
                        comd.Parameters.Add(":requestid", requestid)
                        comd.Parameters.Add(":userid", UserOfficer)
                        ' condid 6 is RQCond.allactiveIs4.
                        comd.Parameters.Add(":condid", CInt(RQCond.allactiveIs4).ToString)
                        comd.CommandText = strSQL
                        comd.ExecuteNonQuery()
                        strSQL = " update lib_nddrequest set rqcurrentprocess = :rqcurrentprocess ,requeststatus=:requeststatus where requestid = :requestid "
                        comd.Parameters.Clear()
                        comd.Parameters.Add(":rqcurrentprocess", CInt(RQProcessID.OrderReceived).ToString)
                        comd.Parameters.Add(":requeststatus", "1")
                        comd.Parameters.Add(":requestid", requestid)
                        comd.CommandText = strSQL
                        comd.ExecuteNonQuery()
                    End If

                    tran.Commit()
                    res = True
                Catch ex As Exception
                    tran.Rollback()
                    res = False
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            clsdb.CloseConn()
        End Try

        Return res
    End Function


    ''' <summary>
    ''' Counts occurrences per key. An existing entry is replaced with its count plus one, and a new
    ''' key is added with 1. Example: adding "4", "4" and "3" leaves {"4": 2, "3": 1}.
    ''' </summary>
    Public Sub AddDict(ByRef dict As Dictionary(Of String, Integer), ByVal rdprocess As String)
        If dict.ContainsKey(rdprocess) Then
            Dim val1 As Integer = dict(rdprocess)
            dict.Remove(rdprocess)
            dict.Add(rdprocess, val1 + 1)
        Else
            dict.Add(rdprocess, 1)
        End If
    End Sub

    ''' <summary>
    ''' Saves an officer's review of a request in one transaction. It applies per-item edits and
    ''' decisions first, then a derived request process and condition, and then the request's
    ''' delivery and payment fields. Items with actid 0 are skipped. Each item's outcome is counted
    ''' by target process in dictrdprocess, and those counts choose the request's new process.
    ''' Errors roll everything back and leave the message in errmsg_.
    ''' </summary>
    Friend Function UpdateAcceptRequest(ByVal reqitemlst As List(Of ReqItemData), ByVal reqdata As NDDRequestData) As Boolean
        Dim result As Boolean = False
        Dim rqprocess As Integer
        Dim rqcond As Integer
        Dim dictrdprocess As New Dictionary(Of String, Integer)
        Dim clsdb As New DbExecute
        Try
            If clsdb.OpenConn Then
                Dim comd As OracleCommand = clsdb.Conn.CreateCommand
                Dim tran As OracleTransaction = clsdb.Conn.BeginTransaction
                comd.Transaction = tran
                Try
                    For Each data As ReqItemData In reqitemlst
                        If Not data.actid = 0 Then
                            comd.Parameters.Clear()
                            ' rdstatus=rdstatus is a no-op assignment that lets every optional
                            ' column below start with a comma. An empty string in ReqItemData
                            ' means the column is left unchanged.
                            strSQL = "update lib_nddreqitem set rdstatus=rdstatus"
                            If data.page <> "" Then
                                strSQL = strSQL & " ,page=:page"
                                ' Parameters are added in the same order as their placeholders
                                ' appear, because OracleCommand binds by position unless
                                ' BindByName is set.
                                comd.Parameters.Add(":page", data.page)
                            End If
                            If data.copynum <> "" Then
                                strSQL = strSQL & " ,copynum=:copynum"
                                comd.Parameters.Add(":copynum", data.copynum)
                            End If
                            If data.feeprice <> "" Then
                                strSQL = strSQL & " ,feeprice=:feeprice"
                                comd.Parameters.Add(":feeprice", data.feeprice)
                            End If
                            If data.itemid <> "" Then
                                strSQL = strSQL & " ,itemid=:itemid"
                                comd.Parameters.Add(":itemid", data.itemid)
                            End If
                            ' OfficerChangeInfo sends the item to WaitingForApprove (5) with
                            ' changeflag set. OfficerAccept moves it to OrderReceived (4).
                            ' RejectedByOfficer moves it to 3 with changeflag set. Other non-zero
                            ' actids update only the optional columns.
                            If data.actid = ActId.OfficerChangeInfo Then
                                strSQL = strSQL & ",rdcurrentprocess=:rdcurrentprocess"
                                comd.Parameters.Add(":rdcurrentprocess", CInt(RQProcessID.WaitingForApprove).ToString)
                                strSQL = strSQL & ", changeflag='1'"
                                AddDict(dictrdprocess, CInt(RQProcessID.WaitingForApprove).ToString)
                            ElseIf data.actid = ActId.OfficerAccept Then
                                strSQL = strSQL & ",rdcurrentprocess=:rdcurrentprocess"
                                comd.Parameters.Add(":rdcurrentprocess", CInt(RQProcessID.OrderReceived).ToString)
                                AddDict(dictrdprocess, CInt(RQProcessID.OrderReceived).ToString)
                            ElseIf data.actid = ActId.RejectedByOfficer Then
                                strSQL = strSQL & ", rdcurrentprocess=:rdcurrentprocess"
                                strSQL = strSQL & ", changeflag='1'"
                                comd.Parameters.Add(":rdcurrentprocess", CInt(RQProcessID.RejectedByOfficer).ToString)
                                AddDict(dictrdprocess, CInt(RQProcessID.RejectedByOfficer).ToString)
                            End If
                            strSQL = strSQL & " where rditemid = :rditemid"
                            comd.Parameters.Add(":rditemid", data.rditemid)
                            comd.CommandText = strSQL
                            comd.ExecuteNonQuery()
                            'log reqprocess
                            strSQL = "insert into lib_ndditemhistory (userflag, actid, rditemid, actpersonid)"
                            strSQL = strSQL & " values(1, :actid, :rditemid, :userid)"
                            comd.Parameters.Clear()
                            ' data.actid is written as given, so any non-zero action code gets a
                            ' history row even when it changed no process.
                            comd.Parameters.Add(":actid", data.actid)
                            comd.Parameters.Add(":rditemid", data.rditemid)
                            comd.Parameters.Add(":userid", UserOfficer)
                            comd.CommandText = strSQL
                            comd.ExecuteNonQuery()
                            ' A rejected item that names an itemid releases that item from status
                            ' 27 back to 1.
                            If data.actid = ActId.RejectedByOfficer And data.itemid <> "" Then
                                strSQL = "update lib_item set itemstatusid = 1"
                                strSQL = strSQL & " where itemid = :itemid and itemstatusid = 27"
                                comd.Parameters.Clear()
                                comd.Parameters.Add(":itemid", data.itemid)
                                comd.CommandText = strSQL
                                comd.ExecuteNonQuery()
                            End If
                        End If
                    Next
                    'ตรวจสอบสถานะปัจจุบันของ req
                    strSQL = "select rqcurrentprocess from lib_nddrequest where requestid = :requestid "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.CommandText = strSQL
                    Dim dr As OracleDataReader = comd.ExecuteReader
                    Dim currentstatus As String = ""
                    If dr.Read Then
                        currentstatus = dr.GetValue(0).ToString
                    End If
                    dr.Dispose()
                    ' Branches are tried in order. All items rejected gives condid 5 and process
                    ' 3. Some rejected gives 9 and 5. Any item waiting for approval gives 8 and 5.
                    ' All accepted gives 6 and 4. Otherwise the stored process is kept with no
                    ' condition. The "all" tests compare against reqitemlst.Count, which includes
                    ' items skipped for actid 0. Example: three items, two accepted and one
                    ' rejected, take the second branch.
                    If dictrdprocess.ContainsKey(CInt(RQProcessID.RejectedByOfficer).ToString) AndAlso dictrdprocess(CInt(RQProcessID.RejectedByOfficer).ToString) = reqitemlst.Count Then
                        rqcond = ResourceDelivery.RQCond.AllitemIs3
                        rqprocess = RQProcessID.RejectedByOfficer
                    ElseIf dictrdprocess.ContainsKey(CInt(RQProcessID.RejectedByOfficer).ToString) Then
                        rqcond = ResourceDelivery.RQCond.SomeItemIs3
                        rqprocess = RQProcessID.WaitingForApprove
                    ElseIf dictrdprocess.ContainsKey(CInt(RQProcessID.WaitingForApprove).ToString) Then
                        rqcond = ResourceDelivery.RQCond.SomeItemIs5
                        rqprocess = RQProcessID.WaitingForApprove
                    ElseIf dictrdprocess.ContainsKey(CInt(RQProcessID.OrderReceived).ToString) AndAlso dictrdprocess(CInt(RQProcessID.OrderReceived).ToString) = reqitemlst.Count Then
                        rqcond = ResourceDelivery.RQCond.allactiveIs4
                        rqprocess = RQProcessID.OrderReceived
                    Else
                        ' currentstatus comes from the read above. If the request row is missing,
                        ' CInt of an empty string throws and the transaction rolls back.
                        rqprocess = CInt(currentstatus)
                    End If
                    'update reqdata
                    comd.Parameters.Clear()
                    strSQL = "update lib_nddrequest set requeststatus=requeststatus "
                    ' A non-empty SHIPPINGCOST always marks the request as changed. Unless an item
                    ' is waiting for approval, it also replaces the chosen condition with
                    ' ChangeShippingcost (15) and sends the request to WaitingForApprove, even
                    ' after an all-accepted outcome.
                    If reqdata.SHIPPINGCOST <> "" Then
                        strSQL = strSQL & " ,shippingcost=:shippingcost, changeflag = 1"
                        comd.Parameters.Add(":shippingcost", reqdata.SHIPPINGCOST)
                        If rqcond <> ResourceDelivery.RQCond.SomeItemIs5 Then
                            rqcond = ResourceDelivery.RQCond.ChangeShippingcost
                            rqprocess = RQProcessID.WaitingForApprove
                        End If

                    End If
                    If reqdata.TOTALCOST <> "" Then
                        strSQL = strSQL & " ,totalcost=:totalcost"
                        comd.Parameters.Add(":totalcost", reqdata.TOTALCOST)
                    End If

                    ' These columns are always overwritten with reqdata's values. The caller must
                    ' therefore pass the current address, point, payment and contact data, not
                    ' only the fields that changed.
                    strSQL = strSQL & " ,ADDRESS=:ADDRESS"
                    strSQL = strSQL & " ,DISTRICTID=:DISTRICTID"
                    strSQL = strSQL & " ,PROVINCEID=:PROVINCEID"
                    strSQL = strSQL & " ,POSTCODE=:POSTCODE"
                    strSQL = strSQL & " ,LOGISTICCOMPID=:LOGISTICCOMPID"
                    strSQL = strSQL & " ,TRACKINGCODE=:TRACKINGCODE"
                    strSQL = strSQL & " ,SENDFILEEMAIL=:sendfileemail"
                    strSQL = strSQL & " ,paymentnote=:paymentnote"
                    strSQL = strSQL & " ,paymentevidencepath=:paymentevidencepath"
                    strSQL = strSQL & " ,officernote=:officernote"
                    strSQL = strSQL & " ,rqcurrentprocess= :rqcurrentprocess"
                    strSQL = strSQL & " ,pointid= :pointid"
                    strSQL = strSQL & " ,pointname= :pointname"
                    strSQL = strSQL & " ,pointdelvdate= :pointdelvdate"
                    strSQL = strSQL & " ,pointdelvtime= :pointdelvtime"
                    strSQL = strSQL & " ,tel= :tel"
                    strSQL = strSQL & " where requestid = :requestid"
                    comd.Parameters.Add(":address", reqdata.ADDRESS)
                    comd.Parameters.Add(":DISTRICTID", reqdata.DISTRICTID)
                    comd.Parameters.Add(":PROVINCEID", reqdata.PROVINCEID)
                    comd.Parameters.Add(":POSTCODE", reqdata.POSTCODE)
                    comd.Parameters.Add(":LOGISTICCOMPID", reqdata.LOGISTICCOMPID)
                    comd.Parameters.Add(":TRACKINGCODE", reqdata.TRACKINGCODE)
                    comd.Parameters.Add(":sendfileemail", reqdata.SENDFILEEMAIL)
                    comd.Parameters.Add(":paymentnote", reqdata.PAYMENTNOTE)
                    comd.Parameters.Add(":paymentevidencepath", reqdata.PAYMENTEVIDENCEPATH)
                    comd.Parameters.Add(":officernote", reqdata.OFFICERNOTE)
                    comd.Parameters.Add(":rqcurrentprocess", rqprocess.ToString)
                    comd.Parameters.Add(":pointid", reqdata.POINTID)
                    comd.Parameters.Add(":pointname", reqdata.POINTNAME)
                    comd.Parameters.Add(":pointdelvdate", reqdata.POINTDELVDATE)
                    comd.Parameters.Add(":pointdelvtime", reqdata.POINTDELVTIME)
                    comd.Parameters.Add(":tel", reqdata.TEL)
                    ' This update targets reqdata.REQUESTID, while the status read and the request
                    ' history use the instance's requestid, so both must name the same request.
                    comd.Parameters.Add(":requestid", reqdata.REQUESTID)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    'req history แล้ว
                    If Not rqcond = 0 Then
                        ' A request history row is written only when one of the branches above
                        ' chose a condition.
                        strSQL = " insert into lib_nddreqhistory (userflag, requestid, actpersonid, condid)"
                        strSQL &= " values(1, :requestid, :userid, :condid)"
                        comd.Parameters.Clear()
                        comd.Parameters.Add(":requestid", requestid)
                        comd.Parameters.Add(":userid", UserOfficer)
                        comd.Parameters.Add(":condid", rqcond.ToString)
                        comd.CommandText = strSQL
                        comd.ExecuteNonQuery()
                    End If

                    tran.Commit()
                    result = True
                Catch ex As Exception
                    tran.Rollback()
                    result = False
                    errmsg_ = ex.Message
                End Try
            End If
        Catch ex As Exception
            result = False
            errmsg_ = ex.Message
        Finally
            clsdb.CloseConn()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Replaces the catalogue item linked to one request item and logs reqItem.actid, both in one
    ''' transaction. An empty itemid is refused before any connection is opened. If the connection
    ''' cannot be opened, it returns False without a message.
    ''' </summary>
    Friend Function ChangeItem(ByVal reqItem As ReqItemData) As Boolean
        Dim dictrdprocess As New Dictionary(Of String, Integer)
        If reqItem.itemid = "" Then
            errmsg_ = "No item"
            Return False
        End If
        Dim clsdb As New DbExecute
        Dim result As Boolean
        Try
            If clsdb.OpenConn Then
                Dim comd As OracleCommand = clsdb.Conn.CreateCommand
                Dim tran As OracleTransaction = clsdb.Conn.BeginTransaction
                comd.Transaction = tran
                Try
                    strSQL = "update lib_nddreqitem set itemid=:itemid"
                    strSQL = strSQL & " where rditemid = :rditemid"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":itemid", reqItem.itemid)
                    comd.Parameters.Add(":rditemid", reqItem.rditemid)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    'log reqprocess
                    strSQL = "insert into lib_ndditemhistory (userflag, actid, rditemid, actpersonid)"
                    strSQL = strSQL & " values(1, :actid, :rditemid, :userid)"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":actid", reqItem.actid)
                    comd.Parameters.Add(":rditemid", reqItem.rditemid)
                    comd.Parameters.Add(":userid", UserOfficer)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()

                    tran.Commit()
                    result = True
                Catch ex As Exception
                    tran.Rollback()
                    result = False
                    errmsg_ = ex.Message
                End Try
            End If
        Catch ex As Exception
            result = False
            errmsg_ = ex.Message
        Finally
            clsdb.CloseConn()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Tells whether the same bib record has another item in status 1 or 6 besides this one. The
    ''' item id is bound twice, once for each placeholder. A count of 0 gives False and anything
    ''' else gives True.
    ''' </summary>
    Friend Function hasMoreItem(ByVal itemid As String) As Boolean
        strSQL = " select count(*) from lib_item "
        strSQL = strSQL & " where itemid <> :itemid and itemstatusid in (1,6) and bibid = "
        strSQL = strSQL & " (select bibid from lib_item where itemid =:citemid)"
        Dim clsdb As New DbExecute
        Dim result As String
        result = clsdb.GetResult(strSQL, New SQLParam(":itemid", itemid, , 100), New SQLParam(":citemid", itemid, , 100))
        Return If(CInt(result) = 0, False, True)
    End Function

    ''' <summary>
    ''' Records a payment after checking that reqdata.TOTALCOST still equals the stored totalcost. A
    ''' mismatch returns False with errmsg_ set to "incorrecttotal" and writes nothing. On success
    ''' it stores the received amount, the officer, cpid and the reference document, and sets
    ''' paymentstatus to 2.
    ''' </summary>
    Friend Function SavePay(ByVal reqdata As NDDRequestData) As Boolean
        Dim result As Boolean
        Dim totalcost As String = "0"
        Dim clsdb As New DbExecute
        Try
            If clsdb.OpenConn Then
                Dim comd As OracleCommand = clsdb.Conn.CreateCommand
                Dim tran As OracleTransaction = clsdb.Conn.BeginTransaction
                comd.Transaction = tran
                Try
                    strSQL = " select totalcost from lib_nddrequest "
                    strSQL &= " where requestid = :requestid"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", reqdata.REQUESTID)
                    comd.CommandText = strSQL
                    Dim dr As OracleDataReader = comd.ExecuteReader
                    ' If no request row is found, the stored total stays "0".
                    If dr.Read Then
                        totalcost = dr.GetValue(0).ToString
                    End If
                    dr.Dispose()
                    ' Both sides go through CDbl, so "100" and "100.00" match. Non-numeric text
                    ' throws, and the transaction rolls back with the message in errmsg_.
                    If CDbl(totalcost) <> CDbl(reqdata.TOTALCOST) Then
                        errmsg_ = "incorrecttotal"
                        Return False
                    End If
                    strSQL = "update lib_nddrequest set "
                    strSQL = strSQL & " receivedcost = :receivecost"
                    strSQL = strSQL & " ,acceptpaymentofficer = :officerid"
                    strSQL = strSQL & " ,cpid = :cpid"
                    strSQL = strSQL & " ,refdoc = :refdoc"
                    strSQL = strSQL & " ,paymentstatus = 2"
                    strSQL = strSQL & " where requestid = :requestid"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":receivecost", reqdata.RECEIVEDCOST)
                    comd.Parameters.Add(":officerid", UserOfficer)
                    comd.Parameters.Add(":cpid", reqdata.CPID)
                    comd.Parameters.Add(":refdoc", reqdata.REFDOC)
                    comd.Parameters.Add(":requestid", reqdata.REQUESTID)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    tran.Commit()
                    result = True
                Catch ex As Exception
                    tran.Rollback()
                    result = False
                    errmsg_ = ex.Message
                End Try
            End If
        Catch ex As Exception
            result = False
            errmsg_ = ex.Message
        Finally
            clsdb.CloseConn()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Records the delivery stage of a request in one transaction. Each item with a non-zero actid
    ''' may move to a packing, sending or point-receipt process and gets a history row. The request
    ''' follows only when all moved items share one target. After the request update, items bound
    ''' for delivery are put on the wait-on-shelf list and released from status 27.
    ''' </summary>
    Friend Function UpdateRequest(ByVal reqitemlst As List(Of ReqItemData), ByVal reqdata As NDDRequestData) As Boolean
        Dim result As Boolean
        Dim rqprocess As Integer
        Dim rqcond As Integer
        Dim oldshipcost, oldcosttotal As Double
        Dim dictrdprocess As New Dictionary(Of String, Integer)
        Dim clsdb As New DbExecute
        Try
            If clsdb.OpenConn Then
                Dim comd As OracleCommand = clsdb.Conn.CreateCommand
                Dim tran As OracleTransaction = clsdb.Conn.BeginTransaction
                comd.Transaction = tran
                Try
                    For Each data As ReqItemData In reqitemlst
                        If Not data.actid = 0 Then
                            comd.Parameters.Clear()
                            strSQL = "update lib_nddreqitem set rdstatus=rdstatus"
                            ' PacktoDelevery_Point (7) moves items to 6, PacktoDelivery_home (10)
                            ' to 9, OfficerSendfile (9) to 8, and OfficerReceivePointDelivery (14)
                            ' to 13. MemberReceived_point and any other action change no process
                            ' but are still logged below.
                            Select Case data.actid
                                Case ActId.PacktoDelevery_Point
                                    strSQL = strSQL & ",rdcurrentprocess=:rdcurrentprocess"
                                    comd.Parameters.Add(":rdcurrentprocess", CInt(RQProcessID.WaitingForTransit2Point).ToString)
                                    AddDict(dictrdprocess, CInt(RQProcessID.WaitingForTransit2Point).ToString)
                                Case ActId.PacktoDelivery_home
                                    strSQL = strSQL & ",rdcurrentprocess=:rdcurrentprocess"
                                    comd.Parameters.Add(":rdcurrentprocess", CInt(RQProcessID.Intransit2Home).ToString)
                                    AddDict(dictrdprocess, CInt(RQProcessID.Intransit2Home).ToString)
                                Case ActId.OfficerSendfile
                                    strSQL = strSQL & ",rdcurrentprocess=:rdcurrentprocess"
                                    comd.Parameters.Add(":rdcurrentprocess", CInt(RQProcessID.DeliveredFile).ToString)
                                    AddDict(dictrdprocess, CInt(RQProcessID.DeliveredFile).ToString)
                                Case ActId.OfficerReceivePointDelivery
                                    strSQL = strSQL & ",rdcurrentprocess=:rdcurrentprocess"
                                    comd.Parameters.Add(":rdcurrentprocess", "13")
                                    AddDict(dictrdprocess, "13")
                                Case ActId.MemberReceived_point
                            End Select
                            strSQL = strSQL & " where rditemid = :rditemid"
                            comd.Parameters.Add(":rditemid", data.rditemid)
                            comd.CommandText = strSQL
                            comd.ExecuteNonQuery()
                            'log reqprocess
                            strSQL = "insert into lib_ndditemhistory (userflag, actid, rditemid, actpersonid)"
                            strSQL = strSQL & " values(1, :actid, :rditemid, :userid)"
                            comd.Parameters.Clear()
                            comd.Parameters.Add(":actid", data.actid)
                            comd.Parameters.Add(":rditemid", data.rditemid)
                            comd.Parameters.Add(":userid", UserOfficer)
                            comd.CommandText = strSQL
                            comd.ExecuteNonQuery()
                        End If
                    Next
                    'old shiping cost
                    strSQL = "select rqcurrentprocess, shippingcost from lib_nddrequest where requestid = :requestid "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.CommandText = strSQL
                    Dim dr As OracleDataReader = comd.ExecuteReader
                    If dr.Read Then
                        ' The stored process is the fallback when the item moves do not settle on
                        ' a new one.
                        rqprocess = dr.GetValue(0)
                        oldshipcost = dr.GetValue(1)
                    End If
                    dr.Dispose()

                    ' dictrdprocess.Count = 1 means every moved item went to the same process.
                    ' Target 6 gives condid 10, 9 gives 13, 8 gives 12, and 13 gives condid 17
                    ' with request process 11 (WaitingforReceive). Items moved to two different
                    ' processes keep the stored process and log no condition.
                    If dictrdprocess.ContainsKey(CInt(RQProcessID.WaitingForTransit2Point).ToString) And dictrdprocess.Count = 1 Then
                        rqcond = ResourceDelivery.RQCond.allactiveIs6
                        rqprocess = RQProcessID.WaitingForTransit2Point
                    ElseIf dictrdprocess.ContainsKey(CInt(RQProcessID.Intransit2Home).ToString) And dictrdprocess.Count = 1 Then
                        rqcond = ResourceDelivery.RQCond.allactiveIs9
                        rqprocess = RQProcessID.Intransit2Home
                    ElseIf dictrdprocess.ContainsKey(CInt(RQProcessID.DeliveredFile).ToString) And dictrdprocess.Count = 1 Then
                        rqcond = ResourceDelivery.RQCond.allactiveIs8
                        rqprocess = RQProcessID.DeliveredFile
                    ElseIf dictrdprocess.ContainsKey("13") And dictrdprocess.Count = 1 Then
                        rqcond = ResourceDelivery.RQCond.AllactiveIs13
                        rqprocess = RQProcessID.WaitingforReceive
                    End If

                    'update reqdata
                    comd.Parameters.Clear()
                    strSQL = "update lib_nddrequest set requeststatus=requeststatus "
                    ' Shipping cost is written and flagged only when it differs from the stored
                    ' value. It switches the request to WaitingForApprove with ChangeShippingcost
                    ' only if no stage condition was chosen above.
                    If reqdata.SHIPPINGCOST <> "" AndAlso CDbl(reqdata.SHIPPINGCOST) <> oldshipcost Then
                        strSQL = strSQL & " ,shippingcost=:shippingcost, changeflag = 1"
                        comd.Parameters.Add(":shippingcost", reqdata.SHIPPINGCOST)
                        If rqcond = 0 Then
                            rqcond = ResourceDelivery.RQCond.ChangeShippingcost
                            rqprocess = RQProcessID.WaitingForApprove
                        End If

                    End If
                    If reqdata.TOTALCOST <> "" Then
                        strSQL = strSQL & " ,totalcost=:totalcost"
                        comd.Parameters.Add(":totalcost", reqdata.TOTALCOST)
                    End If
                    strSQL = strSQL & " ,ADDRESS=:ADDRESS"
                    strSQL = strSQL & " ,DISTRICTID=:DISTRICTID"
                    strSQL = strSQL & " ,PROVINCEID=:PROVINCEID"
                    strSQL = strSQL & " ,POSTCODE=:POSTCODE"
                    strSQL = strSQL & " ,LOGISTICCOMPID=:LOGISTICCOMPID"
                    strSQL = strSQL & " ,TRACKINGCODE=:TRACKINGCODE"
                    strSQL = strSQL & " ,SENDFILEEMAIL=:sendfileemail"
                    ' Unlike UpdateAcceptRequest, this update also writes downloadlink from
                    ' reqdata.
                    strSQL = strSQL & " ,downloadlink=:downloadlink"
                    strSQL = strSQL & " ,paymentnote=:paymentnote"
                    strSQL = strSQL & " ,paymentevidencepath=:paymentevidencepath"
                    strSQL = strSQL & " ,officernote= :officernote"
                    strSQL = strSQL & " ,rqcurrentprocess= :rqcurrentprocess"
                    strSQL = strSQL & " ,pointid= :pointid"
                    strSQL = strSQL & " ,pointname= :pointname"
                    strSQL = strSQL & " ,pointdelvdate= :pointdelvdate"
                    strSQL = strSQL & " ,pointdelvtime= :pointdelvtime"
                    strSQL = strSQL & " ,tel= :tel"
                    strSQL = strSQL & " where requestid = :requestid"
                    comd.Parameters.Add(":address", reqdata.ADDRESS)
                    comd.Parameters.Add(":DISTRICTID", reqdata.DISTRICTID)
                    comd.Parameters.Add(":PROVINCEID", reqdata.PROVINCEID)
                    comd.Parameters.Add(":POSTCODE", reqdata.POSTCODE)
                    comd.Parameters.Add(":LOGISTICCOMPID", reqdata.LOGISTICCOMPID)
                    comd.Parameters.Add(":TRACKINGCODE", reqdata.TRACKINGCODE)
                    comd.Parameters.Add(":sendfileemail", reqdata.SENDFILEEMAIL)
                    comd.Parameters.Add(":downloadlink", reqdata.DOWNLOADLINK)
                    comd.Parameters.Add(":paymentnote", reqdata.PAYMENTNOTE)
                    comd.Parameters.Add(":paymentevidencepath", reqdata.PAYMENTEVIDENCEPATH)
                    comd.Parameters.Add(":officernote", reqdata.OFFICERNOTE)
                    comd.Parameters.Add(":rqcurrentprocess", rqprocess.ToString)
                    comd.Parameters.Add(":pointid", reqdata.POINTID)
                    comd.Parameters.Add(":pointname", reqdata.POINTNAME)
                    comd.Parameters.Add(":pointdelvdate", reqdata.POINTDELVDATE)
                    comd.Parameters.Add(":pointdelvtime", reqdata.POINTDELVTIME)
                    comd.Parameters.Add(":tel", reqdata.TEL)
                    comd.Parameters.Add(":requestid", reqdata.REQUESTID)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    'req history แล้ว
                    If Not rqcond = 0 Then
                        strSQL = " insert into lib_nddreqhistory (userflag, requestid, actpersonid, condid)"
                        strSQL &= " values(1, :requestid, :userid, :condid)"
                        comd.Parameters.Clear()
                        comd.Parameters.Add(":requestid", requestid)
                        comd.Parameters.Add(":userid", UserOfficer)
                        comd.Parameters.Add(":condid", rqcond.ToString)
                        comd.CommandText = strSQL
                        comd.ExecuteNonQuery()
                    End If
                    ' Reservation runs only for processes 6, 8 and 9, including when one of them
                    ' is the stored process kept from before.
                    If rqprocess = RQProcessID.WaitingForTransit2Point OrElse rqprocess = RQProcessID.DeliveredFile OrElse rqprocess = RQProcessID.Intransit2Home Then
                        'reserve item
                        For Each reqitem As ReqItemData In reqitemlst
                            comd.Parameters.Clear()
                            ' Only entries with an itemid and request type 2 or 3 are touched.
                            ' Every entry in reqitemlst is checked, including those with actid 0.
                            If reqitem.itemid <> "" And (reqitem.ddreqtypeid = "2" Or reqitem.ddreqtypeid = "3") Then
                                ' The MERGE inserts or updates the item's wait-on-shelf row with
                                ' LibConfig.LocationID and flag '3'. Each placeholder gets its own
                                ' parameter because binding is by position, so itemid and
                                ' locationid are each added twice.
                                strSQL = "merge into lib_cirwaitonshelf using dual ON ( itemid = :itemid )"
                                strSQL &= " when not matched then insert (itemid, locationid, flag ) values (:insitemid, :locationid,'3')"
                                strSQL &= " when matched then update set locationid = :updlocationid, flag = '3'"
                                comd.Parameters.Clear()
                                comd.Parameters.Add(":itemid", reqitem.itemid)
                                comd.Parameters.Add(":insitemid", reqitem.itemid)
                                comd.Parameters.Add(":locationid", LibConfig.LocationID)
                                comd.Parameters.Add(":updlocationid", LibConfig.LocationID)
                                comd.CommandText = strSQL
                                comd.ExecuteNonQuery()
                                strSQL = "update lib_item set itemstatusid = 1"
                                strSQL &= " where itemid = :itemid and itemstatusid = 27"
                                comd.Parameters.Clear()
                                comd.Parameters.Add(":itemid", reqitem.itemid)
                                comd.CommandText = strSQL
                                comd.ExecuteNonQuery()
                            End If
                        Next
                    End If

                    tran.Commit()
                    result = True
                Catch ex As Exception
                    tran.Rollback()
                    result = False
                    errmsg_ = ex.Message
                End Try
            End If
        Catch ex As Exception
            result = False
            errmsg_ = ex.Message
        Finally
            clsdb.CloseConn()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Always returns False and changes nothing.
    ''' </summary>
    Friend Function UpdateSendFile() As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Checks out an item to a patron through the circulation classes after a series of checks:
    ''' non-empty ids, the borrowing time window, and a patron that is not deleted, expired or
    ''' locked. Block checks and the hard-block override rule follow. Every refusal returns False,
    ''' most with a message box. True follows only a successful Checkout, which is then recorded
    ''' with CirUtil.Lastaction.
    ''' </summary>
    Public Function DoCirculation(ByVal itemid As String, ByVal patronid As String) As Boolean
        Dim value As Boolean = True
        If itemid = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลทรัพยากรที่ต้องการยืม"))
            Return False
        End If
        If patronid = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลสมาชิก"))
            Return False
        End If

        'Circulation
        If Not CirUtil.InTimeBorrow() Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If

        'Check item
        Dim regItem As New CirItem(itemid, True)

        ' Both objects are built before any patron check, and the item is first used in
        ' setproperty.
        Dim patron As New CirPatron(patronid, True)
        'Check patron
        If patron.ISDeleted() Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", patron.Patronname), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If patron.ISExpired() Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด " & vbNewLine & "โปรดต่ออายุสมาชิกก่อนทำการยืม", patron.Patronname), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If patron.ISLocked <> "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกอยู่ในสถานะล็อกการยืม"))
            Return False
        End If

        'Check block
        If Not patron.CheckBlock() Then
            ' CheckBlock refusing ends the attempt without a further message here.
            Return False
        End If
        ' With hard blocks present, BlockOverride 1 asks the officer and continues only on Yes.
        ' BlockOverride 0 refuses outright, and any other value lets the loan go ahead without
        ' asking.
        If patron.dtHardBlock.Rows.Count > 0 Then
            If patron.BlockOverride = 1 Then
                ' Yes falls through to the checkout below. No returns False.
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกนี้มีรายการ Hard Block {0} รายการ" & vbNewLine & "คุณต้องการให้ยืมต่อหรือไม่ ?", patron.dtHardBlock.Rows.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Else
                    Return False
                End If
            Else
                If patron.BlockOverride = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกมีรายการ Hard Block ที่ไม่อนุญาตให้ยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
        End If
        Dim cir As New Circulation(True)
        ' setproperty receives the patron and the item, and a False result stops before any
        ' checkout.
        If Not cir.setproperty(patron, regItem) Then
            Return False
        End If

        If cir.Checkout() Then
            CirUtil.Lastaction(patron.rPatronid, CirUtil.Ciraction.CheckOut)
        Else
            Return False
        End If
        Return value
    End Function
#Region "confirm sendfile"
    ''' <summary>
    ''' Returns loan details for this request's item once it has a cirid, joined to the item's
    ''' status and title. A database error returns Nothing with errmsg_ set. An exception shows a
    ''' message box and returns the table as it stood.
    ''' </summary>
    Friend Function getCheckoutInfo(ByVal itemid As String) As DataTable
        Dim dt As New DataTable
        Try
            strSQL = " select r.cirid, c.checkoutdate, c.checkouttime , c.duedate, c.duetime,f.title, i.itemstatusid, s.itemstatusname from lib_nddreqitem r "
            strSQL &= " left join lib_circulation c on r.cirid = c.cirid"
            strSQL &= " left join lib_item i on c.itemid = i.itemid"
            strSQL &= " left join lib_bibinfo f on i.bibid = f.bibid"
            strSQL &= " left join lib_itemstatus s on i.itemstatusid = s.itemstatusid "
            strSQL &= " where requestid = :requestid "
            strSQL &= " and r.itemid = :itemid "
            strSQL &= " And r.cirid Is Not null"
            Dim clsdb As New DbExecute
            dt = clsdb.GetRows(strSQL, New SQLParam(":requestid", requestid, , 100), New SQLParam(":itemid", itemid, , 100))
            If clsdb.GetError <> "" Then
                errmsg_ = clsdb.GetError
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return dt
    End Function
#End Region
    ''' <summary>
    ''' Marks a request as received by the member in one transaction. Items at 6, 13 or 14 move to
    ''' 7, and items at 9 move to 10, each with an item history row. The request then moves to
    ''' DeliveredPoint or DeliveredHome. When the request's location has duedateflag 1, loans linked
    ''' to items of request type 1 get a new due date.
    ''' </summary>
    Friend Function UserReceived(ByVal requestid As String) As Boolean
        Dim result As Boolean = False
        Dim rqprocess, reqStatusreq As Integer
        Dim clsdb As New DbExecute
        Try

            If clsdb.OpenConn Then
                Dim comd As OracleCommand = clsdb.Conn.CreateCommand
                Dim tran As OracleTransaction = clsdb.Conn.BeginTransaction
                comd.Transaction = tran
                Try
                    strSQL = "select rqcurrentprocess from lib_nddrequest where requestid = :requestid and userid=:userid and rqcurrentprocess in (6,9,11,12)"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.Parameters.Add(":userid", userid)
                    comd.CommandText = strSQL
                    Dim dr As OracleDataReader = comd.ExecuteReader
                    Dim reqstatus As String
                    If dr.Read Then
                        reqstatus = dr.GetValue(0).ToString
                    End If
                    dr.Dispose()

                    ' The items are read into a DataTable before any update. The renewal loop
                    ' further down reuses these rows with their values from before this call.
                    strSQL = "select * from lib_nddreqitem where requestid = :requestid and rdcurrentprocess in (6,9,13,14) "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.CommandText = strSQL
                    Dim clsda As New OracleDataAdapter(comd)
                    Dim dt As New DataTable
                    clsda.Fill(dt)
                    For Each dp As DataRow In dt.Rows
                        Dim currentstatus As String = dp("rdcurrentprocess").ToString
                        Select Case currentstatus
                            Case "6"
                                reqStatusreq = ActId.MemberReceived_point
                                ' The extra rdcurrentprocess condition makes the update change
                                ' nothing if the row has moved since it was read.
                                strSQL = "update lib_nddreqitem set rdcurrentprocess = 7 where rditemid = :rditemid and rdcurrentprocess = 6 "
                                comd.Parameters.Clear()
                                comd.Parameters.Add(":rditemid", dp("rditemid").ToString)
                                comd.CommandText = strSQL
                                comd.ExecuteNonQuery()
                            Case "13", "14"
                                reqStatusreq = ActId.MemberReceived_point
                                strSQL = "update lib_nddreqitem set rdcurrentprocess = 7 where rditemid = :rditemid and rdcurrentprocess in (13,14) "
                                comd.Parameters.Clear()
                                comd.Parameters.Add(":rditemid", dp("rditemid").ToString)
                                comd.CommandText = strSQL
                                comd.ExecuteNonQuery()
                                'Tracking point
                                strSQL = "update lib_nddpointdeliver set status = 2 where requestid=:requestid and status =1"
                                comd.Parameters.Clear()
                                comd.Parameters.Add(":requestid", requestid)
                                comd.CommandText = strSQL
                                comd.ExecuteNonQuery()
                            Case "9"
                                reqStatusreq = ActId.MemberReceived_home
                                strSQL = "update lib_nddreqitem set rdcurrentprocess = 10 where rditemid = :rditemid and rdcurrentprocess = 9"
                                comd.Parameters.Clear()
                                comd.Parameters.Add(":rditemid", dp("rditemid").ToString)
                                comd.CommandText = strSQL
                                comd.ExecuteNonQuery()
                        End Select
                        'log item processes
                        strSQL = "insert into lib_ndditemhistory (userflag, actid, rditemid, actpersonid)"
                        strSQL = strSQL & " values(1, :actid, :rditemid, :userid)"
                        comd.Parameters.Clear()
                        ' reqStatusreq holds the action of the item just processed. It is reused
                        ' below as the condition id.
                        comd.Parameters.Add(":actid", reqStatusreq.ToString)
                        comd.Parameters.Add(":rditemid", dp("rditemid").ToString)
                        comd.Parameters.Add(":userid", UserOfficer)
                        comd.CommandText = strSQL
                        comd.ExecuteNonQuery()
                    Next
                    ' The last item processed decides the outcome. A home receipt gives
                    ' DeliveredHome (10) with condid 14, and a point receipt gives DeliveredPoint
                    ' (7) with condid 11. A request mixing both is classified by whichever item
                    ' came last in the query result.
                    If reqStatusreq = ActId.MemberReceived_home Then
                        rqprocess = RQProcessID.DeliveredHome
                        reqStatusreq = RQCond.allactiveIs10
                    ElseIf reqStatusreq = ActId.MemberReceived_point Then
                        rqprocess = RQProcessID.DeliveredPoint
                        reqStatusreq = RQCond.allactiveIs7
                    End If
                    'update reqstatus
                    strSQL = " insert into lib_nddreqhistory (userflag, requestid, actpersonid, condid)"
                    strSQL = strSQL & " values(1, :requestid,:userid, :condid)"
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.Parameters.Add(":userid", UserOfficer)
                    comd.Parameters.Add(":condid", reqStatusreq.ToString)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()
                    'req history
                    strSQL = " update lib_nddrequest set rqcurrentprocess = :rqcurrentprocess, requeststatus= 1 where requestid = :requestid "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":rqcurrentprocess", rqprocess.ToString)
                    comd.Parameters.Add(":requestid", requestid)
                    comd.CommandText = strSQL
                    comd.ExecuteNonQuery()

                    'Renew Req
                    strSQL = "select l.duedateflag, n.ddtypeid, n.locationid from lib_nddrequest n "
                    strSQL &= "left join lib_nddlocation l On n.locationid = l.locationid where n.requestid = :requestid and n.userid=:userid "
                    comd.Parameters.Clear()
                    comd.Parameters.Add(":requestid", requestid)
                    comd.Parameters.Add(":userid", userid)
                    comd.CommandText = strSQL
                    Dim dtreq As New DataTable
                    Dim clsdareq As New OracleDataAdapter(comd)
                    clsdareq.Fill(dtreq)
                    ' Due-date renewal only runs when the request's location row has duedateflag
                    ' 1.
                    If IsNothing(dtreq) OrElse dtreq.Rows.Count = 0 Then

                    Else
                        'ต้องการต่อยืม
                        If dtreq.Rows(0).Item("duedateflag").ToString = "1" Then
                            'วนหา item ที่ต้อง renew
                            For Each dr2 As DataRow In dt.Rows
                                ' Only items of request type 1 that already have a loan (a cirid)
                                ' are renewed.
                                If dr2("ddreqtypeid").ToString = "1" AndAlso dr2("cirid").ToString <> "" Then

                                    ' datediff is the number of whole days between now and the
                                    ' loan's checkoutdate, with both sides read in the Thai
                                    ' Buddhist calendar. POdiff is the CirRDdiffdatetransit
                                    ' parameter. The query returns the current duedate alongside
                                    ' them.
                                    strSQL = "select  extract( day FROM  TO_TIMESTAMP(TO_CHAR(systimestamp,'YYYY-MM-DD HH24:MI:SS', 'NLS_CALENDAR=''THAI BUDDHA'''),'YYYY-MM-DD HH24:MI:SS', 'NLS_CALENDAR=''THAI BUDDHA''')"
                                    strSQL &= " - TO_TIMESTAMP( lib_circulation.checkoutdate  ,'YYYYMMDD HH24:MI:SS', 'NLS_CALENDAR=''THAI BUDDHA''') ) datediff, "
                                    strSQL &= "  (select value from lib_parameter where key='CirRDdiffdatetransit') POdiff, lib_circulation.duedate"
                                    strSQL &= " from lib_circulation where cirid = :cirid and userid = :userid and returndate is null"
                                    comd.Parameters.Clear()
                                    comd.Parameters.Add(":cirid", dr2("cirid").ToString)
                                    comd.Parameters.Add(":userid", userid)
                                    comd.CommandText = strSQL
                                    Dim dtitem As New DataTable
                                    Dim clsdaitem As New OracleDataAdapter(comd)
                                    clsdaitem.Fill(dtitem)
                                    ' A loan that is already returned, or that belongs to another
                                    ' user, yields no row and is skipped.
                                    If IsNothing(dtitem) OrElse dtitem.Rows.Count = 0 Then
                                        Continue For
                                    End If
                                    Dim duedate As Date
                                    Dim newdue As Date
                                    Dim outdate As Date
                                    ' ddtypeid 3 adds POdiff days to the current due date.
                                    ' ddtypeid 2 adds the number of days the loan has been out.
                                    ' Example: for due date D and a checkout 5 days ago, type 2
                                    ' gives D + 5 before the holiday check. An empty value adds 0.
                                    Select Case dtreq.Rows(0).Item("ddtypeid").ToString
                                        Case "3"
                                            outdate = BelsaVik.Dates.DateTime.to_ShortDate(dtitem.Rows(0).Item("duedate").ToString)
                                            newdue = outdate.AddDays(If(dtitem.Rows(0).Item("POdiff").ToString = "", 0, dtitem.Rows(0).Item("POdiff")))
                                        Case "2"
                                            outdate = BelsaVik.Dates.DateTime.to_ShortDate(dtitem.Rows(0).Item("duedate").ToString)
                                            newdue = outdate.AddDays(If(dtitem.Rows(0).Item("datediff").ToString = "", 0, dtitem.Rows(0).Item("datediff")))
                                    End Select
                                    Dim cirholiday As New Holiday(dtreq.Rows(0).Item("locationid").ToString)
                                    ' The new date then passes through CirCheckHoliday for the
                                    ' request's location before it is stored.
                                    newdue = cirholiday.CirCheckHoliday(newdue)
                                    strSQL = "update lib_circulation set duedate =:newduedate, cirflag =5 , cirnote='RD restart due date' where cirid =:cirid"
                                    comd.Parameters.Clear()
                                    ' The new due date is stored as yyyyMMdd using the current
                                    ' culture's calendar, together with cirflag 5 and a fixed
                                    ' note.
                                    comd.Parameters.Add(":newduedate", newdue.ToString("yyyyMMdd", Globalization.CultureInfo.CurrentCulture))
                                    comd.Parameters.Add(":cirid", dr2("cirid").ToString)
                                    comd.CommandText = strSQL
                                    comd.ExecuteNonQuery()
                                End If
                            Next

                        End If

                    End If
                    tran.Commit()
                    result = True
                Catch ex As Exception
                    tran.Rollback()
                    result = False
                    MessageBox.Show(ex.Message)

                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            clsdb.CloseConn()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Builds the label data for a request as addr1, addr2, province, postcode and tel. ddtypeid 3
    ''' returns the home address, with district and province names taken from the lookup tables. Any
    ''' other type returns the pickup point with its date and time. Returns Nothing if the query
    ''' throws.
    ''' </summary>
    Friend Function getdeliveryAddress(ByVal requestid As String, ByVal ddtypeid As String) As DataTable
        Try
            Dim clbdb As DbExecute
            If ddtypeid = "3" Then
                strSQL = " select address addr1 ,district addr2, province  ,postcode,Tel "
                strSQL &= " from (select  r.address, "
                ' For provinceid '1' the province and district names are used as they are. For
                ' every other province, a short label is put in front of each name.
                strSQL &= " case when r.provinceid = '1' then provincename else 'จ.' || provincename end as province ,"
                strSQL &= " case when r.provinceid = '1' then districtname else 'อ.' || districtname end as district ,"
                ' The comma joins act as inner joins, so a request without a matching district,
                ' province or lib_nddcontact row yields no row.
                strSQL &= " d.districtname, p.provincename, r.postcode, n.tel from lib_nddrequest r, lib_adddistrict d, lib_addprovince p , lib_nddcontact n"
                strSQL &= " where r.provinceid = p.provinceid"
                strSQL &= " and r.districtid = d.districtid"
                strSQL &= " and r.userid = n.userid "
                strSQL &= " And requestid = :requestid) "
            Else
                strSQL = " SELECT 'Point: ' || POINTNAME addr1, 'Time: ' || deliverdate || ' ' || delivertime addr2,'' province ,'' postcode, tel"
                strSQL &= " from ( select POINTNAME   , n.Tel , POINTDELVDATE,POINTDELVTIME,"
                ' POINTDELVDATE in YYYYMMDD form is shown as DD/MM/YYYY, and POINTDELVTIME in HHMM
                ' form is shown as HH:MM. Null values give empty text.
                strSQL &= "  case when POINTDELVDATE is not null then SUBSTR( POINTDELVDATE,7,2)  || '/'  || SUBSTR( POINTDELVDATE,5,2)  || '/'  ||SUBSTR( POINTDELVDATE,1,4) else '' end as deliverdate, "
                strSQL &= "  case when POINTDELVTIME is not null then SUBSTR( POINTDELVTIME,1,2)  || ':'  || SUBSTR( POINTDELVTIME,3,2)  else '' end as delivertime"
                strSQL &= "  from lib_nddrequest r left join lib_nddcontact n on r.userid = n.userid where requestid = :requestid)"
            End If
            clbdb = New DbExecute
            Dim dt As DataTable = clbdb.GetRows(strSQL, New SQLParam(":requestid", requestid, , 100))
            Return dt
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Active delivery points linked to a location whose pointdelflag is '1', each listed once and
    ''' sorted by name. An exception leaves an empty table.
    ''' </summary>
    Friend Function GetPointShow(ByVal locationid As String) As DataTable
        Dim dt As New DataTable
        Try
            strSQL = " select * from lib_nddpoint where pointid in ("
            strSQL &= " select distinct p.pointid from lib_nddpoint p "
            strSQL &= " left join lib_nddpointlink pl on p.pointid = pl.pointid"
            strSQL &= " left join lib_nddlocation l on l.locationid = pl.locationid"
            strSQL &= " where pl.locationid = :locationid "
            strSQL &= " And l.pointdelflag = '1' "
            strSQL &= " and p.status = 1 )"
            strSQL &= " order by pointname"
            Dim clsdb As New DbExecute
            dt = clsdb.GetRows(strSQL, New SQLParam(":locationid", locationid, , 100))
            clsdb.CloseConn()
        Catch ex As Exception
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists the next delivery rounds at a point for a location. Each round is a string made of
    ''' yyyyMMdd in the Thai Buddhist calendar, a space and the slot time. For every weekly slot it
    ''' generates future dates, adds today's slots that are still ahead, sorts the list and keeps
    ''' the earliest ones. Exceptions are swallowed and the list built so far is returned.
    ''' </summary>
    Friend Function GetPointTimeShow(ByVal locationid As String, ByVal pointid As String) As DataTable
        Dim dtall As New DataTable
        Dim dttime As New DataTable
        Try
            strSQL = " select to_char(k.dayofweek) dayofweek, k.pointtime from lib_nddpointlink k"
            strSQL &= " left join lib_nddpoint p on p.pointid = k.pointid"
            strSQL &= " left join lib_nddlocation l on k.locationid = l.locationid"
            strSQL &= " where p.status = 1"
            strSQL &= " and k.pointid = :pointid"
            strSQL &= " And k.locationid = :locationid"
            strSQL &= " order by dayofweek, pointtime "
            Dim clsdb As New DbExecute
            dttime = clsdb.GetRows(strSQL, New SQLParam(":pointid", pointid, , 100), New SQLParam(":locationid", locationid, , 100))
            ' CirRDroundcount limits both the number of dates generated per slot and the final
            ' length of the list.
            Dim roundcount As String = Parameters.getParam("CirRDroundcount")
            For Each dr As DataRow In dttime.Rows
                ' next_day gives the first matching weekday strictly after today, and each CONNECT
                ' BY level adds 7 more days, producing cnrow weekly dates. Example: a roundcount
                ' of 3 gives that weekday in the coming week and the two weeks after it.
                strSQL = "select to_char(next_day ( sysdate, to_number(:dayofweek) +1 ) + ( ( level - 1 ) * 7 ),'yyyyMMdd','NLS_CALENDAR=''THAI BUDDHA''') || ' ' || :pointtime rounddate"
                strSQL &= " from   dual "
                strSQL &= " connect by level <= to_number(:cnrow)"
                Dim drow As DataTable = clsdb.GetRows(strSQL, New SQLParam(":dayofweek", dr.Item("dayofweek").ToString, , 100), New SQLParam(":pointtime", dr.Item("pointtime").ToString, , 100), New SQLParam(":cnrow", roundcount, , 100))
                dtall.Merge(drow)
            Next
            Dim listdayofweek As List(Of String) = dttime.AsEnumerable.Select(Function(r) r.Field(Of String)("dayofweek")).Distinct.ToList
            ' Stored dayofweek follows .NET DayOfWeek numbering (Sunday = 0), since it is compared
            ' with CInt(dateserver.DayOfWeek). next_day never returns today, so today's slots are
            ' added here when their time is still ahead.
            If listdayofweek.Contains(CInt(dateserver.DayOfWeek).ToString) Then
                Dim drowselect As DataRow() = dttime.Select("dayofweek='" & CInt(dateserver.DayOfWeek).ToString & "'")
                For Each dr As DataRow In drowselect
                    ' Times are compared as strings, which gives the right order only when
                    ' pointtime and Totime have the same fixed width.
                    If dr.Item("pointtime").ToString > Totime Then
                        dtall.Rows.Add(Todate & " " & dr.Item("pointtime").ToString)
                    End If
                Next
            End If
            Dim dv As DataView = dtall.DefaultView
            ' Sorting the strings orders the rounds by time because both the date and the time
            ' parts have fixed width.
            dv.Sort = "rounddate asc"
            dtall = dv.ToTable()

            dtall.TableName = "Delivertime"
            ' Trimming from the end keeps the earliest rounds. Example: two weekly slots with a
            ' roundcount of 4 produce 8 generated rows plus any for today, and only the 4 earliest
            ' remain.
            While dtall.Rows.Count > CInt(roundcount)
                dtall.Rows.RemoveAt(dtall.Rows.Count - 1)
            End While

        Catch ex As Exception

        End Try
        Return dtall
    End Function

    Friend Function GetEmaildata(ByVal mailid As Integer) As DataTable
        Dim dt As New DataTable
        Dim strsql As String
        Dim paramlst As New List(Of SQLParam)
        paramlst.Add(New SQLParam(":mailid", mailid.ToString, , 100))
        Try
            strsql = "select * from lib_sendmail s, lib_sendmailtype t  where s.mailtypeid = t.mailtypeid and  mailid = :mailid "
            ' The location clause and its parameter are added together, keeping the parameter list
            ' in step with the SQL.
            If Parameters.getParamBool("CirPartMailLocation") Then
                strsql &= " and s.locationid =:locationid "
                paramlst.Add(New SQLParam(":locationid", LibConfig.LocationID, , 100))
            End If
            Dim dberr As String
            Dim klibdb As New DbExecute
            dt = klibdb.GetRows(strsql, paramlst.ToArray)
            dberr = klibdb.GetError
            If dberr <> "" Then
                Dim msg As String = String.Format("{0}.{1}.{2}.{3}", "03", formid, 5, "1")
                MessageBox.Show(msg & vbNewLine & dberr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("{0}.{1}.{2}.{3}", "03", formid, 5, "2")
            MessageBox.Show(msg & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return dt
    End Function

#Region "Sendmail"
    ''' <summary>
    ''' Prepares a notification from template mailid, fills its placeholders from this request, and
    ''' opens FrmCirSendmail so the officer can send it. It depends on the constructor having loaded
    ''' dtreqitem and the header fields.
    ''' </summary>
    Private Sub sendmail(ByVal mailid As Integer)
        'get subject and body
        Dim dt As DataTable = GetEmaildata(mailid)
        Dim body As String = dt.Rows(0).Item("body").ToString
        ' Only active items (rdstatus 1) of request type 3 contribute titles to the mail.
        Dim itemnamelst As List(Of String) = dtreqitem.AsEnumerable.Where(Function(p) p.Item("rdstatus").ToString = "1" And p.Item("ddreqtypeid").ToString = "3").Select(Function(p) p.Field(Of String)("title")).ToList
        Dim itemname As String = vbNewLine
        ' Several titles become a numbered list. Two titles A and B give a leading line break,
        ' then "1. A" and "2. B", each on its own line. A single title is used as it is.
        If itemnamelst.Count > 1 Then
            For i = 0 To itemnamelst.Count - 1 Step 1
                itemname &= (i + 1).ToString & ". " & itemnamelst(i) & vbNewLine
            Next
        Else
            itemname = itemnamelst(0)
        End If

        ' Template 10 gets the patron name, the item list and the download link. Template 12 gets
        ' the patron name, the item list and the officer note. Matching ignores case, so
        ' "patronname" in the template is replaced too.
        Select Case mailid
            Case 10
                body = System.Text.RegularExpressions.Regex.Replace(body, "PatronName", CirPatron.getName(userid), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                body = System.Text.RegularExpressions.Regex.Replace(body, "ItemName", itemname, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                body = System.Text.RegularExpressions.Regex.Replace(body, "DownloadLink", downloadlink_, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Case 12
                body = System.Text.RegularExpressions.Regex.Replace(body, "PatronName", CirPatron.getName(userid), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                body = System.Text.RegularExpressions.Regex.Replace(body, "ItemName", itemname, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                body = System.Text.RegularExpressions.Regex.Replace(body, "Note", officernote_, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        End Select
        ' For every template, <br> becomes a line break and <tab> becomes a tab character.
        body = System.Text.RegularExpressions.Regex.Replace(body, "<br>", vbNewLine, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        body = System.Text.RegularExpressions.Regex.Replace(body, "<tab>", vbTab, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim frmsendmail As New FrmCirSendmail
        frmsendmail.mailtype = dt.Rows(0).Item("MAILTYPENAME").ToString
        ' The recipient is this object's sendfileemail field, and the subject and sender come from
        ' the template row.
        frmsendmail.mailto = sendfileemail
        frmsendmail.subject = dt.Rows(0).Item("subject").ToString
        frmsendmail.Body = body
        frmsendmail.sender = dt.Rows(0).Item("mailfrom").ToString
        Dim res As DialogResult = frmsendmail.ShowDialog()
        If res = Windows.Forms.DialogResult.OK Then


        End If
    End Sub

#End Region

#End Region


End Class
