' Manages requests to borrow library items across branches, stored in an Oracle database. It
' creates a request that moves an item from its home location to this branch, receives the item
' and sets pickup and expiry dates, sends items back, and cancels requests at each stage. An
' instance is either loaded by request id through readReqData or given a patron and item through
' setproperty. Its methods then use the shared fields requestid, itemid_, item and patron to write
' lib_item, lib_ciritemrequest, lib_cirintransit and lib_ciritemrequesthistory. Multi-statement
' changes run in one OracleTransaction, committed at the end or rolled back on any exception, with
' the connection closed in Finally. Errors are shown in a message box with a code "03.17.n.m"
' instead of being thrown.
Imports BelsaVik
Imports BelsaVik.Library
Imports Oracle.ManagedDataAccess.Client
''' <summary>
''' An instance is built empty and filled by setproperty before DoRequest, or built from a request
''' id so the receive and cancel methods have requestid, itemid_ and item loaded. patron is assigned
''' only in setproperty, so any path that reaches DoRequest needs that call first.
''' </summary>
Public Class RequestItem
    ''' <summary>
    ''' Scratch SQL text shared by the instance methods; each one reassigns it from the start before
    ''' building its statement, so no method depends on what an earlier call left in it.
    ''' </summary>
    Dim strSQL As String
    Const FormID As Integer = 17

    ''' <summary>
    ''' Key of the lib_ciritemrequest row this instance acts on, set by the constructor or by
    ''' ChangeItem; the receive and cancel updates filter on it and the history rows they insert
    ''' carry it.
    ''' </summary>
    Private requestid As String

    Private requestDate_ As String
    ReadOnly Property RequestDate() As String
        Get
            Return requestDate_
        End Get
    End Property

    Private requestTime_ As String
    Private requestFlag_ As String
    ''' <summary>
    ''' Pickup date as yyyyMMdd text once DoReceiveRequest has run; readReqData overwrites it only
    ''' when the column is non-empty, so for a request not yet received it stays Nothing.
    ''' </summary>
    Private informdate_ As String

    ''' <summary>
    ''' Last pickup day; written by readReqData when the column has a value and by DoReceiveRequest,
    ''' and set to an empty string by DoSendReturn.
    ''' </summary>
    ReadOnly Property Expiredate() As String
        Get
            Return expiredate_
        End Get
    End Property

    ReadOnly Property Informdate() As String
        Get
            Return informdate_
        End Get
    End Property

    Private expiredate_ As String
    ''' <summary>
    ''' Item id of the loaded request; DoSendRequest, DoReceiveRequest and DeleteBeforeTransit use
    ''' it rather than item.itemid, so readReqData must have filled it first.
    ''' </summary>
    Private itemid_ As String
    ReadOnly Property Patronid() As String
        Get
            Return patronid_
        End Get
    End Property

    ReadOnly Property ItemID() As String
        Get
            Return itemid_
        End Get
    End Property

    ''' <summary>
    ''' Filled from the row's userid column by readReqData or from the patron by setproperty;
    ''' TransAddRequest writes it as the new request's userid.
    ''' </summary>
    Private patronid_ As String

    ''' <summary>
    ''' DoRequest reads both objects, so they must be set before it runs; the delete methods read
    ''' item.locationID to choose between handling at the item's home branch and elsewhere.
    ''' </summary>
    Dim item As CirItem
    Dim patron As CirPatron

    ''' <summary>
    ''' Stored as text in lib_cirintransit.transittype: "0" marks a transit that brings a requested
    ''' item to this branch, "1" one that sends an item from this branch to another location.
    ''' </summary>
    Public Enum eTransitType
        requestItem = 0
        returnItem = 1
    End Enum

    ''' <summary>
    ''' Stored as text in lib_ciritemrequest.requestflag. TransAddRequest creates requests as 0
    ''' (New), DoReceiveRequest moves New to Informed, and the delete methods and DelExpired set
    ''' Cancel or ChangeItem; getPatronItemrequest and the GetCurrent lookups treat only 0 and 1 as
    ''' open.
    ''' </summary>
    Public Enum eRequestFlag
        [New] = 0
        Informed = 1
        Received = 2
        Cancel = 4
        ChangeItem = 5
    End Enum

    ''' <summary>
    ''' Empty instance for creating a new request; setproperty must follow before DoRequest is
    ''' called.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads an existing request; if no row matches, every field except requestid keeps its default
    ''' and item stays Nothing.
    ''' </summary>
    Public Sub New(ByVal requestid As String)
        Me.requestid = requestid

        readReqData()

    End Sub

    ''' <summary>
    ''' Copies the lib_ciritemrequest row for requestid into the fields and builds item from its
    ''' itemid. ChangeItem calls this again after switching requestid, which replaces item with the
    ''' old request's item.
    ''' </summary>
    Sub readReqData()

        strSQL = "select * from lib_ciritemrequest where requestid = :requestid "
        Dim params(0) As Database.SQLParam
        params(0) = New Database.SQLParam(":requestid", requestid, OracleDbType.Varchar2, 100)
        Dim d As New Database.DbExecute
        Dim dt As DataTable
        dt = d.GetRows(strSQL, params)

        If d.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, 0) & vbCrLf & d.GetError)
        Else
            ' With no matching row, no field is touched, so on a fresh instance ItemID and
            ' Patronid stay Nothing for an unknown id.
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If

            With dt.Rows(0)
                Me.requestid = .Item("requestid").ToString
                itemid_ = .Item("itemid").ToString
                patronid_ = .Item("userid").ToString
                requestDate_ = .Item("requestdate").ToString
                requestTime_ = .Item("requesttime").ToString
                requestFlag_ = .Item("requestFlag").ToString
                ' Empty date columns do not overwrite a value already in the field.
                If .Item("informdate").ToString <> "" Then informdate_ = .Item("informdate").ToString
                If .Item("expiredate").ToString <> "" Then expiredate_ = .Item("expiredate").ToString
                ' A CirItem is built only when the row carries an item id; the True argument is
                ' passed on unchanged.
                If ItemID <> "" Then item = New CirItem(itemid_, True)
            End With


        End If
    End Sub

    ''' <summary>
    ''' Binds the patron and item that DoRequest and TransAddRequest use and copies the patron's id
    ''' into patronid_; it does not change requestid or itemid_ and returns True on every call.
    ''' </summary>
    Function setproperty(ByVal _patron As CirPatron, ByVal _item As CirItem) As Boolean
        item = New CirItem
        Me.item = _item
        patron = New CirPatron
        Me.patron = _patron
        patronid_ = _patron.rPatronid
        Return True
    End Function


    ''' <summary>
    ''' Returns a patron's open requests (requestflag '0' or '1') with item, title, location and
    ''' class details, oldest requestdate first. Because of the inner joins, a request whose item
    ''' lacks a matching bib, location or item-class row does not appear. On a query error the
    ''' message is shown and the value GetRows gave is still returned.
    ''' </summary>
    Shared Function getPatronItemrequest(ByVal patronid As String) As DataTable

        Dim strSQL As String = ""
        Dim dt As New DataTable
        Dim di As New Database.DbExecute
        strSQL = " select lib_item.itemid, "
        strSQL &= " lib_item.barcode, "
        strSQL &= " lib_item.callno, "
        strSQL &= " lib_item.locationid, "
        strSQL &= " lib_item.unit,"
        strSQL &= " lib_item.itemid, "
        strSQL &= " lib_item.bibid, "
        strSQL &= " lib_ciritemrequest.requestdate,"
        strSQL &= " lib_ciritemrequest.expiredate,"
        strSQL &= " lib_ciritemrequest.informdate,"
        strSQL &= " lib_ciritemrequest.requestflag, "
        strSQL &= " lib_location.locationnamethai, "
        strSQL &= " lib_bibinfo.title, "
        strSQL &= " lib_itemclass.itemclassname"
        strSQL &= " from lib_ciritemrequest join lib_item on lib_ciritemrequest.itemid       =lib_item.itemid"
        strSQL &= " join lib_bibinfo on lib_item.bibid               =lib_bibinfo.bibid"
        strSQL &= " join lib_location on lib_item.locationid          =lib_location.locationid"
        strSQL &= " join lib_itemclass on lib_item.itemclassid         =lib_itemclass.itemclassid"
        strSQL &= " where(lib_ciritemrequest.userid   = :userid )"
        strSQL &= " and lib_ciritemrequest.requestflag in ('0','1')"
        strSQL &= " order by lib_ciritemrequest.requestdate"
        Dim params(0) As Database.SQLParam
        params(0) = New Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100)
        dt = di.GetRows(strSQL, params)

        If di.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, 0) & vbCrLf & di.GetError)
        End If

        Return dt

    End Function

    ''' <summary>
    ''' Transit rows with status 2 or 3 are excluded. Returns "" after a query error.
    ''' </summary>
    Shared Function FindIntransitReqID(ByVal itemid As String) As String
        Dim strSQL As String = ""
        Dim requestID As String = ""
        ' Ordering by ctid puts the earliest active transit row for the item first when several
        ' exist; the value GetResult reads from this ordered result becomes the returned request
        ' id.
        strSQL = "select requestid from lib_cirintransit where itemid = :itemid "
        strSQL &= " and status not in ('2','3') "
        strSQL &= " order by ctid "
        Dim d As New Database.DbExecute
        Dim params(0) As Database.SQLParam
        params(0) = New Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)

        requestID = d.GetResult(strSQL, params)
        If d.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, 0) & vbCrLf & d.GetError)
            requestID = ""
        End If

        Return requestID
    End Function

    ''' <summary>
    ''' Returns the lowest-ctid transit row for the item that is still at status '1', or Nothing
    ''' when there is no such row or GetRows gave no table.
    ''' </summary>
    Shared Function FindIntransit(ByVal itemid As String) As DataRow
        Dim strSQL As String = ""

        Dim dt As New DataTable

        strSQL = "select * from lib_cirintransit where itemid = :itemid "
        strSQL &= " and status = '1' "
        strSQL &= " order by ctid "
        Dim params(0) As Database.SQLParam
        params(0) = New Database.SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100)
        Dim d As New Database.DbExecute
        dt = d.GetRows(strSQL, params)

        If d.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, 0) & vbCrLf & d.GetError)
        End If

        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then Return Nothing
        If dt.Rows.Count > 0 Then Return dt.Rows(0)


    End Function


    ''' <summary>
    ''' Runs the cross-branch checks in a fixed order and calls TransAddRequest only when all pass;
    ''' every refusal shows a message and returns False. The order is: policy for the patron type,
    ''' policy for the item class, the item must belong to another location, it must not be a
    ''' reserve book, and finally its status decides the outcome.
    ''' </summary>
    Function DoRequest() As Boolean
        Dim brwOtherlibPolicy As New BorOtherLibPolicy

        'ตรวจสอบประเภทสมาชิกข้ามห้องสมุด
        If Not brwOtherlibPolicy.IsAllowPTType(patron.PatrontypeID) Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, String.Format("สมาชิกประเภท {0} ไม่มีสิทธิ์ขอยืมทรัพยากรข้ามสาขาห้องสมุด", patron.Patrontype)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'ตรวจสอบประเภททรัพยากร
        If Not brwOtherlibPolicy.IsAllowItemClass(item.itemclassID) Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, String.Format("ไม่อนุญาตให้ขอยืมทรัพยากรประเภท {0} ข้ามสาขาห้องสมุด", item.itemclassName)), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '1. check item location 
        If LibConfig.LocationID = item.locationID Then
            ' An item whose home location equals the current location (LibConfig.LocationID)
            ' cannot be requested across branches.
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่สามารถขอยืมได้ ทรัพยากรรายการนี้อยู่ในห้องสมุดสาขานี้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '2. check bib book
        If item.Reservebook Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่อนุญาตให้ขอยืมหนังสือสำรองข้ามห้องสมุดสาขา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '3.1 check status
        Select Case item.itemstatusID
                'ว่าง
            Case "1", "6"

                ' For status "1" or "6": if this branch already holds an available copy of the
                ' same title and item class, a user with CIRPRIVFLAG permission is asked to
                ' confirm and may continue, and any other user is refused. With no such copy the
                ' request goes straight to TransAddRequest.
                If hasBibInCurrentLoc() Then
                    If Member.UserPrivilege.Permission("CIRPRIVFLAG") Then
                        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ห้องสมุดสาขานี้มีทรัพยากรชื่อเรื่องเดียวกันนี้อยู่ในสถานะ {0} " & vbCrLf & "คุณต้องการทำรายการขอยืม หรือไม่ ?", CirItem.GetItemStatusName(item.itemstatusID)), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Return False
                        End If
                    Else
                        MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ห้องสมุดสาขานี้มีทรัพยากรชื่อเรื่องเดียวกันนี้อยู่ในสถานะ {0}" & vbCrLf & "ไม่อนุญาตให้ขอยืม", CirItem.GetItemStatusName(item.itemstatusID)))
                        Return False
                    End If
                End If

                Return TransAddRequest()

            ' For status "2" the user may open FrmCirHold as an MDI child of the main form. No
            ' request is created either way and False is returned; the hold form is not given this
            ' item or patron here.
            Case "2"
                'check ถูกยืม
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรอยู่ในสถานะ {0}" & vbCrLf & "คุณต้องการทำรายการจอง หรือไม่ ?", CirItem.GetItemStatusName(item.itemstatusID)), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim frmHold As New FrmCirHold
                    frmHold.MdiParent = PublicVar.MainForm
                    frmHold.WindowState = FormWindowState.Maximized
                    frmHold.Show()
                End If
                Return False
            ' Any other status refuses the request and names the status through
            ' CirItem.GetItemStatusName.
            Case Else 'ไม่อนุญาตให้ขอยืม
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรอยู่ในสถานะ {0} ไม่อนุญาตให้ขอยืมข้ามห้องสมุด", CirItem.GetItemStatusName(item.itemstatusID)), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Creates a request in one Serializable transaction. It marks the item "12", inserts the
    ''' request with a sequence id, opens an inbound transit from the item's location to here, and
    ''' logs history action "1". It returns True after commit and False after a rollback or when the
    ''' connection cannot open. The new id lives only in the local requestid, so Me.requestid is not
    ''' changed by this call.
    ''' </summary>
    Function TransAddRequest() As Boolean
        TransAddRequest = True
        Dim requestid As String = ""
        ' Server time formatted as "yyyyMMdd hh24miss" and split on the space: element 0 is the
        ' eight-digit date and element 1 the six-digit time such as "143005"; both are stored as
        ' text.
        Dim currentDate As String() = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            ' One command object carries the transaction for every statement below, so a failure
            ' in any of them also undoes the item status change.
            Dim TX As OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            comm.Transaction = TX

            Try
                '1. update item status
                requestid = ""
                strSQL = " update lib_item"
                strSQL &= " set itemstatusid= :itemstatusid"
                strSQL &= " where itemid = :itemid"

                ' ODP.NET binds parameters by position unless BindByName is set, so each Add
                ' sequence here follows the placeholder order of its statement; the names alone do
                ' not match parameters to placeholders.
                comm.Parameters.Clear()
                comm.Parameters.Add(":itemstatusid", "12")
                comm.Parameters.Add(":itemid", item.itemid)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'insert lib_ciritemrequest
                strSQL = "insert into lib_ciritemrequest(requestid, itemid, userid, requestdate, requesttime, requestflag)"
                ' lib_ciritemrequest_seq.nextval supplies the key and RETURNING copies it into
                ' :urequestid, declared Int64 with ReturnValue direction; its Value is then read
                ' back as text for the transit and history rows.
                strSQL &= " values(lib_ciritemrequest_seq.nextval, :itemid, :userid, :requestdate, :requesttime, :requestflag) returning requestid into :urequestid"
                comm.Parameters.Clear()
                comm.Parameters.Add(":itemid", item.itemid)
                comm.Parameters.Add(":userid", patronid_)
                comm.Parameters.Add(":requestdate", currentDate(0))
                comm.Parameters.Add(":requesttime", currentDate(1))
                ' requestflag is written from eTransitType.requestItem, whose value 0 equals
                ' eRequestFlag.New; that is the prior state the later flag updates require.
                comm.Parameters.Add(":requestflag", CInt(eTransitType.requestItem).ToString)
                comm.Parameters.Add(":urequestid", OracleDbType.Int64).Direction = ParameterDirection.ReturnValue
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()
                requestid = comm.Parameters(":urequestid").Value.ToString

                'insert lib_cirintransit
                strSQL = "insert into lib_cirintransit(ctid, itemid, sourceid, destinationid, transittype, requestid, status)"
                ' ctid is computed inside the insert as the current maximum plus one, and nvl
                ' makes an empty table start at 1: a maximum of 41 gives 42, and no rows gives 0 +
                ' 1 = 1.
                strSQL &= " values((select nvl(max(ctid),0)+1 from lib_cirintransit ),:itemid, :sourceid, :destinationid, :transittype, :requestid, :status) "
                comm.Parameters.Clear()
                comm.Parameters.Add(":itemid", item.itemid)
                ' The source is the item's home location and the destination is this branch;
                ' DoReceiveRequest later closes this row by requestid and transittype 0.
                comm.Parameters.Add(":sourceid", item.locationID)
                comm.Parameters.Add(":destinationid", LibConfig.LocationID)
                comm.Parameters.Add(":transittype", CInt(eTransitType.requestItem).ToString)
                comm.Parameters.Add(":requestid", requestid)
                comm.Parameters.Add(":status", "1")
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'insert lib_ciritemrequesthistory
                strSQL = "insert into lib_ciritemrequesthistory(reqdate,reqtime,reqactid ,requestid,officerid)"
                strSQL &= " values(:reqdate, :reqtime, :reqactid , :requestid, :officerid)"
                comm.Parameters.Clear()
                comm.Parameters.Add(":reqdate", currentDate(0))
                comm.Parameters.Add(":reqtime", currentDate(1))
                ' reqactid "1" marks creation; receipt logs "2" and every cancellation path logs
                ' "4".
                comm.Parameters.Add(":reqactid", "1")
                comm.Parameters.Add(":requestid", requestid)
                comm.Parameters.Add(":officerid", CirMod.UserOfficer)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                TX.Commit()
                Return True

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TransAddRequest = False
                TX.Rollback()

            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 6, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return TransAddRequest
    End Function

    ''' <summary>
    ''' Sets the item's status to statusid and records, in one transaction with the default
    ''' isolation level, that the item is leaving this branch. If active (status '1') transit rows
    ''' exist for the item, they are repointed to start here instead of adding another row.
    ''' Otherwise a new return-type transit is inserted. An empty destinationid means the item's own
    ''' location when inserting, and no destination change when updating.
    ''' </summary>
    Friend Shared Function TransAddTransit(ByVal item As CirItem, ByVal statusid As String, Optional ByVal destinationid As String = "") As Boolean
        Dim destinationid_ As Integer
        Dim sourceid_ As Integer
        TransAddTransit = True

        Dim strSQL As String
        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim TX As OracleTransaction = db.Conn.BeginTransaction
            comm.Transaction = TX

            Try
                strSQL = " update lib_item"
                strSQL &= " set itemstatusid= :itemstatusid"
                strSQL &= " where itemid = :itemid"
                comm.Parameters.Clear()
                comm.Parameters.Add(":itemstatusid", statusid)
                comm.Parameters.Add(":itemid", item.itemid)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'ถ้าพบรายการส่งไป ให้แก้ไขรายการ sourceid แทนการสร้างใหม่
                strSQL = "select sourceid, destinationid from lib_cirintransit "
                strSQL &= " where itemid = :itemid and status = :status"
                comm.Parameters.Clear()
                comm.Parameters.Add(":itemid", item.itemid)
                comm.Parameters.Add(":status", "1")
                comm.CommandText = strSQL

                Dim reader As OracleDataReader
                reader = comm.ExecuteReader()

                ' The reader is read to the end, so with several active rows sourceid_ and
                ' destinationid_ hold the last row read. GetInt32 needs both columns to hold
                ' integer values. The reader is closed in both branches before the command is
                ' reused.
                If reader.HasRows Then
                    'update in transit
                    While reader.Read
                        sourceid_ = reader.GetInt32(0)
                        destinationid_ = reader.GetInt32(1)
                    End While
                    reader.Close()

                    ' The UPDATE matches every status '1' row of the item, not only the one read,
                    ' so all active transits get this branch as their source.
                    strSQL = "update lib_cirintransit"
                    strSQL &= " set sourceid = :sourceid"
                    ' The destination is rewritten only when one was passed and differs from the
                    ' stored one: with 5 stored, passing "5" leaves it and passing "7" sets 7. The
                    ' same condition guards the matching Add below, which keeps the positional
                    ' parameters aligned.
                    If destinationid <> "" AndAlso destinationid_.ToString <> destinationid Then strSQL &= " ,destinationid = :destinationid"
                    strSQL &= " where itemid = :itemid and status = :status"

                    comm.Parameters.Clear()
                    comm.Parameters.Add(":sourceid", LibConfig.LocationID)
                    If destinationid <> "" AndAlso destinationid_.ToString <> destinationid Then comm.Parameters.Add(":destinationid", destinationid)
                    comm.Parameters.Add(":itemid", item.itemid)
                    comm.Parameters.Add(":status", "1")
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()
                Else
                    reader.Close()
                    strSQL = "insert into lib_cirintransit(ctid, itemid, sourceid, destinationid, transittype, requestid, status)"
                    strSQL &= " values((select nvl(max(ctid),0)+1 from lib_cirintransit ),:itemid, :sourceid, :destinationid, :transittype, :requestid, :status)"
                    comm.Parameters.Clear()
                    comm.Parameters.Add(":itemid", item.itemid)
                    comm.Parameters.Add(":sourceid", LibConfig.LocationID)
                    ' With no active transit, the new row goes from this branch to destinationid,
                    ' or to item.locationID when none is given, with an empty requestid because it
                    ' belongs to no request.
                    comm.Parameters.Add(":destinationid", If(destinationid = "", item.locationID, destinationid))
                    comm.Parameters.Add(":transittype", CInt(eTransitType.returnItem).ToString)
                    comm.Parameters.Add(":requestid", "")
                    comm.Parameters.Add(":status", "1")
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()
                End If

                TX.Commit()
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 7, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TransAddTransit = False
                TX.Rollback()
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 7, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return TransAddTransit
    End Function

    Private Function hasBibInCurrentLoc() As Boolean
        strSQL = "select * from lib_item "
        strSQL &= "where(lib_item.bibid= :bibid )"
        strSQL &= " and(locationid= :locationid)"
        strSQL &= " and(itemclassid= :itemclassid )"
        strSQL &= " and(itemstatusid=1 or itemstatusid = 6)"
        Dim params(2) As Database.SQLParam
        params(0) = New Database.SQLParam(":bibid", item.BibID, OracleDbType.Varchar2, 100)
        params(1) = New Database.SQLParam(":locationid", LibConfig.LocationID, OracleDbType.Varchar2, 100)
        params(2) = New Database.SQLParam(":itemclassid", item.itemclassID, OracleDbType.Varchar2, 100)
        Dim d As New Database.DbExecute
        Dim dt As DataTable
        dt = d.GetRows(strSQL, params)

        If d.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 8, "2") & vbCrLf & String.Format("{0}.{1}.{2}.{3}", "03", FormID, 8, "2") & vbCrLf & d.GetError)
            Return False
        Else
            If dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Sets the loaded request's item (itemid_) to status "9" as a single statement with no
    ''' explicit transaction, so readReqData must have set itemid_ first. It returns False only when
    ''' DbExecute reports an error.
    ''' </summary>
    Function DoSendRequest() As Boolean
        strSQL = " update lib_item"
        strSQL &= " set itemstatusid= :itemstatusid"
        strSQL &= " where itemid = :itemid"
        Dim params(1) As Database.SQLParam
        params(0) = New Database.SQLParam(":itemstatusid", "9", OracleDbType.Varchar2, 100)
        params(1) = New Database.SQLParam(":itemid", itemid_, OracleDbType.Varchar2, 100)

        Dim d As New Database.DbExecute
        d.Execute(strSQL, params)

        If d.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 9, "2") & vbCrLf & d.GetError)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Clears expiredate_ in memory first, then in one Serializable transaction sets the given
    ''' item's status to "7" and its currentlocationid to this branch. The item comes from the
    ''' argument, not from itemid_, and no request or transit row is changed.
    ''' </summary>
    Function DoSendReturn(ByVal itemid As String) As Boolean

        expiredate_ = ""
        DoSendReturn = True
        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim TX As OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            comm.Transaction = TX

            Try
                strSQL = " update lib_item"
                strSQL &= " set itemstatusid= :itemstatusid"
                strSQL &= " , currentlocationid = :locationid "
                strSQL &= " where itemid = :itemid"

                comm.Parameters.Clear()
                comm.Parameters.Add(":itemstatusid", "7")
                comm.Parameters.Add(":locationid", LibConfig.LocationID)
                comm.Parameters.Add(":itemid", itemid)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                TX.Commit()

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 10, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DoSendReturn = False
                TX.Rollback()

            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 10, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return DoSendReturn
    End Function

    ''' <summary>
    ''' Records that a requested item has arrived here. It computes the pickup and expiry dates,
    ''' then in one transaction moves the request from New to Informed with those dates, sets the
    ''' item to status "29" at this location, logs history action "2" and closes the inbound
    ''' transit. informdate_ and expiredate_ are set before the transaction, so they keep the new
    ''' values even if it rolls back.
    ''' </summary>
    Function DoReceiveRequest(ByVal patrontypeiD As String) As Boolean
        ' getInformDate returns yyyyMMdd text; to_ShortDate and CDate turn it into a Date so days
        ' can be added, and it is formatted back to yyyyMMdd for the database.
        Dim informDay As Date = CDate(Dates.DateTime.to_ShortDate(getInformDate(CirMod.alldayinfHold)))
        informdate_ = informDay.ToString("yyyyMMdd")
        Dim holdday As Integer
        ' The hold days come from HoldPolicy for the patron type at this location. For example,
        ' with 3 hold days the expiry starts three days after the inform day before getExpiredate
        ' applies the holiday check.
        holdday = HoldPolicy.getRequestDay(patrontypeiD, LibConfig.LocationID)
        expiredate_ = getExpiredate(LibConfig.LocationID, informDay, holdday).ToString("yyyyMMdd")
        Dim currntdate() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        DoReceiveRequest = True

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim TX As OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            comm.Transaction = TX

            Try
                strSQL = "update lib_ciritemrequest"
                strSQL &= " set requestflag= :requestflag,"
                strSQL &= " informdate = :informdate,"
                strSQL &= " expiredate = :expiredate"
                strSQL &= " where requestid= :requestid"
                ' The prior-flag condition limits the change to a request that is still in the New
                ' state.
                strSQL &= " and requestflag= :requestflagbef "
                comm.Parameters.Add(":requestflag", CInt(eRequestFlag.Informed).ToString)
                comm.Parameters.Add(":informdate", informdate_)
                comm.Parameters.Add(":expiredate", expiredate_)
                comm.Parameters.Add(":requestid", requestid)
                comm.Parameters.Add(":requestflagbef", CInt(eRequestFlag.[New]).ToString)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()


                strSQL = " update lib_item"
                strSQL &= " set itemstatusid= :itemstatusid"
                strSQL &= " , currentlocationid = :locationid "
                strSQL &= " where itemid = :itemid"
                comm.Parameters.Clear()
                ' The item's current location becomes this branch; its home locationid column is
                ' not changed.
                comm.Parameters.Add(":itemstatusid", "29")
                comm.Parameters.Add(":locationid", LibConfig.LocationID)
                comm.Parameters.Add(":itemid", itemid_)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'insert lib_ciritemrequesthistory
                strSQL = "insert into lib_ciritemrequesthistory(requestid, reqdate, reqtime , officerid, reqactid)"
                strSQL &= " values(:requestid, :reqdate, :reqtime , :officerid, :reqactid)"
                comm.Parameters.Clear()
                comm.Parameters.Add(":requestid", Me.requestid)
                comm.Parameters.Add(":reqdate", currntdate(0))
                comm.Parameters.Add(":reqtime", currntdate(1))
                comm.Parameters.Add(":officerid", CirMod.UserOfficer)
                comm.Parameters.Add(":reqactid", "2")
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'update in transit
                strSQL = "update lib_cirintransit set status = :status, "
                strSQL &= " actdate = :actdate, acttime = :acttime "
                strSQL &= " where requestid = :requestid and transittype = :transittype "
                comm.Parameters.Clear()
                comm.Parameters.Add(":status", "2")
                comm.Parameters.Add(":actdate", currntdate(0))
                comm.Parameters.Add(":acttime", currntdate(1))
                comm.Parameters.Add(":requestid", requestid)
                comm.Parameters.Add(":transittype", CInt(eTransitType.requestItem).ToString)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                TX.Commit()

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 11, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DoReceiveRequest = False
                TX.Rollback()

            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 11, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return DoReceiveRequest

    End Function

    ''' <summary>
    ''' Records the arrival of a returned item at this branch. It sets the item's status to the
    ''' ReturnItemStatus parameter and its current location to here, then closes its active
    ''' return-type transits with status '2' and the act date and time. The update is keyed only by
    ''' the itemid argument; requestid is not used.
    ''' </summary>
    Function DoReceiveReturn(ByVal itemid As String) As Boolean
        Dim currntdate() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        DoReceiveReturn = True

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim TX As OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            comm.Transaction = TX

            Try
                strSQL = " update lib_item"
                strSQL &= " set itemstatusid= :itemstatusid"
                strSQL &= " , currentlocationid = :locationid "
                strSQL &= " where itemid = :itemid"
                comm.Parameters.Clear()
                ' The status value comes from the Parameters store, so what is written depends on
                ' configuration rather than on a literal here.
                comm.Parameters.Add(":itemstatusid", Parameters.getParam("ReturnItemStatus"))
                comm.Parameters.Add(":locationid", LibConfig.LocationID)
                comm.Parameters.Add(":itemid", itemid)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'update in transit
                strSQL = "update lib_cirintransit set status = :status, "
                strSQL &= " actdate = :actdate, acttime = :acttime "
                ' Only active rows of return type (1) are closed; an inbound request transit of
                ' type 0 for the same item is left alone.
                strSQL &= " where itemid = :itemid and transittype = :transittype and status = '1'"
                comm.Parameters.Clear()
                comm.Parameters.Add(":status", "2")
                comm.Parameters.Add(":actdate", currntdate(0))
                comm.Parameters.Add(":acttime", currntdate(1))
                comm.Parameters.Add(":itemid", itemid)
                comm.Parameters.Add(":transittype", CInt(eTransitType.returnItem).ToString)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                TX.Commit()

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 12, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DoReceiveReturn = False
                TX.Rollback()

            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 12, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return DoReceiveReturn
    End Function

    ''' <summary>
    ''' Cancels a request still in the New state. In one transaction it sets requestflag to type
    ''' with the note, logs history action "4", sets the item (itemid_) back to status "1", and
    ''' marks the item's active transit rows '3'. type defaults to Cancel (4); ChangeItem passes
    ''' ChangeItem (5).
    ''' </summary>
    Function DeleteBeforeTransit(ByVal Notedel As String, Optional ByVal type As Integer = eRequestFlag.Cancel) As Boolean
        If requestid = "" Then
            MessageBox.Show("ไม่พบรายการขอยืมที่ต้องการลบ")
        End If

        Dim currntdate() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        DeleteBeforeTransit = True

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim TX As OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            comm.Transaction = TX

            Try
                strSQL = "update lib_ciritemrequest"
                strSQL &= " set requestflag= :requestflag"
                strSQL &= " ,note= :note"
                strSQL &= " where requestid= :requestid"
                ' Only a row whose flag is still New ("0") receives the new flag and note.
                strSQL &= " and requestflag= :requestflagbef"
                comm.Parameters.Clear()
                comm.Parameters.Add(":requestflag", type.ToString)
                comm.Parameters.Add(":note", Notedel)
                comm.Parameters.Add(":requestid", Me.requestid)
                comm.Parameters.Add(":requestflagbef", CInt(eRequestFlag.[New]).ToString)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'insert lib_ciritemrequesthistory
                strSQL = "insert into lib_ciritemrequesthistory(requestid, reqdate, reqtime , officerid, reqactid)"
                strSQL &= " values(:requestid, :reqdate, :reqtime , :officerid, :reqactid)"
                comm.Parameters.Clear()
                comm.Parameters.Add(":requestid", requestid)
                comm.Parameters.Add(":reqdate", currntdate(0))
                comm.Parameters.Add(":reqtime", currntdate(1))
                comm.Parameters.Add(":officerid", CirMod.UserOfficer)
                comm.Parameters.Add(":reqactid", "4")
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                strSQL = " update lib_item"
                strSQL &= " set itemstatusid= :itemstatusid"
                strSQL &= " where itemid = :itemid"

                comm.Parameters.Clear()
                comm.Parameters.Add(":itemstatusid", "1") 'ว่าง
                comm.Parameters.Add(":itemid", itemid_)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                ' Status '1' transit rows for the item become '3', so FindIntransitReqID and
                ' FindIntransit skip them afterwards.
                strSQL = "update lib_cirintransit"
                strSQL &= " set status = :status"
                strSQL &= " where itemid = :itemid "
                strSQL &= " and status = :statusold"

                comm.Parameters.Clear()
                comm.Parameters.Add(":status", "3")
                comm.Parameters.Add(":itemid", ItemID)
                comm.Parameters.Add(":statusold", "1")
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                TX.Commit()

            Catch ex As Exception
                TX.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 13, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DeleteBeforeTransit = False
            Finally
                db.CloseConn()
            End Try

        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 13, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return DeleteBeforeTransit
    End Function

    ''' <summary>
    ''' Cancels a request whose item has arrived and been announced (Informed, with an informdate).
    ''' The user must confirm; answering No skips all database work and still returns True. If the
    ''' item's home is elsewhere, a return transit to home is opened and the item is set to "10"; at
    ''' home the item gets the ReturnItemStatus parameter instead.
    ''' </summary>
    Function DeleteAfterTransit(ByVal Notedel As String) As Boolean
        If requestid = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบรายการขอยืมที่ต้องการลบ"))
        End If
        Dim currntdate() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        DeleteAfterTransit = True
        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรรอผู้ใช้มารับ ต้องการยกเลิกหรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim db As New Database.DbExecute
            If db.OpenConn Then
                Dim comm As OracleCommand = db.Conn.CreateCommand
                Dim TX As OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
                comm.Transaction = TX

                Try
                    strSQL = "update lib_ciritemrequest"
                    strSQL &= " set requestflag= :requestflag"
                    strSQL &= " ,note= :note"
                    strSQL &= " where requestid= :requestid"
                    strSQL &= " and requestflag= :requestflagbef"
                    ' The informdate condition restricts this path to requests that
                    ' DoReceiveRequest has processed.
                    strSQL &= " and informdate is not null"
                    comm.Parameters.Clear()
                    comm.Parameters.Add(":requestflag", CInt(eRequestFlag.Cancel).ToString)
                    comm.Parameters.Add(":note", Notedel)
                    comm.Parameters.Add(":requestid", requestid)
                    comm.Parameters.Add(":requestflagbef", CInt(eRequestFlag.Informed).ToString)
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    'insert lib_ciritemrequesthistory
                    strSQL = "insert into lib_ciritemrequesthistory(requestid, reqdate, reqtime , officerid, reqactid)"
                    strSQL &= " values(:requestid, :reqdate, :reqtime , :officerid, :reqactid)"
                    comm.Parameters.Clear()
                    comm.Parameters.Add(":requestid", requestid)
                    comm.Parameters.Add(":reqdate", currntdate(0))
                    comm.Parameters.Add(":reqtime", currntdate(1))
                    comm.Parameters.Add(":officerid", CirMod.UserOfficer)
                    comm.Parameters.Add(":reqactid", "4")
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    ' When the item's home is another location, a return transit (type 1, status
                    ' '1') is inserted from here to item.locationID, with ctid computed as maximum
                    ' plus one as in TransAddRequest.
                    If LibConfig.LocationID <> item.locationID Then
                        'insert lib_cirintransit
                        strSQL = "insert into lib_cirintransit (ctid, itemid,sourceid,destinationid,transittype, status)"
                        strSQL &= " values((select nvl(max(ctid),0)+1 from lib_cirintransit ),:itemid, :sourceid, :destinationid, :transittype, :status)"
                        comm.Parameters.Clear()
                        comm.Parameters.Add(":itemid", item.itemid)
                        comm.Parameters.Add(":sourceid", LibConfig.LocationID)
                        comm.Parameters.Add(":destinationid", item.locationID)
                        comm.Parameters.Add(":transittype", CInt(eTransitType.returnItem).ToString)
                        comm.Parameters.Add(":status", "1")
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()
                    End If

                    strSQL = " update lib_item"
                    strSQL &= " set itemstatusid= :itemstatusid"
                    strSQL &= " where itemid = :itemid"
                    comm.Parameters.Clear()
                    ' The same location test picks the status: at the home branch the
                    ' ReturnItemStatus parameter, at any other "10".
                    comm.Parameters.Add(":itemstatusid", If(LibConfig.LocationID = item.locationID, Parameters.getParam("ReturnItemStatus"), "10"))
                    comm.Parameters.Add(":itemid", item.itemid)
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    TX.Commit()
                Catch ex As Exception
                    TX.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 14, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    DeleteAfterTransit = False
                Finally
                    db.CloseConn()
                End Try

            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 14, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        Return DeleteAfterTransit
    End Function

    ''' <summary>
    ''' Cancels a New request whose item has not been announced yet (informdate null), after the
    ''' user confirms; answering No returns True without changes. At the item's home branch the
    ''' active transit rows are marked '3'. Elsewhere the request's transit row is rewritten in
    ''' place into a return transit from here to the home location, and no row is inserted.
    ''' </summary>
    Function DeleteWhileTransit(ByVal Notedel As String) As Boolean
        If requestid = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบรายการขอยืมที่ต้องการลบ"))
        End If

        Dim currntdate() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        DeleteWhileTransit = True
        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรอยู่ระหว่างการจัดส่ง ต้องการยกเลิกหรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim db As New Database.DbExecute
            If db.OpenConn Then
                Dim comm As OracleCommand = db.Conn.CreateCommand
                Dim TX As OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
                comm.Transaction = TX

                Try
                    strSQL = "update lib_ciritemrequest"
                    strSQL &= " set requestflag= :requestflag"
                    strSQL &= " ,note= :note"
                    strSQL &= " where requestid= :requestid"
                    strSQL &= " and requestflag= :requestflagbef"
                    ' The null-informdate condition keeps this path away from requests that
                    ' DoReceiveRequest has already moved on.
                    strSQL &= " and informdate is null"
                    comm.Parameters.Clear()
                    comm.Parameters.Add(":requestflag", CInt(eRequestFlag.Cancel).ToString)
                    comm.Parameters.Add(":note", Notedel)
                    comm.Parameters.Add(":requestid", requestid)
                    comm.Parameters.Add(":requestflagbef", CInt(eRequestFlag.[New]).ToString)
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    'insert lib_ciritemrequesthistory
                    strSQL = "insert into lib_ciritemrequesthistory(requestid, reqdate, reqtime , officerid, reqactid)"
                    strSQL &= " values(:requestid, :reqdate, :reqtime , :officerid, :reqactid)"
                    comm.Parameters.Clear()
                    comm.Parameters.Add(":requestid", requestid)
                    comm.Parameters.Add(":reqdate", currntdate(0))
                    comm.Parameters.Add(":reqtime", currntdate(1))
                    comm.Parameters.Add(":officerid", CirMod.UserOfficer)
                    comm.Parameters.Add(":reqactid", "4")
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    ' At the home branch the item is already where it belongs, so its active
                    ' transit rows are only closed.
                    If LibConfig.LocationID = item.locationID Then
                        'update in transit
                        strSQL = "update lib_cirintransit"
                        strSQL &= " set status = :status"
                        strSQL &= " where itemid = :itemid "
                        strSQL &= " and status = :statusold"
                        comm.Parameters.Clear()
                        comm.Parameters.Add(":status", "3")
                        comm.Parameters.Add(":itemid", ItemID)
                        comm.Parameters.Add(":statusold", "1")
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()
                    Else
                        ' Matched by requestid, so only the row TransAddRequest created for this
                        ' request is changed; its status column keeps its current value.
                        strSQL = "update lib_cirintransit"
                        strSQL &= " set itemid = :itemid,"
                        strSQL &= " sourceid = :sourceid,"
                        strSQL &= " destinationid = :destinationid,"
                        strSQL &= " transittype = :transittype"
                        strSQL &= " where requestid = :requestid "
                        comm.Parameters.Clear()
                        comm.Parameters.Add(":itemid", itemid_)
                        comm.Parameters.Add(":sourceid", LibConfig.LocationID)
                        comm.Parameters.Add(":destinationid", item.locationID)
                        comm.Parameters.Add(":transittype", CInt(eTransitType.returnItem).ToString)
                        comm.Parameters.Add(":requestid", requestid)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()
                    End If


                    strSQL = " update lib_item"
                    strSQL &= " set itemstatusid= :itemstatusid"
                    strSQL &= " where itemid = :itemid"
                    comm.Parameters.Clear()
                    ' The status follows the same rule as in DeleteAfterTransit: ReturnItemStatus
                    ' at home, "10" elsewhere.
                    comm.Parameters.Add(":itemstatusid", If(LibConfig.LocationID = item.locationID, Parameters.getParam("ReturnItemStatus"), "10"))
                    comm.Parameters.Add(":itemid", item.itemid)
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    TX.Commit()
                Catch ex As Exception
                    TX.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 15, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    DeleteWhileTransit = False
                Finally
                    db.CloseConn()
                End Try

            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 15, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If
        Return DeleteWhileTransit
    End Function

    ''' <summary>
    ''' Returns the id of an Informed request for the item whose expiredate is before CirMod.Todate,
    ''' or "" when none qualifies or the query fails. Only the first returned row is checked, and
    ''' the query has no ORDER BY. The test compares strings, and for equal-length yyyyMMdd text
    ''' such as DoReceiveRequest writes, character order matches calendar order.
    ''' </summary>
    Shared Function ISRequestExpired(ByVal ItemID As String) As String

        Dim strSQL As String = ""
        Dim vrequestid As String = ""

        strSQL = " select requestid, expiredate"
        strSQL &= " from lib_ciritemrequest "
        strSQL &= " where itemid = :itemid "
        strSQL &= " and requestflag ='1'"
        strSQL &= " and informdate is not null"
        Dim params(0) As Database.SQLParam
        params(0) = New Database.SQLParam(":itemid", ItemID, OracleDbType.Varchar2, 100)

        Dim db As New Database.DbExecute
        Dim dt As DataTable
        dt = db.GetRows(strSQL, params)

        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 16, 0) & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Dim vExpiredate As String = ""
        If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then

            vExpiredate = dt.Rows(0)("expiredate").ToString
            If vExpiredate < CirMod.Todate Then
                vrequestid = dt.Rows(0)("requestid").ToString
            End If

        End If
        Return vrequestid
    End Function

    ''' <summary>
    ''' Cancels an expired request and starts sending the item home. It sets requestflag to Cancel
    ''' with a fixed note, logs history action "4", inserts a return transit from here to
    ''' objitem.locationID, and sets the item to status "7". Unlike the instance cancel methods, it
    ''' does not filter on the prior flag and it uses the connection's default isolation level.
    ''' </summary>
    Friend Shared Function DelExpired(ByVal objitem As CirItem, ByVal requestid As String) As Boolean

        Dim strSQL As String
        Dim currntdate() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        DelExpired = True

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim TX As OracleTransaction = db.Conn.BeginTransaction
            comm.Transaction = TX
            Try
                strSQL = "update lib_ciritemrequest"
                strSQL &= " set requestflag= :requestflag,"
                strSQL &= " note= :note"
                strSQL &= " where requestid = :requestid"
                comm.Parameters.Clear()
                comm.Parameters.Add(":requestflag", CInt(eRequestFlag.Cancel).ToString)
                ' The note is a fixed text stored with every cancellation made here.
                comm.Parameters.Add(":note", ("ไม่มารับภายในวันที่กำหนด"))
                comm.Parameters.Add(":requestid", requestid)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'insert lib_ciritemrequesthistory
                strSQL = "insert into lib_ciritemrequesthistory(requestid, reqdate, reqtime , officerid, reqactid)"
                strSQL &= " values(:requestid, :reqdate, :reqtime , :officerid, :reqactid)"
                comm.Parameters.Clear()
                comm.Parameters.Add(":requestid", requestid)
                comm.Parameters.Add(":reqdate", currntdate(0))
                comm.Parameters.Add(":reqtime", currntdate(1))
                comm.Parameters.Add(":officerid", CirMod.UserOfficer)
                comm.Parameters.Add(":reqactid", "4")
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'insert lib_cirintransit
                strSQL = "insert into lib_cirintransit (ctid, itemid,sourceid,destinationid,transittype,status)"
                strSQL &= " values((select nvl(max(ctid),0)+1 from lib_cirintransit ),:itemid, :sourceid, :destinationid, :transittype, :status)"
                comm.Parameters.Clear()
                comm.Parameters.Add(":itemid", objitem.itemid)
                comm.Parameters.Add(":sourceid", LibConfig.LocationID)
                comm.Parameters.Add(":destinationid", objitem.locationID)
                comm.Parameters.Add(":transittype", CInt(eTransitType.returnItem).ToString)
                comm.Parameters.Add(":status", "1")
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                strSQL = " update lib_item"
                strSQL &= " set itemstatusid= :itemstatusid"
                strSQL &= " where itemid = :itemid"
                comm.Parameters.Clear()
                comm.Parameters.Add(":itemstatusid", "7") 'ส่งคืน
                comm.Parameters.Add(":itemid", objitem.itemid)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                TX.Commit()
            Catch ex As Exception
                TX.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 18, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DelExpired = False
            Finally
                db.CloseConn()
            End Try

        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 18, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return DelExpired
    End Function


    ''' <summary>
    ''' Moves a patron's request to another item. It runs DoRequest with objNewItem, which needs
    ''' patron already set, and only if that succeeds reloads the old request and cancels it with
    ''' flag ChangeItem. The order matters because readReqData replaces item and itemid_ with the
    ''' old request's item, which DeleteBeforeTransit then resets. If the new request succeeds but
    ''' the cancel fails, the new request remains and False is returned.
    ''' </summary>
    Function ChangeItem(ByVal oldrequestID As String, ByVal objNewItem As CirItem, ByVal Notedel As String) As Boolean
        'do new request
        item = New CirItem

        Item = objNewItem
        If DoRequest() Then
            'delete old request
            requestid = oldrequestID
            readReqData()
            If DeleteBeforeTransit(Notedel, RequestItem.eRequestFlag.ChangeItem) Then
                Return True
            End If
        End If
        Return False

    End Function

    ''' <summary>
    ''' Returns open, not yet announced requests (flag 0, informdate null) for an item, newest first
    ''' by date then time. A query error returns Nothing, so callers see either Nothing or a
    ''' possibly empty table.
    ''' </summary>
    Shared Function GetCurrentItemRequest(ByVal ItemID As String) As DataTable
        Dim strSQL As String = "select  *  from lib_ciritemrequest"
        strSQL &= " where(itemid= :itemid)"
        strSQL &= " and(informdate is null)"
        strSQL &= " and( requestflag = 0 )"
        strSQL &= " order by requestdate desc,requesttime desc"

        Dim params(0) As Database.SQLParam
        params(0) = New Database.SQLParam(":itemid", ItemID, OracleDbType.Varchar2, 100)
        Dim d As New Database.DbExecute
        Dim dt As DataTable
        dt = d.GetRows(strSQL, params)

        If d.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 19, 0) & vbCrLf & d.GetError)
            Return Nothing
        Else
            Return dt
        End If
    End Function

    ''' <summary>
    ''' Same lookup for announced requests (flag 1 with an informdate), newest first; Nothing after
    ''' a query error.
    ''' </summary>
    Shared Function GetCurrentInformedItemRequest(ByVal ItemID As String) As DataTable
        Dim strSQL As String = "select  *  from lib_ciritemrequest"
        strSQL &= " where(itemid= :itemid)"
        strSQL &= " and(informdate is not null)"
        strSQL &= " and( requestflag = 1 )"
        strSQL &= "  order by requestdate desc,requesttime desc"

        Dim params(0) As Database.SQLParam
        params(0) = New Database.SQLParam(":itemid", ItemID, OracleDbType.Varchar2, 100)
        Dim d As New Database.DbExecute
        Dim dt As DataTable
        dt = d.GetRows(strSQL, params)

        If d.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 20, 0) & vbCrLf & d.GetError)
            Return Nothing
        Else
            Return dt
        End If
    End Function

    ''' <summary>
    ''' Gives the pickup date as yyyyMMdd text from the server clock. With nextDayAfterNoon False,
    ''' or at or before 12:00:00, it is today. After noon the date moves by one day and then by one
    ''' more, so 120001 or 143005 gives two days after the server date, while 120000 stays today
    ''' because the test is strictly greater.
    ''' </summary>
    Function getInformDate(ByVal nextDayAfterNoon As Boolean) As String

        Dim currntdate() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim vInformDate As String = ""
        If nextDayAfterNoon Then
            'สามารถรับของได้ในเวลาทำการของวันถัดไป
            If CInt(currntdate(1)) > 120000 Then
                ' The six-digit time text converts to a number for the test, so "093000" becomes
                ' 93000.
                Dim nextdate As Date = CDate(Dates.DateTime.to_ShortDate(currntdate(0))).AddDays(1)
                vInformDate = nextdate.AddDays(1).ToString("yyyyMMdd")  'บวกอีก 1 วัน
            Else
                vInformDate = currntdate(0)
            End If
        Else
            vInformDate = currntdate(0) 'สามารถรับได้ภายในวันที่แจ้ง
        End If
        Return vInformDate
    End Function

    ''' <summary>
    ''' Adds holdday days to informDay and returns whatever Holiday.CirCheckHoliday gives back for
    ''' that date at the given location; a holdday of 0 starts from the inform day itself.
    ''' </summary>
    Private Function getExpiredate(ByVal locationid As String, ByVal informDay As Date, ByVal holdday As Integer) As Date

        Dim expireDay As Date = informDay.AddDays(holdday)
        Dim objHoliday As New Holiday(locationid)
        expireDay = objHoliday.CirCheckHoliday(expireDay)
        Return expireDay

    End Function

    ''' <summary>
    ''' Performs the same cancellation as DeleteBeforeTransit (New requests only, history action
    ''' "4", active transit rows set to '3') but leaves the item's status unchanged. Its error codes
    ''' reuse 03.17.13.
    ''' </summary>
    Public Function Deleterequest(ByVal Notedel As String, Optional ByVal type As Integer = eRequestFlag.Cancel) As Boolean
        If requestid = "" Then
            MessageBox.Show("ไม่พบรายการขอยืมที่ต้องการลบ")
        End If

        Dim currntdate() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Deleterequest = True

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim TX As OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            comm.Transaction = TX

            Try
                strSQL = "update lib_ciritemrequest"
                strSQL &= " set requestflag= :requestflag"
                strSQL &= " ,note= :note"
                strSQL &= " where requestid= :requestid"
                strSQL &= " and requestflag= :requestflagbef"
                comm.Parameters.Clear()
                comm.Parameters.Add(":requestflag", type.ToString)
                comm.Parameters.Add(":note", Notedel)
                comm.Parameters.Add(":requestid", Me.requestid)
                comm.Parameters.Add(":requestflagbef", CInt(eRequestFlag.[New]).ToString)
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'insert lib_ciritemrequesthistory
                strSQL = "insert into lib_ciritemrequesthistory(requestid, reqdate, reqtime , officerid, reqactid)"
                strSQL &= " values(:requestid, :reqdate, :reqtime , :officerid, :reqactid)"
                comm.Parameters.Clear()
                comm.Parameters.Add(":requestid", requestid)
                comm.Parameters.Add(":reqdate", currntdate(0))
                comm.Parameters.Add(":reqtime", currntdate(1))
                comm.Parameters.Add(":officerid", CirMod.UserOfficer)
                comm.Parameters.Add(":reqactid", "4")
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                'update in transit
                strSQL = "update lib_cirintransit"
                strSQL &= " set status = :status"
                strSQL &= " where itemid = :itemid "
                strSQL &= " and status = :statusold"
                comm.Parameters.Clear()
                comm.Parameters.Add(":status", "3")
                ' ItemID is the property that returns itemid_, so readReqData must have run for
                ' the transit update to match the right item.
                comm.Parameters.Add(":itemid", ItemID)
                comm.Parameters.Add(":statusold", "1")
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                TX.Commit()

            Catch ex As Exception
                TX.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 13, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Deleterequest = False
            Finally
                db.CloseConn()
            End Try

        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 13, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If


        Return Deleterequest
    End Function

    ''' <summary>
    ''' Marks every active (status '1') transit row of the given item as '3' in its own transaction.
    ''' No request, history or item row is changed, and the instance's request fields are not read.
    ''' </summary>
    Function DeleteIntransit(ByVal itemid As String) As Boolean
        DeleteIntransit = True
        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim TX As OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            comm.Transaction = TX

            Try
                strSQL = "update lib_cirintransit"
                strSQL &= " set status = :status"
                strSQL &= " where itemid = :itemid "
                strSQL &= " and status = :statusold"
                comm.Parameters.Clear()
                comm.Parameters.Add(":status", "3")
                comm.Parameters.Add(":itemid", itemid)
                comm.Parameters.Add(":statusold", "1")
                comm.CommandText = strSQL
                comm.ExecuteNonQuery()

                TX.Commit()

            Catch ex As Exception
                TX.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 21, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DeleteIntransit = False
            Finally
                db.CloseConn()
            End Try

        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 21, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return DeleteIntransit
    End Function

End Class
