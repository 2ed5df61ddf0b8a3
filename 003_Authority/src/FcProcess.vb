' Records authority activity in Oracle tables and manages edit locks on records. History goes to
' LIB_AUTHHISTORY in one of two ways. In two steps, HoldAuthHistory inserts an open row and
' returns its id, and UpdateAuthHistory later closes that row with a note. In one step,
' FillAuthHistory writes the row directly. Merge and global-update details go to their own tables,
' and the global-update row is linked back by a history id. The lock methods share lib_bibhandle:
' checkBibHandle claims, refreshes or takes over a lock, and deleteAuthHandle releases the current
' user's row.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Public Class FcProcess
    ''' <summary>
    ''' Each method reassigns this before running its statement, so no method depends on text left
    ''' by another.
    ''' </summary>
    Dim strSQL As String
    Dim dt As DataTable
#Region "Authority History"

    '=============== 130462 ให้ระบบบันทึกว่าใครเป็นคน merge เข้าไป ===============
    Public Sub FillMergeHistory(ByVal main_id As String, ByVal merge_id As String, ByVal user As String)
        Dim err As Boolean = False
        ' The "yyy" year pattern still prints all four digits of the year, giving a 14-character
        ' yyyyMMddHHmmss stamp that is stored whole in date_time.
        Dim date_save As String = Format(Now, "yyyMMddHHmmss")

        strSQL = "insert into LIB_AUTHMERGEHISTORY(authid, mergeid, date_time, useracc)"
        strSQL &= " values(:AuthID, :MergeID, :DateSave, :UserAcc)"
        ' Any failure is caught and ignored, so the caller carries on with no sign of whether the
        ' merge row was written.
        Try
            Dim oExec As New BelsaVik.Database.DbExecute
            oExec.Execute(strSQL, {New BelsaVik.Database.SQLParam(":AuthID", main_id, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":MergeID", merge_id, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":DateSave", date_save, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":UserAcc", user, OracleDbType.Varchar2, 100)})
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ขอเลขที่เพื่อบันทึก ประวัติการทำรายการ
    ''' </summary>
    Public Function GenHistoryID() As Integer

        ' nvl gives 1 when the table is empty, so the first id handed out is 2. Otherwise the
        ' result is the current maximum plus one, for example 57 gives 58.
        strSQL = "SELECT nvl(max(authhisid),1) FROM LIB_AUTHHISTORY"

        Dim iHisID As Integer
        Dim exe As New BelsaVik.Database.DbExecute

        ' The id is only read here, not reserved; it becomes taken once HoldAuthHistory inserts
        ' it.
        iHisID = CInt(exe.GetResult(strSQL))
        Return iHisID + 1

    End Function

    ''' <summary>
    ''' สำหรับบันทึกประวัติ แยกพวก
    ''' สำหรับตอนบันทึก Authority
    ''' </summary>
    ''' <param name="auth_id">รหัส Authority</param>
    ''' <param name="officer">รหัสเจ้าหน้าที่</param>
    ''' <param name="auth_action_id">รหัสการกระทำ</param>
    Public Function HoldAuthHistory(ByVal auth_id As String, ByVal officer As String, ByVal auth_action_id As String) As String

        Dim date_save As String = Format(Now, "yyyMMddHHmmss")
        ' The first eight characters are the date (yyyyMMdd) and the rest the time (HHmmss), so a
        ' save at 14:05:09 gives "140509" for HISTIME.
        Dim date_act As String = date_save.Substring(0, 8).ToString
        Dim time_act As String = date_save.Substring(8).ToString
        ' The id is generated before the insert so the same value can be written to AUTHHISID and
        ' returned to the caller.
        Dim HisID As String = GenHistoryID().ToString
        strSQL = "insert into LIB_AUTHHISTORY(AUTHHISID, OFFICERID, AUTHID, HISDATE, HISTIME, AUTHACTID, HISCOMPLETE)"
        ' HISCOMPLETE starts as '0', marking the entry open until UpdateAuthHistory sets it to
        ' '1'.
        strSQL &= " values(:HisID, :Officer, :AuthID, :HisDate, :HisTime, :ActID, '0')"
        Try
            Dim oExec As New BelsaVik.Database.DbExecute
            oExec.Execute(strSQL, {New BelsaVik.Database.SQLParam(":HisID", HisID, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":Officer", officer, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":HisDate", date_act, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":HisTime", time_act, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":ActID", auth_action_id, OracleDbType.Varchar2, 100)})
        Catch ex As Exception
            ' An empty return tells the caller the row was not written, after the error text has
            ' been shown in a message box.
            HisID = ""
            MessageBox.Show(ex.Message)
        End Try
        Return HisID
    End Function

    ''' <summary>
    ''' อัพเดทรายละเอียดของประวัติ
    ''' </summary>
    ''' <param name="auth_his_id">รหัสสำหรับการบันทึกประวัติ</param>
    ''' <param name="his_note">รายละเอียดใน MSG</param>
    Public Sub UpdateAuthHistory(ByVal auth_his_id As String, ByVal his_note As String)
        ' Closes an entry opened by HoldAuthHistory: the id it returned selects the row, the note
        ' is stored and HISCOMPLETE becomes '1'. An empty or unknown id matches no row, and errors
        ' are caught without notice.
        strSQL = "Update LIB_AUTHHISTORY set HISCOMPLETE = '1' "
        strSQL &= " , HISNOTE = :HisNote"
        strSQL &= " where AUTHHISID = :HisID   "
        Try
            Dim oExec As New BelsaVik.Database.DbExecute
            oExec.Execute(strSQL, {New BelsaVik.Database.SQLParam(":HisNote", his_note, OracleDbType.Varchar2, 4000), _
                                  New BelsaVik.Database.SQLParam(":HisID", auth_his_id, OracleDbType.Varchar2, 100)})
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' สำหรับบันทึกประวัติ แยกพวก
    ''' ไม่ต้อง Return HisID
    ''' </summary>
    Public Sub FillAuthHistory(ByVal auth_id As String, ByVal officer As String, ByVal auth_action_id As String)
        Dim date_save As String = Format(Now, "yyyMMddHHmmss")
        Dim date_act As String = date_save.Substring(0, 8).ToString
        Dim time_act As String = date_save.Substring(8).ToString
        ' No AUTHHISID or HISCOMPLETE is sent, so unlike HoldAuthHistory this gives the caller no
        ' id to complete later; failures are ignored.
        strSQL = "insert into LIB_AUTHHISTORY(OFFICERID, AUTHID, HISDATE, HISTIME, AUTHACTID)"
        strSQL &= " values(:Officer, :AuthID, :HisDate, :HisTime, :ActID)"
        Try
            Dim oExec As New BelsaVik.Database.DbExecute
            oExec.Execute(strSQL, {New BelsaVik.Database.SQLParam(":Officer", officer, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":HisDate", date_act, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":HisTime", time_act, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":ActID", auth_action_id, OracleDbType.Varchar2, 100)})
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' บันทึกประวัติการทำ Global Update
    ''' </summary>
    ''' <param name="all_gb_st">stable</param>
    ''' <param name="his_id">main history id</param>
    Public Sub FillGlobalUpdateHistory(ByVal auth_id As String, ByVal data_before As String, ByVal data_after As String, ByVal list_auth As String,
                                       ByVal list_bib As String, ByVal list_article As String, ByVal officer As String, ByVal all_gb_st As Integer, ByVal his_id As String)
        Dim date_save As String = Format(Now, "yyyMMddHHmmss")
        Dim date_act As String = date_save.Substring(0, 8).ToString
        Dim time_act As String = date_save.Substring(8).ToString
        ' his_id goes into AUTHHISID to tie this row to its main history entry, and all_gb_st is
        ' stored as decimal text in GBCOMPLETEST.
        strSQL = "insert into LIB_AUTHGBHISTORY (AUTHID, GBDATE, GBTIME, DATABEFORE, DATAAFTER, LISTAUTH, LISTBIB, LISTARTICLE, OFFICERID, GBCOMPLETEST, AUTHHISID)"
        strSQL &= " values (:AuthID, "
        strSQL &= " :GbDate, "
        strSQL &= " :GbTime, "
        strSQL &= " :DataBefore, "
        strSQL &= " :DataAfter , "
        strSQL &= " :ListAuth, "
        strSQL &= " :ListBib, "
        strSQL &= " :ListArticle, "
        strSQL &= " :Officer, "
        strSQL &= " :GbComplete, "
        strSQL &= " :HisID)"

        Try
            Dim oExc As New BelsaVik.Database.DbExecute
            ' The before and after data and the three affected-record lists are bound at 4000
            ' characters, the other values at 100.
            oExc.Execute(strSQL, {New BelsaVik.Database.SQLParam(":AuthID", auth_id, OracleDbType.Varchar2, 100), _
                                 New BelsaVik.Database.SQLParam(":GbDate", date_act, OracleDbType.Varchar2, 100), _
                                 New BelsaVik.Database.SQLParam(":GbTime", time_act, OracleDbType.Varchar2, 100), _
                                 New BelsaVik.Database.SQLParam(":DataBefore", data_before, OracleDbType.Varchar2, 4000), _
                                 New BelsaVik.Database.SQLParam(":DataAfter", data_after, OracleDbType.Varchar2, 4000), _
                                 New BelsaVik.Database.SQLParam(":ListAuth", list_auth, OracleDbType.Varchar2, 4000), _
                                 New BelsaVik.Database.SQLParam(":ListBib", list_bib, OracleDbType.Varchar2, 4000), _
                                 New BelsaVik.Database.SQLParam(":ListArticle", list_article, OracleDbType.Varchar2, 4000), _
                                 New BelsaVik.Database.SQLParam(":Officer", officer, OracleDbType.Varchar2, 100), _
                                 New BelsaVik.Database.SQLParam(":GbComplete", CStr(all_gb_st), OracleDbType.Varchar2, 100), _
                                 New BelsaVik.Database.SQLParam(":HisID", his_id, OracleDbType.Varchar2, 100)})
        Catch ex As Exception
            ' The exception is swallowed, so the caller is not told whether the row was stored.
            Dim tst As String = ""
        End Try

    End Sub


#End Region

#Region "Authority Handle"


    ''' <summary>
    ''' Claims the lock by inserting a lib_bibhandle row that puts the authority id in the bibid
    ''' column, with the current user and client IP.
    ''' </summary>
    Public Function SaveAuthHandle(ByVal authid As String) As Boolean
        Dim result As Boolean = True

        Dim oExec As New BelsaVik.Database.DbExecute
        strSQL = "insert into lib_bibhandle(bibid, officerid, ipaddress) "
        strSQL &= "values(:BibID, :Officer, :IPAddress)"
        Dim params() As BelsaVik.Database.SQLParam = _
            {New BelsaVik.Database.SQLParam(":BibID", authid, OracleDbType.Varchar2, 100), _
            New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100), _
            New BelsaVik.Database.SQLParam(":IPAddress", BelsaVik.Client.IP, OracleDbType.Varchar2, 100)}
        ' Execute is not wrapped in Try here, so an exception it raises reaches the caller; only
        ' errors reported through GetError turn into False.
        oExec.Execute(strSQL, params)

        Dim err As String = oExec.GetError
        If err <> "" Then
            result = False
        End If

        Return result
    End Function


    ''' <summary>
    ''' Returns True when the current user holds or gains the edit lock on auth_id. Returns False
    ''' when another officer holds it within the time limit or a step reports an error. Only the
    ''' first joined row is read.
    ''' </summary>
    Public Function checkBibHandle(ByVal auth_id As String) As Boolean
        Dim flag As Integer = 2

        Dim err As String = ""
        Dim who As String = ""
        Dim time As String = ""
        Dim whoname As String = ""
        Dim oExec As New BelsaVik.Database.DbExecute
        ' usetime joins the date and time columns and is later parsed as yyyyMMddHHmmss, so
        ' together they must form that 14-digit shape.
        strSQL = "select a.officerid, a.usebibdate||a.usebibtime usetime, c.fnamethai||' '||c.fnameeng name "
        strSQL &= "from lib_bibhandle a, lib_ptofficer b, lib_ptmember c "
        strSQL &= "where a.officerid=b.officerid and b.memberid=c.memberid and a.bibid=:BibID "
        Dim dt As DataTable = oExec.GetRows(strSQL, {New BelsaVik.Database.SQLParam(":BibID", auth_id, OracleDbType.Varchar2, 100)})

        ' A null table with no error text falls through with who empty, the same as finding no
        ' row, so the lock is then claimed.
        If dt Is Nothing Then
            err = oExec.GetError
            If err <> "" Then
                Return False
            End If
        Else
            If dt.Rows.Count > 0 Then
                who = dt.Rows(0)("officerid").ToString
                time = dt.Rows(0)("usetime").ToString
                whoname = dt.Rows(0)("name").ToString
            End If
        End If

        ' There are three cases. With no holder, a new lock is claimed. If the holder is the
        ' current user, only the stored IP is refreshed. If another officer holds it, the lock is
        ' taken over only after the time limit.
        If who = "" Then
            Return SaveAuthHandle(auth_id)
        ElseIf who = BelsaVik.Member.Users.UserID Then
            strSQL = "update lib_bibhandle set ipaddress=:IPAddress "
            strSQL &= "where bibid=:BibID and officerid=:Officer "
            oExec.Execute(strSQL, {New BelsaVik.Database.SQLParam(":IPAddress", BelsaVik.Client.IP, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":BibID", auth_id, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100)})
            err = oExec.GetError
            If err <> "" Then

            End If

            ' Success depends only on GetError, so an update touching zero rows still returns
            ' True.
            Return err = ""
        Else
            ' The time limit is in minutes, read from the TimeHandle parameter, with 0 falling
            ' back to 5.
            Dim timeHandle As Integer = CInt(BelsaVik.Parameters.getParam("TimeHandle"))
            If timeHandle = 0 Then timeHandle = 5

            Dim usebibdate As DateTime = DateTime.ParseExact(time, "yyyyMMddHHmmss", Globalization.CultureInfo.CurrentCulture)
            ' The current time comes from GetServerDateTime and must parse as yyyyMMddHHmmss, like
            ' the stored stamp.
            Dim now As DateTime = DateTime.ParseExact(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddHH24miss", True), "yyyyMMddHHmmss", Globalization.CultureInfo.CurrentCulture)
            ' Counts whole minutes elapsed. With a 5-minute limit, a lock taken 3 minutes ago
            ' gives 3 < 5 and returns False, while one taken 7 minutes ago is taken over.
            Dim times As Long = DateDiff(DateInterval.Minute, usebibdate, now)

            If times < timeHandle Then
                Return False
            End If

            strSQL = "update lib_bibhandle set ipaddress=:IPAddress, officerid=:Officer "
            ' Matching on the previous holder's officerid moves that row to the current user
            ' instead of adding a second row.
            strSQL &= "where bibid=:BibID and officerid=:LoginID "
            oExec.Execute(strSQL, {New BelsaVik.Database.SQLParam(":IPAddress", BelsaVik.Client.IP, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":BibID", auth_id, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":LoginID", who, OracleDbType.Varchar2, 100)})
            err = oExec.GetError
            If err <> "" Then

            End If

            Return err = ""
        End If

    End Function




    ''' <summary>
    ''' Releases only the current user's row, so another officer's lock on the same record stays.
    ''' False comes back only when Execute throws; an error reported through GetError still returns
    ''' True.
    ''' </summary>
    Public Function deleteAuthHandle(ByVal auth_id As String) As Boolean
        Dim TimeOut As Integer = 5
        Dim ret As Boolean = True
        Dim oExec As New BelsaVik.Database.DbExecute
        Try
            'หัวหน้าให้ Edit รายการใครรายการมัน
            strSQL = "delete from lib_bibhandle where bibid=:BibID and officerid=:Officer "
            oExec.Execute(strSQL, {New BelsaVik.Database.SQLParam(":BibID", auth_id, OracleDbType.Varchar2, 100), _
                                  New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100)})
        Catch ex As Exception
            ret = False
        End Try

        Return ret
    End Function

#End Region

#Region "Authority Log File"


    Public Sub saveBibHistiory(ByVal bibid As String, ByVal action As Integer)
        Dim flag As Integer = 2
        Dim err As String
        Dim oExec As New BelsaVik.Database.DbExecute
        strSQL = "insert into lib_bibhistory(pkey, bibid, officerid, catactid, locationid) "
        ' pkey is computed inside the insert as the table's highest pkey plus one, so the first
        ' row on an empty table gets 1.
        strSQL &= "values((select nvl(max(pkey),0)+1 from lib_bibhistory), :BibID, :Officer, :ActID, :Location)"
        ' action is stored as decimal text in catactid, and the location comes from
        ' LibConfig.LocationID.
        oExec.Execute(strSQL, {New BelsaVik.Database.SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100), _
                              New BelsaVik.Database.SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100), _
                              New BelsaVik.Database.SQLParam(":ActID", action.ToString, OracleDbType.Varchar2, 100), _
                              New BelsaVik.Database.SQLParam(":Location", BelsaVik.Library.LibConfig.LocationID, OracleDbType.Varchar2, 100)})
        err = oExec.GetError
        If err <> "" Then

        End If
    End Sub

#End Region


End Class
