' Keeps request rows in lib_ddrequest moving through their ddreqstatus values, and keeps the
' linked lib_item row's itemstatusid in step. A request is inserted with status 0. It can be
' cancelled to status 4, marked 2 by UpdateDDreqstatusCheckout, or gathered with others into a new
' lib_ddrequestgroup row at status 5. Each of these writes runs in its own Oracle transaction on a
' DbExecute connection. The DD_ query methods read each stage back with item, title, patron and
' location joins, and the print, mail and grouping queries take lists of request ids that InParams
' turns into bind names. Instance methods build SQL in the strSQL field, shared ones in locals,
' and failures show a message box coded from "03", FormID and the method's intMsgNo.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Dates
Public Class DDRequest
    ''' <summary>
    ''' Second segment of the numbered error codes shown here, formatted as 03.FormID.intMsgNo.n,
    ''' where n is 1 for an exception or query error and 2 for a failed connection; for example, a
    ''' failed insert in AddDD shows 03.30.1.1.
    ''' </summary>
    Private Const FormID = 30
    ''' <summary>
    ''' Instance methods assign their SQL text to this field before running it, so its content after
    ''' a call is whatever that method last built; the shared methods declare a local strSQL or sql
    ''' instead and leave this field untouched.
    ''' </summary>
    Private strSQL As String
    Private objDDpolicy As RequestPolicy

    ''' <summary>
    ''' ค้นหาว่าในระบบมี Request ที่พบ Item นี้หรือยัง
    ''' </summary>
    ''' <param name="ddreqid">Item ที่ต้องการค้น</param>
    ''' <returns>สถานะการขอยืม</returns>
    Friend Shared Function GetDDrequest(ddreqid As String) As sDDRequest
        Dim db As New DbExecute
        Dim dt As DataTable
        ' Only the first matching row is read, and only its itemid and userid columns are
        ' requested.
        dt = db.GetRows("select itemid , userid from lib_ddrequest where ddreqid =:ddreqid ", New SQLParam(":ddreqid", ddreqid, OracleDbType.Varchar2, 100))
        Dim objDDrequest As New sDDRequest
        ' With no matching row the object is returned exactly as New created it, so callers get an
        ' object, not Nothing, and must check its userid or itemid themselves.
        If dt.Rows.Count > 0 Then
            objDDrequest.userid = dt.Rows(0)("userid").ToString()
            objDDrequest.itemid = dt.Rows(0)("itemid").ToString()
        End If
        Return objDDrequest
    End Function
    ''' <summary>
    ''' Cancels one request through DeleteDD, then tells the requesting patron about it. A patron
    ''' with no email only gets a send-mail result recorded. Otherwise the officer is asked whether
    ''' to email, and a Yes sends a message carrying the cancel note. When the cancel returns False
    ''' nothing further happens.
    ''' </summary>
    Public Shared Sub deleteCancelDD(ddreqid As String, note As String)
        Dim OKdel As Boolean = DDrequest.DeleteDD(ddreqid, note)
        If OKdel = True Then
            ' The request is read after the cancel, which is fine because DeleteDD changes status,
            ' process time, approver and note but leaves userid and itemid as they were, so the
            ' patron and item are still found.
            Dim objDDrequest = GetDDrequest(ddreqid)
            Dim objPatron As New CirPatron(objDDrequest.userid, True)
            Dim objItem As New CirItem(objDDrequest.itemid, True)
            ' An empty email skips the prompt entirely and records the notice through
            ' AddSendmailResult, passing "0", the item id and the patron id.
            If objPatron.email = "" Then
                CirMailMsg.AddSendmailResult("0", objItem.itemid, objPatron.rPatronid, "แจ้งให้มารับรายการจอง")
            Else
                Dim msg As String = "คุณต้องการส่งอีเมลแจ้งผู้ขอยืม หรือไม่ ?"
                ' The question switches to English only when SysCulture is "en"; any other culture
                ' keeps the Thai text.
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    msg = "Do you want to send email to request patron?"
                End If
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The message is filled from the patron and item loaded above, and the note
                    ' given to this method goes out unchanged as Note before Send.
                    Dim objCm As New CirMailMsg("3", "10", BelsaVik.Library.LibConfig.LocationID)
                    objCm.Patronid = objPatron.rPatronid
                    objCm.patronname = objPatron.Patronname
                    objCm.PatronMail = objPatron.email
                    objCm.ItemName = objItem.title
                    objCm.Itemid = objItem.itemid
                    objCm.Note = note.ToString
                    objCm.Send()
                End If
            End If
        End If
    End Sub

    Friend Function AddDD(ByVal objDDrequest As sDDRequest) As Boolean
        AddDD = False
        Dim intMsgNo As Integer = 1
        ' The server time string is split at its single space: TimeNow(0) holds the eight yyyyMMdd
        ' digits and TimeNow(1) the six hh24miss digits, for example 134501 for 13:45:01.
        Dim TimeNow As String() = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim db As New DbExecute
        If db.OpenConn Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim tran As OracleTransaction
            ' The transaction is attached to the command before any statement runs, so the insert
            ' and the item update commit or roll back together.
            tran = db.Conn.BeginTransaction
            cmd.Transaction = tran
            Try
                ' ddreqid is not in the column list, so this insert does not supply it; the send
                ' date and time come from the caller's sDDRequest, while the request date and time
                ' come from the server clock.
                strSQL = "insert into lib_ddrequest(userid, itemid, ddreqdate, ddreqtime, ddlocationid, ddreqstatus,ddsenddate,ddsendtime) "
                strSQL &= " values (:userid, :itemid, :ddreqdate, :ddreqtime, :ddlocationid, :ddreqstatus, :ddsenddate, :ddsendtime) "
                cmd.Parameters.Add(":userid", objDDrequest.userid)
                cmd.Parameters.Add(":itemid", objDDrequest.itemid)
                cmd.Parameters.Add(":ddreqdate", TimeNow(0))
                cmd.Parameters.Add(":ddreqtime", TimeNow(1))
                cmd.Parameters.Add(":ddlocationid", objDDrequest.DDLOCID)
                cmd.Parameters.Add(":ddreqstatus", "0")
                cmd.Parameters.Add(":ddsenddate", objDDrequest.senddate)
                cmd.Parameters.Add(":ddsendtime", objDDrequest.sendtime)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = " update lib_item set itemstatusid = :itemstatusid"
                strSQL &= " where itemid = :itemid"
                ' Clearing is needed because an OracleCommand binds by position by default, so the
                ' insert's leftover parameters would otherwise be bound to the update.
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":itemstatusid", "27")
                cmd.Parameters.Add(":itemid", objDDrequest.itemid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                tran.Commit()
                AddDD = True
            Catch ex As Exception
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                AddDD = False
            Finally
                ' The connection closes in Finally on both the commit path and the rollback path.
                db.CloseConn()
            End Try
            Return AddDD
        Else
            ' Reached when OpenConn fails; no transaction was started, so there is nothing to roll
            ' back.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "2") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            AddDD = False
        End If
    End Function

    ''' <summary>
    ''' Cancels one request. It reads the request's itemid, sets ddreqstatus to 4 with the server
    ''' process date and time, the current officer as approver and the given note, then sets that
    ''' item's itemstatusid to the ReturnItemStatus setting. All of this runs in one serializable
    ''' transaction. The result starts as True and becomes False only when the connection or a
    ''' statement fails.
    ''' </summary>
    Public Shared Function DeleteDD(delID As String, note As String) As Boolean
        Dim intMsgNo As Integer = 2
        Dim strSQL As String
        DeleteDD = True
        Dim TimeNow As String() = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim db As New DbExecute
        If db.OpenConn Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim tran As OracleTransaction
            ' Serializable isolation makes the itemid read and both updates see one snapshot; if
            ' Oracle cannot serialize against a concurrent change it raises an error, which the
            ' Catch rolls back.
            tran = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            cmd.Transaction = tran
            Try
                Dim Itemid As String = ""
                cmd.CommandText = "select itemid from lib_ddrequest where ddreqid = :ddreqid"
                cmd.Parameters.Add(":ddreqid", delID)
                Dim rd As OracleDataReader = cmd.ExecuteReader
                ' If no request matches, Itemid stays empty, the status update changes no row and
                ' the item update matches no item, because Oracle treats an empty string as NULL;
                ' the method still commits and returns True.
                If rd.Read Then Itemid = rd.GetValue(0).ToString
                strSQL = " update lib_ddrequest set ddreqstatus = 4 "
                strSQL &= " , processdate = :pdate"
                strSQL &= " , processtime = :ptime"
                strSQL &= " , approver = :officer "
                strSQL &= " , ddreqnote = :note "
                strSQL &= " where ddreqid = :reqid "
                cmd.CommandText = strSQL
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":pdate", TimeNow(0))
                cmd.Parameters.Add(":ptime", TimeNow(1))
                cmd.Parameters.Add(":officer", CirMod.UserOfficer)
                cmd.Parameters.Add(":note", note)
                cmd.Parameters.Add(":reqid", delID)
                cmd.ExecuteNonQuery()

                strSQL = " update lib_item set itemstatusid = :itemstatusid where itemid = :itemid"
                cmd.CommandText = strSQL
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Clear()
                ' The restored item status is whatever the ReturnItemStatus setting holds at call
                ' time, not a value fixed in this class.
                cmd.Parameters.Add(":itemstatusid", Parameters.getParam("ReturnItemStatus"))
                cmd.Parameters.Add(":itemid", Itemid)
                cmd.ExecuteNonQuery()
                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DeleteDD = False
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "2") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            DeleteDD = False
        End If
    End Function

    ''' <summary>
    ''' Applies the same cancel as the single-id overload to every id in the list, inside one
    ''' serializable transaction. Either all listed requests are cancelled, or the first failure
    ''' rolls back every earlier one too. An empty list runs no statement, commits and returns True.
    ''' </summary>
    Public Shared Function DeleteDD(delIDLst As List(Of String), note As String) As Boolean
        Dim intMsgNo As Integer = 3
        Dim strSQL As String
        DeleteDD = True
        Dim db As New DbExecute
        If db.OpenConn Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim tran As OracleTransaction
            tran = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            cmd.Transaction = tran
            Try
                For Each delID In delIDLst
                    ' The server time is read once per id inside the loop, so requests cancelled
                    ' in one call can carry process times a second or more apart.
                    Dim TimeNow As String() = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
                    Dim Itemid As String = ""
                    cmd.CommandText = "select itemid from lib_ddrequest where ddreqid = :ddreqid"
                    ' Parameters are cleared at the top of each pass because the previous pass
                    ' left the item update's two parameters bound.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":ddreqid", delID)
                    Dim rd As OracleDataReader = cmd.ExecuteReader
                    If rd.Read Then Itemid = rd.GetValue(0).ToString
                    ' The reader is closed before the same command is reused for the two updates
                    ' in this pass.
                    rd.Close()
                    strSQL = " update lib_ddrequest set ddreqstatus = 4 "
                    strSQL &= " , processdate = :pdate"
                    strSQL &= " , processtime = :ptime"
                    strSQL &= " , approver = :officer "
                    strSQL &= " , ddreqnote = :note "
                    strSQL &= " where ddreqid = :reqid"

                    cmd.CommandText = strSQL
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":pdate", TimeNow(0))
                    cmd.Parameters.Add(":ptime", TimeNow(1))
                    cmd.Parameters.Add(":officer", CirMod.UserOfficer)
                    cmd.Parameters.Add(":note", note)
                    cmd.Parameters.Add(":reqid", delID)
                    cmd.ExecuteNonQuery()

                    strSQL = " update lib_item set itemstatusid = :itemstatusid where itemid = :itemid "
                    cmd.CommandText = strSQL
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":itemstatusid", Parameters.getParam("ReturnItemStatus"))
                    cmd.Parameters.Add(":itemid", Itemid)
                    cmd.ExecuteNonQuery()

                Next
                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DeleteDD = False
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "2") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            DeleteDD = False
        End If
    End Function


    ''' <summary>
    ''' Returns requests with ddreqstatus 0 or 1, newest first, joined to item, title, item class,
    ''' patron, location and priority colour. type narrows the list: 1 to one item barcode whose
    ''' controlstatus is 1, 2 to one patron barcode, 3 to one location id. Type 0 and any other
    ''' value, SearchType.GroupID included, run without an extra filter. A query error is shown, and
    ''' whatever GetRows produced is returned either way.
    ''' </summary>
    Public Function DD_Current(type As Integer, val As String) As DataTable
        Dim intMsgNo As Integer = 4
        strSQL = " select  i.barcode, b.title, i.callno, ic.itemclassname,"
        strSQL &= " u.barcode as usercode,f.prefixnamethai ,m.fnamethai , m.lnamethai , "
        ' Patron name rule used across this class: under "en" it joins prefix, first and last name
        ' with spaces and falls back to each Thai column when the English one is null; otherwise
        ' the Thai columns come first and the prefix runs straight into the first name with no
        ' space.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(m.lnameeng,m.lnamethai)  as Patronname , "
        Else
            strSQL &= " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(m.fnamethai,m.fnameeng)  || ' ' || nvl(m.lnamethai,m.lnameeng)  as Patronname, "
        End If
        ' c.* appends every request column after the computed ones, so callers can read fields
        ' such as ddreqid and ddreqstatus by name.
        strSQL &= " p.ddlevelid,  r.ddlevelcolor, l.ddlocationname ,c.* from lib_ddrequest c"
        strSQL &= " left join lib_item i on i.itemid  = c.itemid "
        strSQL &= " left join lib_ddlocation l on l.ddlocationid = c.ddlocationid "
        strSQL &= " left join lib_ptuser u on c.userid = u.userid "
        strSQL &= " left join lib_ptmember m on u.memberid = m.memberid "
        strSQL &= " left join lib_prefix f on m.prefixid = f.prefixid "
        ' Priority level and colour are reached through the patron's pttypeid, so they follow the
        ' patron type rather than anything stored on the request.
        strSQL &= " left join lib_ddprivilege p on p.pttypeid = u.pttypeid "
        strSQL &= " left join lib_ddpriority r on p.ddlevelid = r.ddlevelid "
        strSQL &= " left join lib_bibinfo b on i.bibid = b.bibid"
        strSQL &= " left join lib_itemclass ic on ic.itemclassid = i.itemclassid"
        strSQL &= " where c.ddreqstatus in ('0','1')"

        Dim ddrequest As DataTable
        Dim p() As SQLParam
        Select Case type
            Case 0 'Search All
            Case 1
                strSQL &= " AND i.barcode = :barcode "
                strSQL &= " AND i.controlstatus = 1 "
                p = {New SQLParam(":barcode", val, OracleDbType.Varchar2, 100)}
            Case 2
                strSQL &= " AND u.barcode = :usercode "
                p = {New SQLParam(":usercode", val, OracleDbType.Varchar2, 100)}
            Case 3
                strSQL &= " and c.ddlocationid = :ddlocationid "
                p = {New SQLParam(":ddlocationid", val, OracleDbType.Varchar2, 100)}
        End Select

        ' Concatenating the yyyyMMdd and hh24miss strings gives a fourteen-digit text that sorts
        ' in time order, because the date digits lead and both parts have a fixed width.
        strSQL &= " Order by c.ddreqdate||c.ddreqtime desc"
        Dim db As New DbExecute
        ' The bind array is passed only for types 1 to 3, which are exactly the Select branches
        ' above that assign p.
        Select Case type
            Case 1, 2, 3
                ddrequest = db.GetRows(strSQL, p)
            Case Else
                ddrequest = db.GetRows(strSQL)
        End Select

        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "1") + vbCrLf + db.GetError)
        End If
        Return ddrequest
    End Function

    ''' <summary>
    ''' Lists requests at status 5, which Delivery sets when it places them in a group. They can be
    ''' filtered by any mix of location id, send date and send time, and an empty argument adds no
    ''' condition. Each row also carries the group code from lib_ddrequestgroup and the
    ''' culture-dependent patron name and exam status text. A query error is shown and the GetRows
    ''' result is still returned.
    ''' </summary>
    Public Shared Function DD_RoundDelivery(Optional ddlocationid As String = "", Optional senddate As String = "", Optional sendtime As String = "") As DataTable
        Dim intMsgNo As Integer = 5
        Dim ddrequest As DataTable
        Dim filterSQLParams() As SQLParam
        Dim strSQL As String
        strSQL = " select  i.barcode, b.title, i.callno, ic.itemclassname,"
        strSQL &= " u.barcode as usercode, "
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(m.lnameeng,m.lnamethai)  as Patronname , "
            strSQL &= " case when c.ddexamdate is not null and c.ddreqstatus = 6   then 'Send Success' "
            strSQL &= " when c.ddexamdate is not null and c.ddreqstatus = 7 then 'Send Failed'  else '-' end as ddexamstatusname,"
        Else
            strSQL &= " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(m.fnamethai,m.fnameeng)  || ' ' || nvl(m.lnamethai,m.lnameeng)  as Patronname, "
            strSQL &= " case when c.ddexamdate is not null and c.ddreqstatus = 6   then 'จัดส่งเรียบร้อยแล้ว' "
            strSQL &= " when c.ddexamdate is not null and c.ddreqstatus = 7 then 'จัดส่งไม่สำเร็จ'  else '-' end as ddexamstatusname,"
        End If

        strSQL &= " p.ddlevelid,  r.ddlevelcolor, l.ddlocationname ,g.ddreqgrpcode ,c.* from lib_ddrequest c"
        strSQL &= " left join lib_ddrequestgroup g on g.ddreqgrpid  = c.ddreqgrpid "
        strSQL &= " left join lib_item i on i.itemid  = c.itemid "
        strSQL &= " left join lib_ddlocation l on l.ddlocationid = c.ddlocationid "
        strSQL &= " left join lib_ptuser u on c.userid = u.userid "
        strSQL &= " left join lib_ptmember m on u.memberid = m.memberid "
        strSQL &= " left join lib_prefix f on m.prefixid = f.prefixid "
        strSQL &= " left join lib_ddprivilege p on p.pttypeid = u.pttypeid "
        strSQL &= " left join lib_ddpriority r on p.ddlevelid = r.ddlevelid "
        strSQL &= " left join lib_bibinfo b on i.bibid = b.bibid"
        strSQL &= " left join lib_itemclass ic on ic.itemclassid = i.itemclassid"
        strSQL &= " WHERE c.ddreqstatus = 5"
        ' The ElseIf chain tests the most specific combinations first, so each non-empty argument
        ' gets exactly one condition and one bind parameter; for example, location "L1" with a
        ' send time but no date takes the third branch and binds two parameters.
        If ddlocationid <> "" And senddate <> "" And sendtime <> "" Then
            strSQL &= " and c.ddlocationid = :ddlocationid "
            strSQL &= " and c.ddsenddate = :senddate "
            strSQL &= " and c.ddsendtime = :sendtime "
            filterSQLParams = {New SQLParam(":ddlocationid", ddlocationid, OracleDbType.Varchar2, 100),
                         New SQLParam(":senddate", senddate, OracleDbType.Varchar2, 100), New SQLParam(":sendtime", sendtime, OracleDbType.Varchar2, 100)}
        ElseIf ddlocationid <> "" And senddate <> "" Then
            strSQL &= " and c.ddlocationid = :ddlocationid "
            strSQL &= " and c.ddsenddate = :senddate "
            filterSQLParams = {New SQLParam(":ddlocationid", ddlocationid, OracleDbType.Varchar2, 100),
                         New SQLParam(":senddate", senddate, OracleDbType.Varchar2, 100)}
        ElseIf ddlocationid <> "" And sendtime <> "" Then
            strSQL &= " and c.ddlocationid = :ddlocationid "
            strSQL &= " and c.ddsendtime = :sendtime "
            filterSQLParams = {New SQLParam(":ddlocationid", ddlocationid, OracleDbType.Varchar2, 100),
                         New SQLParam(":sendtime", sendtime, OracleDbType.Varchar2, 100)}
        ElseIf senddate <> "" And sendtime <> "" Then
            strSQL &= " and c.ddsenddate = :senddate "
            strSQL &= " and c.ddsendtime = :sendtime "
            filterSQLParams = {New SQLParam(":senddate", senddate, OracleDbType.Varchar2, 100), New SQLParam(":sendtime", sendtime, OracleDbType.Varchar2, 100)}
        ElseIf ddlocationid <> "" Then
            strSQL &= " and c.ddlocationid = :ddlocationid "
            filterSQLParams = {New SQLParam(":ddlocationid", ddlocationid, OracleDbType.Varchar2, 100)}
        ElseIf senddate <> "" Then
            strSQL &= " and c.ddsenddate = :senddate "
            filterSQLParams = {New SQLParam(":senddate", senddate, OracleDbType.Varchar2, 100)}
        ElseIf sendtime <> "" Then
            strSQL &= " and c.ddsendtime = :sendtime "
            filterSQLParams = {New SQLParam(":sendtime", sendtime, OracleDbType.Varchar2, 100)}
        End If
        ' Rows sort by location, then send date and time, then item barcode and the patron's Thai
        ' name, so rows sharing a location and send slot sit together.
        strSQL &= " Order by c.ddlocationid, c.ddsenddate , c.ddsendtime, i.barcode, m.fnamethai , m.lnamethai, r.ddlevelid"
        Dim db As New DbExecute
        ddrequest = db.GetRows(strSQL, filterSQLParams)

        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "1") + vbCrLf + db.GetError)
        End If
        Return ddrequest
    End Function
    ''' <summary>
    ''' Returns requests at status 4, 6 or 7, most recently processed first, with a status label in
    ''' the current culture: 4 reads as cancelled, 6 as sent successfully and 7 as send failed. The
    ''' patron name follows the same culture rule as DD_Current. A query error is shown and the
    ''' table is still returned.
    ''' </summary>
    Public Function DD_History() As DataTable
        Dim intMsgNo As Integer = 6
        strSQL = " select  u.barcode as usercode ,i.barcode, i.callno, "
        strSQL &= "     b.title, ic.itemclassname,l.ddlocationname ,c.* ,"
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(m.lnameeng,m.lnamethai)  as Patronname, "
            strSQL &= "     case c.ddreqstatus  when 4 then 'Canceled' when 6 then 'Send Success' when 7 then 'Send Failed' else ''  end as ddreqstatusname "
        Else
            strSQL &= " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(m.fnamethai,m.fnameeng)  || ' ' || nvl(m.lnamethai,m.lnameeng)  as Patronname, "
            strSQL &= "     case c.ddreqstatus  when 4 then 'ถูกยกเลิก' when 6 then 'จัดส่งเรียบร้อยแล้ว' when 7 then 'จัดส่งไม่สำเร็จ' else ''  end as ddreqstatusname "
        End If
        strSQL &= "     from lib_ddrequest c "
        strSQL &= "     left join lib_item i on i.itemid  = c.itemid "
        strSQL &= "     left join lib_ddlocation l on l.ddlocationid = c.ddlocationid "
        strSQL &= "     left join lib_ptuser u on c.userid = u.userid "
        strSQL &= "     left join lib_ptmember m on u.memberid = m.memberid "
        strSQL &= "     left join lib_prefix f on m.prefixid = f.prefixid "
        strSQL &= "     left join lib_bibinfo b on i.bibid = b.bibid "
        strSQL &= "     left join lib_itemclass ic on ic.itemclassid = i.itemclassid "
        strSQL &= " where ddreqstatus in ('4','6','7') "
        ' DeleteDD and Delivery in this class both write processdate and processtime, so a
        ' cancelled request is ordered by the moment it was cancelled.
        strSQL &= " order by c.processdate desc,  c.processtime desc "
        Dim dt As DataTable
        Dim db As New DbExecute
        dt = db.GetRows(strSQL)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "1") + vbCrLf + db.GetError)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Returns requests at status 2 that have no delivery group yet, most recently processed first.
    ''' Each row carries the loan due date found through cirid in lib_circulation and the item's
    ''' collection name. UpdateDDreqstatusCheckout puts a request into status 2, and Delivery later
    ''' sets status 5 and a group id, which removes it from this list.
    ''' </summary>
    Public Function DD_UnDeliver() As DataTable
        Dim intMsgNo As Integer = 7
        strSQL = " SELECT  u.barcode as usercode, "
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(m.lnameeng,m.lnamethai)  as Patronname, "
        Else
            strSQL &= " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(m.fnamethai,m.fnameeng)  || ' ' || nvl(m.lnamethai,m.lnameeng)  as Patronname, "
        End If
        strSQL &= "     i.barcode, i.callno, b.title, ic.itemclassname, l.ddlocationname ,cl.collectionname,cir.duedate,c.* "
        strSQL &= "     from lib_ddrequest c "
        strSQL &= "     left join lib_circulation cir on cir.cirid  = c.cirid "
        strSQL &= "     left join lib_item i on i.itemid  = c.itemid "
        strSQL &= "     left join lib_ddlocation l on l.ddlocationid = c.ddlocationid "
        strSQL &= "     left join lib_ptuser u on c.userid = u.userid "
        strSQL &= "     left join lib_ptmember m on u.memberid = m.memberid "
        strSQL &= "     left join lib_prefix f on m.prefixid = f.prefixid "
        strSQL &= "     left join lib_bibinfo b on i.bibid = b.bibid "
        strSQL &= "     left join lib_itemclass ic on ic.itemclassid = i.itemclassid "
        strSQL &= "     left join lib_collection cl on i.collectionid = cl.collectionid "
        strSQL &= " where ddreqstatus = 2  "
        ' The null-group condition keeps out status-2 requests that already carry a ddreqgrpid.
        strSQL &= " and c.ddreqgrpid is  null "
        strSQL &= " order by c.processdate desc,  c.processtime desc "

        Dim dt As DataTable
        Dim db As New DbExecute
        dt = db.GetRows(strSQL)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "1") + vbCrLf + db.GetError)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Checks out one item to one patron after a chain of guards, each of which returns False at
    ''' the first failure: missing ids, outside service hours, a deleted, expired or locked patron,
    ''' a failed block check, and hard blocks. On success it records a CheckOut last action for the
    ''' patron and returns True.
    ''' </summary>
    Public Function DoCirculation(itemid As String, patronid As String) As Boolean
        Dim CircSuccess As Boolean = True
        If itemid = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลทรัพยากรที่ต้องการยืม"))
            Return False
        End If

        If patronid = "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลสมาชิก"))
            Return False
        End If
        ' The service-hours check runs before the patron and item are loaded, so no lookups are
        ' made outside those hours.
        If Not CirUtil.InTimeBorrow() Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If
        Dim objItem As CirItem = New CirItem(itemid, True)
        Dim objPatron As CirPatron = New CirPatron(patronid, True)

        '====== ตรวจสถานะ user ก่อน ========
        If (objPatron.ISDeleted()) Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกชื่อ {0} ถูกลบข้อมูลแล้ว", objPatron.Patronname), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If (objPatron.ISExpired()) Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกชื่อ {0} หมดอายุการเป็นสมาชิกห้องสมุด " & vbCrLf & "โปรดต่ออายุสมาชิกก่อนทำการยืม", objPatron.Patronname), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If objPatron.ISLocked <> "" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกอยู่ในสถานะล็อกการยืม"))
            Return False
        End If
        ' A False from CheckBlock ends the method here, without any message from this method.
        If objPatron.CheckBlock = False Then Return False
        ' With hard blocks present, an allow override asks the officer with No as the default
        ' button, Deny refuses outright, and any other override value lets the checkout go ahead
        ' without a prompt.
        If objPatron.dtHardBlock.Rows.Count > 0 Then
            If objPatron.BlockOverride = BlockOverrideType.allow Then
                ' Only a Yes continues; its branch is empty on purpose, so control falls through
                ' to the checkout below.
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกนี้มีรายการ Hard Block {0} รายการ" & vbCrLf & "คุณต้องการให้ยืมต่อหรือไม่ ?", objPatron.dtHardBlock.Rows.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Else
                    Return False
                End If
            ElseIf objPatron.BlockOverride = BlockOverrideType.Deny Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกมีรายการ Hard Block ที่ไม่อนุญาตให้ยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        '============ Circulation ===================
        Dim circ As Circulation = New Circulation(True)
        ' setproperty must succeed before Checkout is tried; a False from either step ends the
        ' method without recording a last action.
        If circ.setproperty(objPatron, objItem) = False Then Return False

        If circ.Checkout() Then
            CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.CheckOut)
        Else
            Return False
        End If

        Return CircSuccess
    End Function
    ''' <summary>
    ''' Builds one mail row per patron, location, send date and send time for the listed request
    ''' ids, with the patron's email, barcode and Thai-first name, the location name and the titles
    ''' joined together. Only an exception shows a message, and the table is then still the empty
    ''' one created at the start.
    ''' </summary>
    Public Function getRequestDataFormail(reqList As List(Of String)) As DataTable
        Dim getDTlocation As New DataTable
        Dim intMsgNo As Integer = 12
        Try
            Dim reqParams() As SQLParam = Nothing
            ' The ids go in as bind parameters; reqNames holds only their names, such as
            ' ":reqid0,:reqid1".
            Dim reqNames As String = InParams(reqList, reqParams)
            strSQL = " select um.email,u.barcode usercode,ddlocationname,DDSENDDATE, DDSENDTIME,"
            strSQL &= "      nvl(x.prefixabbnamethai,x.prefixabbnameeng) || nvl(um.fnamethai,um.fnameeng)  || ' ' || nvl(um.lnamethai,um.lnameeng)  as patronname  ,"
            strSQL &= "     title"
            ' Titles in each group are joined with ", " in title order, so a patron with three
            ' requests for the same location and send slot gets one row listing three titles,
            ' while a different send time gives a separate row.
            strSQL &= "     from ( select userid,ddlocationid, DDSENDDATE, DDSENDTIME, listagg(title, ', ')  within group (order by title) as title from "
            strSQL &= "         ( SELECT i.barcode, b.title,r.ddlocationid, r.DDSENDDATE, r.DDSENDTIME ,userid "
            strSQL &= "    FROM LIB_DDREQUEST r"
            strSQL &= "   left join lib_item i on r.itemid = i.itemid "
            strSQL &= "   left join lib_bibinfo b on i.bibid = b.bibid "
            strSQL &= "   WHERE r.DDREQID In  (" + reqNames + ") )  group by userid ,ddlocationid,DDSENDDATE,DDSENDTIME) v "
            strSQL &= "  left join lib_ddlocation l on v.ddlocationid = l.ddlocationid"
            strSQL &= "    left join lib_ptuser u on v.userid= u.userid "
            strSQL &= "   left join lib_ptmember um on u.memberid = um.memberid "
            strSQL &= "   left join lib_prefix x on x.prefixid = um.prefixid "
            Dim db As New DbExecute
            getDTlocation = db.GetRows(strSQL, reqParams)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, intMsgNo, "1") & " " + ex.Message)
        End Try

        Return getDTlocation
    End Function
    ''' <summary>
    ''' Sets one request to status 2 and returns True. A database error reported through GetError,
    ''' or a thrown exception, returns False with no message. An id that matches no row updates
    ''' nothing and still returns True.
    ''' </summary>
    Public Function UpdateDDreqstatusCheckout(ddreqid As String) As Boolean
        Dim db As New DbExecute
        strSQL = " update lib_ddrequest set "
        strSQL &= " ddreqstatus = '2' "
        strSQL &= " where ddreqid = :ddreqid"
        Try
            db.Execute(strSQL, New SQLParam(":ddreqid", ddreqid, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Places the listed requests into one new lib_ddrequestgroup row and moves each to status 5
    ''' with the chosen send date and time, all in one transaction. The group takes its id from
    ''' lib_ddrequestgroup_seq, a running code that restarts each year, and a total cost from the
    ''' RequestPolicy fee settings. On success groupcode_ returns the new code; on failure
    ''' everything rolls back and groupcode_ is set to empty.
    ''' </summary>
    Public Shared Function Delivery(DDidLst As List(Of String), svtimevalue As String,
                                    responseOfficer As String, ByRef groupcode_ As String) As Boolean
        Dim intMsgNo As Integer = 8
        Dim rf As New RequestPolicy
        Dim strSQL As String
        Dim TimeNow As String() = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        ' svtimevalue must hold the send date and the send time separated by one space.
        ' SendTime(0) goes to ddsenddate and SendTime(1) to ddsendtime. A value without a space
        ' makes SendTime(1) fail inside the loop, and the group and every request update roll
        ' back.
        Dim SendTime As String() = svtimevalue.Split(" ")
        ' Characters three and four of the yyyyMMdd server date are the two-digit year, which
        ' begins every group code created this year.
        Dim year As String = TimeNow(0).Substring(2, 2)
        Dim db As New DbExecute
        If db.OpenConn Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim tran As OracleTransaction
            tran = db.Conn.BeginTransaction()
            cmd.Transaction = tran
            Try
                Dim yearLrgst As String = "0"
                ' The id is fetched before the insert so the same value can be bound both to the
                ' group row and to each request's ddreqgrpid.
                cmd.CommandText = "select lib_ddrequestgroup_seq.nextval from dual"
                Dim rd As OracleDataReader = cmd.ExecuteReader
                Dim ddreqgrpid As Double
                If rd.Read Then ddreqgrpid = CDbl(rd.GetValue(0).ToString)
                ' Finds the largest existing code that starts with this year's digits; nvl turns
                ' "no match" into 0.
                cmd.CommandText = "select nvl(max(ddreqgrpcode),0) from lib_ddrequestgroup where ddreqgrpcode like :ycode||'%'"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":ycode", year)
                Dim rd2 As OracleDataReader = cmd.ExecuteReader
                If rd2.Read Then yearLrgst = rd2.GetValue(0).ToString
                ' With year digits yy and no code yet, the first code becomes yy0001. Otherwise
                ' the largest code is incremented as a number, so 130041 becomes 130042 and the
                ' year prefix is kept.
                If yearLrgst = "0" Then
                    yearLrgst = String.Format("{0}{1}", year, "0001")
                Else
                    yearLrgst = (CDbl(yearLrgst) + 1).ToString
                End If

                strSQL = "insert into lib_ddrequestgroup (ddreqgrpid,ddreqgrpcode,ddreqgrpdate,ddreqgrptime,ddreqgrpsumcost,ddreqgrpofficer,ddreqrespofficer)"
                strSQL &= " values(:ddreqgrpid, :ddreqgrpcode, :ddreqgrpdate, :ddreqgrptime, :ddreqgrpsumcost, :ddreqgrpofficer, :ddreqrespofficer)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":ddreqgrpid", ddreqgrpid)
                cmd.Parameters.Add(":ddreqgrpcode", yearLrgst)
                cmd.Parameters.Add(":ddreqgrpdate", TimeNow(0))
                cmd.Parameters.Add(":ddreqgrptime", TimeNow(1))
                ' PerItem multiplies the rate by the number of ids, so a rate of 20 with 3 ids
                ' stores 60; PerTime stores the rate once for the whole group; None and any other
                ' fee type store 0.
                If rf.feetypeid = RequestPolicy.FeeType.PerItem Then
                    cmd.Parameters.Add(":ddreqgrpsumcost", rf.feerate * DDidLst.Count)
                ElseIf rf.feetypeid = RequestPolicy.FeeType.PerTime Then
                    cmd.Parameters.Add(":ddreqgrpsumcost", rf.feerate)
                ElseIf rf.feetypeid = RequestPolicy.FeeType.None Then
                    cmd.Parameters.Add(":ddreqgrpsumcost", "0")
                Else
                    cmd.Parameters.Add(":ddreqgrpsumcost", "0")
                End If
                cmd.Parameters.Add(":ddreqgrpofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":ddreqrespofficer", responseOfficer)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                strSQL = " update lib_ddrequest set "
                strSQL &= " ddreqstatus = '5' , "
                strSQL &= " ddsenddate = :ddsenddate , "
                strSQL &= " ddsendtime = :ddsendtime , "
                strSQL &= " processdate = :processdate , "
                strSQL &= " processtime = :processtime , "
                strSQL &= " approver = :approver , "
                strSQL &= " ddreqgrpid = :ddreqgrpid "
                strSQL &= " where ddreqid = :ddreqid "
                ' Every request in the list receives the same send slot, process time, approver
                ' and group id.
                For Each reqid In DDidLst
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":ddsenddate", SendTime(0))
                    cmd.Parameters.Add(":ddsendtime", SendTime(1))
                    cmd.Parameters.Add(":processdate", TimeNow(0))
                    cmd.Parameters.Add(":processtime", TimeNow(1))
                    cmd.Parameters.Add(":approver", CirMod.UserOfficer)
                    cmd.Parameters.Add(":ddreqgrpid", ddreqgrpid)
                    cmd.Parameters.Add(":ddreqid", reqid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                Next

                tran.Commit()
                ' groupcode_ is set only after Commit, so a code is handed back only for a group
                ' that was actually saved.
                groupcode_ = yearLrgst
                Delivery = True
            Catch ex As Exception
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Delivery = False
                groupcode_ = ""
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, intMsgNo, "2") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Delivery = False
        End If
    End Function
    ''' <summary>
    ''' Returns False when the lookup reports an error, when no location row matches the id, or when
    ''' the row's ddlocationstatus is "0"; any other status value counts as open.
    ''' </summary>
    Public Shared Function IsDDLocationOpened(ddlocationid As String) As Boolean
        IsDDLocationOpened = True
        Dim sql As String = " select ddlocationid, ddlocationstatus  from lib_ddlocation where ddlocationid = :ddlocationid "
        Dim p() As SQLParam = {New SQLParam(":ddlocationid", ddlocationid, OracleDbType.Varchar2, 100)}
        Dim db As New DbExecute
        Dim tb As DataTable = db.GetRows(sql, p)
        If db.GetError <> "" Then IsDDLocationOpened = False
        If tb.Rows.Count > 0 Then
            If tb.Rows(0)("ddlocationstatus").ToString = "0" Then
                IsDDLocationOpened = False
            End If
        Else
            IsDDLocationOpened = False
        End If

    End Function

    ''' <summary>
    ''' Returns one row per listed request for the group printout. Each row has the location, group
    ''' code and summed cost, loan checkout and due dates, the approving officer's Thai names, the
    ''' patron name, payment type with its Thai label, the patron's current deposit, and the item
    ''' details. Payment types 0, 1 and 2 get labels and any other value gets "-". After a query
    ''' error it shows the message and returns Nothing.
    ''' </summary>
    Public Function PrintDocumentByGrp(DDidLst As List(Of String)) As DataTable
        Dim intMsgNo As Integer = 9
        Dim reqParams() As SQLParam = Nothing
        Dim reqidString As String = InParams(DDidLst, reqParams)
        strSQL = "select l.ddlocationname, g.ddreqgrpcode ,g.ddreqgrpsumcost,c.checkoutdate, c.duedate ,u.barcode as usercode, fm.fnamethai , fm.lnamethai , "
        strSQL &= " nvl(x.prefixabbnamethai,x.prefixabbnameeng) || nvl(um.fnamethai,um.fnameeng)  || ' ' || nvl(um.lnamethai,um.lnameeng)  as patronname, "
        strSQL &= "   case when g.ddreqgrppaytype = 0 then 'ค้างชำระ' when g.ddreqgrppaytype =1  then 'ชำระแล้ว(เงินสด)' "
        strSQL &= "   when g.ddreqgrppaytype = 2 then 'ชำระแล้ว(เงินประกัน)' else '-' end as ddreqgrppaytypename , "
        strSQL &= "   u.currentdeposit, g.ddreqgrppaytype, "
        strSQL &= "  i.barcode, b.title ,i.callno "
        strSQL &= "  from lib_ddrequestgroup g "
        ' Although the query starts from the group table, the WHERE clause on r.ddreqid keeps only
        ' the listed requests, not every request in their groups.
        strSQL &= "  left join lib_ddrequest r on g.ddreqgrpid = r.ddreqgrpid "
        strSQL &= "  left join lib_circulation c on r.cirid = c.cirid "
        strSQL &= "  left join lib_ddlocation l on r.ddlocationid = l.ddlocationid "
        ' The officer columns come from the request's approver, which Delivery sets to the officer
        ' who grouped the request.
        strSQL &= "  left join lib_ptofficer f on f.officerid = r.approver "
        strSQL &= "  left join lib_ptmember fm on f.memberid= fm.memberid "
        strSQL &= "  left join lib_item i on r.itemid = i.itemid "
        strSQL &= "  left join lib_bibinfo b on i.bibid = b.bibid "
        strSQL &= "  left join lib_ptuser u on r.userid= u.userid "
        strSQL &= "  left join lib_ptmember um on u.memberid = um.memberid "
        strSQL &= "  left join lib_prefix x on x.prefixid = um.prefixid "
        strSQL &= " where r.ddreqid in  (" + reqidString + ")"
        Dim reqGrp As DataTable
        Dim db As New DbExecute
        reqGrp = db.GetRows(strSQL, reqParams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, intMsgNo, "1") + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            PrintDocumentByGrp = Nothing
            Exit Function
        End If
        Return reqGrp
    End Function

    ''' <summary>
    ''' Same rows as PrintDocumentByGrp, with the round id beside its code and without payment
    ''' data. Returns Nothing after an error.
    ''' </summary>
    Public Function PrintDocumentByDDLocation(DDidLst As List(Of String)) As DataTable
        Dim intMsgNo As Integer = 10
        Dim reqParams() As SQLParam = Nothing
        Dim reqidString As String = InParams(DDidLst, reqParams)
        ' Selecting g.ddreqgrpid lets rows be told apart by group when the listed requests belong
        ' to more than one group.
        strSQL = "Select l.ddlocationname, g.ddreqgrpid, g.ddreqgrpcode ,g.DDREQGRPSUMCOST,c.checkoutdate, c.duedate ,u.barcode as usercode, fm.fnamethai , fm.lnamethai , "
        strSQL &= " nvl(x.prefixabbnamethai,x.prefixabbnameeng) || nvl(um.fnamethai,um.fnameeng)  || ' ' || nvl(um.lnamethai,um.lnameeng)  as Patronname, "
        strSQL &= " i.barcode, b.title, i.callno "
        strSQL &= "  From LIB_DDREQUESTGROUP g "
        strSQL &= "  Left Join lib_ddrequest r On g.ddreqgrpid = r.ddreqgrpid "
        strSQL &= "  Left Join LIB_circulation c On r.cirid = c.cirid "
        strSQL &= "  Left Join LIB_DDLOCATION l On r.ddlocationid = l.ddlocationid "
        strSQL &= "  Left Join lib_ptofficer f On f.officerid = r.approver "
        strSQL &= "  Left Join lib_ptmember fm On f.memberid= fm.memberid "
        strSQL &= "   Left Join lib_item i On r.itemid = i.itemid "
        strSQL &= "   Left Join lib_bibinfo b On i.bibid = b.bibid "
        strSQL &= "   Left Join lib_ptuser u On r.userid= u.userid "
        strSQL &= "   Left Join lib_ptmember um On u.memberid = um.memberid "
        strSQL &= "   Left Join lib_prefix x On x.prefixid = um.prefixid "
        strSQL &= " where r.ddreqid In  (" + reqidString + ")"
        Dim reqGrp As DataTable
        Dim db As New DbExecute
        reqGrp = db.GetRows(strSQL, reqParams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, intMsgNo, "1") + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            PrintDocumentByDDLocation = Nothing
            Exit Function
        End If
        Return reqGrp
    End Function

    ''' <summary>
    ''' Groups the listed request ids by their send slot, the send date and time joined with a
    ''' space, and returns one row per slot with its ids joined by ", ". For example, ids 11 and 12
    ''' sharing a slot and id 13 on another slot give two rows, one listing "11, 12". After a query
    ''' error it returns Nothing.
    ''' </summary>
    Public Shared Function Getroundsend(reqidLst As List(Of String)) As DataTable
        Dim intMsgNo As Integer = 11
        Dim strSQL As String
        Dim reqParams() As SQLParam = Nothing
        Dim SendID As String = InParams(reqidLst, reqParams)
        ' The listagg order key is dddateval, which is the same for every row inside one group, so
        ' this clause does not fix the order of ids within a list.
        strSQL = " Select  dddateval , listagg(ddreqid, ', ') WITHIN GROUP (ORDER BY dddateval) as ddreqidgrp"
        strSQL &= " from (select ddsenddate|| ' ' || ddsendtime dddateval ,ddreqid from lib_ddrequest"
        strSQL &= " where ddreqid In (" + SendID + ")) x group by dddateval"
        Dim ddGrp As DataTable
        Dim db As New DbExecute
        ddGrp = db.GetRows(strSQL, reqParams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, intMsgNo, "1") + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Getroundsend = Nothing
            Exit Function
        End If
        Return ddGrp
    End Function
    ''' <summary>
    ''' True when the request exists with status 0 or 1, the same statuses DD_Current lists; a
    ''' missing id counts zero and gives False.
    ''' </summary>
    Public Shared Function IsDDActive(reqid As String) As Boolean
        Dim Req As Boolean = False
        Dim sql As String = "select count(*) from lib_ddrequest where ddreqstatus in (0,1) and ddreqid =:ddreqid"
        Dim db As New DbExecute
        Dim ct As Integer = db.ExecuteScalar(sql, New SQLParam(":ddreqid", reqid, OracleDbType.Varchar2, 100))
        Return If(ct > 0, True, False)
    End Function

    ''' <summary>
    ''' สร้างรายชื่อพารามิเตอร์สำหรับเงื่อนไข IN จากรายการรหัสคำขอ
    ''' </summary>
    Private Shared Function InParams(idList As List(Of String), ByRef params() As SQLParam) As String
        Dim names As New List(Of String)
        Dim paramList As New List(Of SQLParam)
        ' Builds one bind name per id, so ids A, B and C give ":reqid0,:reqid1,:reqid2" and three
        ' Varchar2 parameters of size 100 in the same order; only the names enter the SQL text. An
        ' empty list returns an empty string and an empty parameter array.
        For i As Integer = 0 To idList.Count - 1
            names.Add(":reqid" & i)
            paramList.Add(New SQLParam(":reqid" & i, idList(i), OracleDbType.Varchar2, 100))
        Next
        ' params is ByRef, so the caller's variable is replaced with the new array, and its names
        ' line up with the string returned below.
        params = paramList.ToArray
        Return String.Join(",", names)
    End Function

    ''' <summary>
    ''' Values 0 to 3 match the type argument of DD_Current; that method has no branch for GroupID,
    ''' so passing 4 runs it unfiltered.
    ''' </summary>
    Public Enum SearchType
        None = 0
        Barcode = 1
        PatronCode = 2
        Location = 3
        GroupID = 4
    End Enum
End Class
