Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' Holds on a copy (holdtype 0) or on a title (holdtype 1) in lib_ciritemhold, their queue per copy
''' or title, and what a returned copy does for them: the next active hold (status 0 or 5) is
''' informed at its pickup branch (status 1) or the copy is sent there. Each change is written to
''' lib_ciritemholdhistory.
''' </summary>
Public Class Hold
    Const FormID As Integer = 16
    Dim strSQL As String
    Private holdid_ As String
    Private patron As CirPatron
    Private getbookdate_ As Date

    Public Enum eHoldType
        itemHold = 0
        BibHold = 1
    End Enum
    ''' <summary>lib_ciritemholdstatus: 0, 1 and 5 are active.</summary>
    Public Enum eHoldStatus
        Waiting = 0
        Informed = 1
        Received = 2
        Cancel = 3
        Expired = 4
        EditQueue = 5
    End Enum
    ''' <summary>holdactid of lib_ciritemholdhistory (2 is also the checkout of the hold).</summary>
    Public Enum eHoldAction
        Hold = 1
        EditQueue = 2
        Cancel = 3
        Inform = 4
        EditLocation = 6
        SendTransit = 7
    End Enum

    Public Structure sHold
        Public holdid As String
        Public itemid As String
        Public bibid As String
        Public userid As String
        Public holddate As String
        Public holdtime As String
        Public holdstatus As String
        Public queueno As String
        Public locationid As String
        Public holdtype As String
        Public informdate As String
        Public expireholddate As String
    End Structure

    ''' <summary>The day the patron can expect the copy, set by PrepareHoldItem / PrepareBibHold.</summary>
    Public ReadOnly Property getbookdate As Date
        Get
            Return getbookdate_
        End Get
    End Property

    Public Sub New()
    End Sub
    Public Sub New(ByVal _patron As CirPatron)
        patron = _patron
    End Sub
    Public Sub New(ByVal holdid As String)
        holdid_ = holdid
    End Sub

    Public Shared Function readHoldData(ByVal holdid As String) As sHold
        Dim h As New sHold
        Dim dt = (New DbExecute).GetRows("select * from lib_ciritemhold where holdid = :holdid", New SQLParam(":holdid", holdid, OracleDbType.Varchar2, 100))
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return h
        With dt.Rows(0)
            h.holdid = .Item("holdid").ToString
            h.itemid = .Item("itemid").ToString
            h.bibid = .Item("bibid").ToString
            h.userid = .Item("userid").ToString
            h.holddate = .Item("holddate").ToString
            h.holdtime = .Item("holdtime").ToString
            h.holdstatus = .Item("holdstatus").ToString
            h.queueno = .Item("queueno").ToString
            h.locationid = .Item("locationid").ToString
            h.holdtype = .Item("holdtype").ToString
            h.informdate = .Item("informdate").ToString
            h.expireholddate = .Item("expireholddate").ToString
        End With
        Return h
    End Function

#Region "Lists"
    ''' <summary>Active holds in queue order, with the patron's code and name.</summary>
    Private Shared Function queueOf(ByVal where As String, ByVal key As String) As DataTable
        Dim sql = "select h.holdid, h.itemid, h.bibid, h.userid, h.queueno, h.holdstatus, h.locationid, u.barcode,"
        sql &= " m.fnamethai || ' ' || m.lnamethai as name from lib_ciritemhold h"
        sql &= " left join lib_ptuser u on h.userid = u.userid left join lib_ptmember m on u.memberid = m.memberid"
        sql &= " where " & where & " and h.holdstatus in ('0','1','5') order by h.queueno, h.holddate, h.holdtime"
        Dim db As New DbExecute
        Dim dt = db.GetRows(sql, New SQLParam(":id", key, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbCrLf & db.GetError)
            dt = New DataTable
        End If
        Return dt
    End Function
    Public Shared Function getCurrentItemHold(ByVal itemid As String) As DataTable
        Return queueOf("h.holdtype = 0 and h.itemid = :id", itemid)
    End Function
    Public Shared Function getCurrentBibHold(ByVal bibid As String) As DataTable
        Return queueOf("h.holdtype = 1 and h.bibid = :id", bibid)
    End Function
    Public Shared Function getCurrentBibHoldQueue(ByVal bibid As String) As DataTable
        Return getCurrentBibHold(bibid)
    End Function
    Public Shared Function getCountCurrentItemHold(ByVal itemid As String) As Integer
        Return getCurrentItemHold(itemid).Rows.Count
    End Function

    ''' <summary>The patron's active copy holds (with the copy) or title holds.</summary>
    Private Shared Function patronHolds(ByVal patronid As String, ByVal holdtype As eHoldType) As DataTable
        Dim en = LocalSettings.Default.SysCulture.ToString = "en"
        Dim sql = "select h.*, b.title, " & If(en, "s.statusnameeng", "s.statusnamethai") & " as holdstatusname"
        If holdtype = eHoldType.itemHold Then sql &= ", i.barcode, i.callno, c.itemclassname, cl.collectionname"
        sql &= " from lib_ciritemhold h left join lib_ciritemholdstatus s on s.holdstatus = h.holdstatus"
        If holdtype = eHoldType.itemHold Then
            sql &= " left join lib_item i on h.itemid = i.itemid left join lib_bibinfo b on i.bibid = b.bibid"
            sql &= " left join lib_itemclass c on i.itemclassid = c.itemclassid left join lib_collection cl on i.collectionid = cl.collectionid"
        Else
            sql &= " left join lib_bibinfo b on h.bibid = b.bibid"
        End If
        sql &= " where h.userid = :userid and h.holdtype = :holdtype and h.holdstatus in ('0','1','5') order by h.holddate, h.holdtime"
        Dim db As New DbExecute
        Dim dt = db.GetRows(sql, New SQLParam(":userid", patronid, OracleDbType.Varchar2, 100), New SQLParam(":holdtype", CInt(holdtype).ToString, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbCrLf & db.GetError)
            dt = New DataTable
        End If
        Return dt
    End Function
    Public Shared Function GetCurrentPTItemHold(ByVal patronid As String) As DataTable
        Return patronHolds(patronid, eHoldType.itemHold)
    End Function
    Public Shared Function GetCurrentPTBibHold(ByVal patronid As String) As DataTable
        Return patronHolds(patronid, eHoldType.BibHold)
    End Function
#End Region

#Region "Placing a hold"
    ''' <summary>
    ''' Checks that the patron may hold the copy: the item class allows holds, the patron is under
    ''' the policy's hold limit and has no active hold on it; sets getbookdate.
    ''' </summary>
    Public Function PrepareHoldItem(ByVal itemid As String, ByVal POHold As HoldPolicy) As Boolean
        Dim item As New CirItem(itemid, True)
        If POHold.holdflag <> 1 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรประเภท {0} ไม่อนุญาตให้จอง", item.itemclassName), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim repeat As Integer
        patron.CountRepeatItemHold(itemid, repeat)
        If repeat > 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกจองทรัพยากรนี้แล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If patron.PatronHoldOccupied(item.itemclassID) >= POHold.maxhold Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกจองครบจำนวนสูงสุด {0} รายการแล้ว", POHold.maxhold), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        getbookdate_ = expectDate(itemid, getCurrentItemHold(itemid).Rows.Count, item.locationID)
        Return True
    End Function

    ''' <summary>As PrepareHoldItem for a title, against the policy's title-hold limit.</summary>
    Public Function PrepareBibHold(ByVal bibid As String, ByVal POHold As HoldPolicy) As Boolean
        If POHold.holdflag <> 1 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรประเภทนี้ไม่อนุญาตให้จอง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim own = getCurrentBibHold(bibid).Select("userid = '" & patron.rPatronid.Replace("'", "''") & "'")
        If own.Length > 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกจองทรัพยากรนี้แล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim count = (New DbExecute).ExecuteScalar("select count(*) from lib_ciritemhold where userid = :userid and holdtype = 1 and holdstatus in ('0','1','5')",
                                                  New SQLParam(":userid", patron.rPatronid, OracleDbType.Varchar2, 100))
        If count >= POHold.maxbibhold Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกจองครบจำนวนสูงสุด {0} รายการแล้ว", POHold.maxbibhold), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        getbookdate_ = expectDate("", getCurrentBibHold(bibid).Rows.Count, LibConfig.LocationID)
        Return True
    End Function

    ''' <summary>
    ''' The day after the copy's due date (or today when it is on the shelf), moved to an open day,
    ''' plus one loan period for each hold ahead in the queue.
    ''' </summary>
    Private Function expectDate(ByVal itemid As String, ByVal ahead As Integer, ByVal locationid As String) As Date
        CirUtil.TimeServer()
        Dim start As Date = CirMod.dateserver.Date
        If itemid <> "" Then
            Dim due = (New DbExecute).GetResult("select duedate from lib_circulation where itemid = :itemid and returndate is null", New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100))
            If due <> "" Then start = CDate(Dates.DateTime.to_ShortDate(due)).AddDays(1)
        End If
        Dim h As New Holiday(locationid)
        start = h.CirCheckHoliday(start)
        For i = 1 To ahead
            start = h.CirCheckHoliday(start.AddDays(Math.Max(HoldPolicy.getHoldDay(patron.PatrontypeID, locationid), 1)))
        Next
        Return start
    End Function

    Public Function HoldItem(ByVal itemid As String, ByVal POHold As HoldPolicy, ByVal pickuplocation As String, ByVal canceldate As String) As Boolean
        Return addHold(eHoldType.itemHold, itemid, CirItem.GetBibID(itemid), pickuplocation, canceldate, getCurrentItemHold(itemid).Rows.Count + 1)
    End Function
    Public Function HoldBib(ByVal bibid As String, ByVal POHold As HoldPolicy, ByVal pickuplocation As String, ByVal canceldate As String) As Boolean
        Return addHold(eHoldType.BibHold, "", bibid, pickuplocation, canceldate, getCurrentBibHold(bibid).Rows.Count + 1)
    End Function

    ''' <summary>Inserts the hold at the end of the queue with its history row, in one transaction.</summary>
    Private Function addHold(ByVal holdtype As eHoldType, ByVal itemid As String, ByVal bibid As String, ByVal pickuplocation As String, ByVal canceldate As String, ByVal queueno As Integer) As Boolean
        Dim now() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim db As New DbExecute
        If Not db.OpenConn Then Return False
        Dim cmd As OracleCommand = db.Conn.CreateCommand
        Dim tx As OracleTransaction = db.Conn.BeginTransaction
        cmd.Transaction = tx
        Try
            cmd.CommandText = "select lib_ciritemhold_seq.nextval from dual"
            holdid_ = cmd.ExecuteScalar().ToString
            cmd.CommandText = "insert into lib_ciritemhold (holdid, itemid, bibid, userid, holddate, holdtime, holdstatus, queueno, locationid, holdtype, canceldate, officerid)" &
                              " values (:holdid, :itemid, :bibid, :userid, :holddate, :holdtime, '0', :queueno, :locationid, :holdtype, :canceldate, :officerid)"
            cmd.Parameters.Add(":holdid", holdid_)
            cmd.Parameters.Add(":itemid", itemid)
            cmd.Parameters.Add(":bibid", bibid)
            cmd.Parameters.Add(":userid", patron.rPatronid)
            cmd.Parameters.Add(":holddate", now(0))
            cmd.Parameters.Add(":holdtime", now(1))
            cmd.Parameters.Add(":queueno", queueno.ToString)
            cmd.Parameters.Add(":locationid", pickuplocation)
            cmd.Parameters.Add(":holdtype", CInt(holdtype).ToString)
            cmd.Parameters.Add(":canceldate", canceldate)
            cmd.Parameters.Add(":officerid", CirMod.UserOfficer)
            cmd.ExecuteNonQuery()
            addHistory(cmd, holdid_, eHoldAction.Hold, "")
            tx.Commit()
        Catch ex As Exception
            tx.Rollback()
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            db.CloseConn()
        End Try
        CirUtil.Lastaction(patron.rPatronid, CirUtil.Ciraction.Hold)
        Return True
    End Function

    Private Shared Sub addHistory(ByVal cmd As OracleCommand, ByVal holdid As String, ByVal action As eHoldAction, ByVal note As String)
        Dim now() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        cmd.Parameters.Clear()
        cmd.CommandText = "insert into lib_ciritemholdhistory (holdid, officerid, holdactid, hisdate, histime, note) values (:holdid, :officerid, :holdactid, :hisdate, :histime, :note)"
        cmd.Parameters.Add(":holdid", holdid)
        cmd.Parameters.Add(":officerid", CirMod.UserOfficer)
        cmd.Parameters.Add(":holdactid", CInt(action).ToString)
        cmd.Parameters.Add(":hisdate", now(0))
        cmd.Parameters.Add(":histime", now(1))
        cmd.Parameters.Add(":note", note)
        cmd.ExecuteNonQuery()
    End Sub
#End Region

#Region "Changing and ending holds"
    ''' <summary>
    ''' Runs the statements in one transaction, each with its parameters, then a history row for the
    ''' hold. False (with the error shown) when any fails.
    ''' </summary>
    Private Shared Function runTrans(ByVal holdid As String, ByVal action As eHoldAction, ByVal note As String, ByVal ParamArray steps()() As Object) As Boolean
        Dim db As New DbExecute
        If Not db.OpenConn Then Return False
        Dim cmd As OracleCommand = db.Conn.CreateCommand
        Dim tx As OracleTransaction = db.Conn.BeginTransaction
        cmd.Transaction = tx
        Try
            For Each st In steps
                cmd.Parameters.Clear()
                cmd.CommandText = CStr(st(0))
                For i = 1 To st.Length - 1 Step 2
                    cmd.Parameters.Add(CStr(st(i)), If(st(i + 1), "").ToString)
                Next
                cmd.ExecuteNonQuery()
            Next
            addHistory(cmd, holdid, action, note)
            tx.Commit()
            Return True
        Catch ex As Exception
            tx.Rollback()
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            db.CloseConn()
        End Try
    End Function

    ''' <summary>
    ''' Moves this hold from queue oldQueue to newQueue within its copy's (or title's) active queue;
    ''' the holds in between shift by one. The hold becomes status 5 with the new cancel date.
    ''' </summary>
    Public Function editQueue(ByVal newQueue As String, ByVal oldQueue As String, ByVal afterdate As String, ByVal note As String) As Boolean
        Dim h = readHoldData(holdid_)
        If h.holdid = "" Then Return False
        Dim key = If(h.holdtype = "1", "bibid = :id and holdtype = 1", "itemid = :id and holdtype = 0")
        Dim id = If(h.holdtype = "1", h.bibid, h.itemid)
        Dim nq = CInt(newQueue), oq = CInt(oldQueue)
        Dim shift = If(nq < oq, "queueno + 1", "queueno - 1")
        Dim lo = Math.Min(nq, oq), hi = Math.Max(nq, oq)
        Return runTrans(holdid_, eHoldAction.EditQueue, note,
            New Object() {"update lib_ciritemhold set queueno = " & shift & " where " & key & " and holdstatus in ('0','1','5') and holdid <> :holdid and queueno between :lo and :hi",
                          ":id", id, ":holdid", holdid_, ":lo", lo, ":hi", hi},
            New Object() {"update lib_ciritemhold set queueno = :queueno, holdstatus = '5', canceldate = :canceldate where holdid = :holdid",
                          ":queueno", nq, ":canceldate", afterdate, ":holdid", holdid_})
    End Function

    ''' <summary>
    ''' Ends a hold as cancelled (or expired): the holds behind it move up one place. A copy that
    ''' was waiting on the shelf for it goes to the next hold or back to the shelf.
    ''' </summary>
    Private Function endHold(ByVal holdid As String, ByVal status As eHoldStatus, ByVal note As String) As Boolean
        Dim h = readHoldData(holdid)
        If h.holdid = "" Then Return False
        Dim key = If(h.holdtype = "1", "bibid = :id and holdtype = 1", "itemid = :id and holdtype = 0")
        Dim ok = runTrans(holdid, eHoldAction.Cancel, note,
            New Object() {"update lib_ciritemhold set holdstatus = :status where holdid = :holdid", ":status", CInt(status), ":holdid", holdid},
            New Object() {"update lib_ciritemhold set queueno = queueno - 1 where " & key & " and holdstatus in ('0','1','5') and queueno > :queueno",
                          ":id", If(h.holdtype = "1", h.bibid, h.itemid), ":queueno", If(h.queueno = "", "0", h.queueno)})
        If ok AndAlso h.holdstatus = "1" AndAlso h.itemid <> "" Then
            Dim st = CirItem.GetItemstatus(h.itemid)
            If st = "5" OrElse st = "26" Then CheckHoldreturn(h.itemid, False)
        End If
        Return ok
    End Function
    Public Function CancelItemHold(ByVal holdid As String) As Boolean
        Return endHold(holdid, eHoldStatus.Cancel, "")
    End Function
    ''' <summary>Cancels the patron's active holds on the title.</summary>
    Public Function CancelBibHold(ByVal bibid As String, ByVal patronid As String) As Boolean
        Dim ok As Boolean = True
        For Each r As DataRow In getCurrentBibHold(bibid).Select("userid = '" & patronid.Replace("'", "''") & "'")
            ok = endHold(r("holdid").ToString, eHoldStatus.Cancel, "") AndAlso ok
        Next
        Return ok
    End Function
    ''' <summary>A copy reported lost can no longer serve its copy holds: they are cancelled.</summary>
    Public Function CancelLostItemHold(ByVal itemid As String) As Boolean
        Dim ok As Boolean = True
        For Each r As DataRow In getCurrentItemHold(itemid).Rows
            ok = endHold(r("holdid").ToString, eHoldStatus.Cancel, "lost") AndAlso ok
        Next
        Return ok
    End Function

    Public Function EditPickupLocation(ByVal holdid As String, ByVal locationid As String) As Boolean
        Return runTrans(holdid, eHoldAction.EditLocation, "",
            New Object() {"update lib_ciritemhold set locationid = :locationid where holdid = :holdid", ":locationid", locationid, ":holdid", holdid})
    End Function
#End Region

#Region "A returned or received copy"
    ''' <summary>
    ''' Decides where a copy back at this branch goes. The first active hold on the copy, or on its
    ''' title when its item class may be held (holdflag 1), whose pickup branch is here is informed (status 1, inform and expiry dates) and the
    ''' copy waits on the hold shelf (status 5, or 26 away from its home branch). A hold to be picked
    ''' up elsewhere sends the copy there (status 11, a transit of type 2). With no hold the copy goes
    ''' to the just-returned shelf (ReturnItemStatus) at home, or back to its home branch (status 10).
    ''' </summary>
    Public Function CheckHoldreturn(ByVal itemid As String, ByVal showMessage As Boolean) As Boolean
        Dim item As New CirItem(itemid, True)
        If item.itemid = "" Then Return False
        CirUtil.TimeServer()
        Dim sql = "select * from lib_ciritemhold where holdstatus in ('0','5')"
        sql &= " and ((holdtype = 0 and itemid = :itemid) or (holdtype = 1 and bibid = :bibid"
        sql &= " and exists (select 1 from lib_itemclass where itemclassid = :itemclassid and holdflag = '1')))"
        sql &= " order by holdtype, queueno, holddate, holdtime"
        Dim dt = (New DbExecute).GetRows(sql, New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100), New SQLParam(":bibid", item.BibID, OracleDbType.Varchar2, 100),
                                         New SQLParam(":itemclassid", item.itemclassID, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then Return False
        If dt.Rows.Count = 0 Then
            If item.locationID = LibConfig.LocationID Then
                Dim db As New DbExecute
                db.Execute("update lib_item set itemstatusid = :itemstatusid, currentlocationid = :locationid where itemid = :itemid",
                           New SQLParam(":itemstatusid", Parameters.getParam("ReturnItemStatus"), OracleDbType.Varchar2, 100),
                           New SQLParam(":locationid", LibConfig.LocationID, OracleDbType.Varchar2, 100), New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100))
                db.Execute("delete from lib_cirwaitonshelf where itemid = :itemid", New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100))
                db.Execute("insert into lib_cirwaitonshelf (itemid, locationid, flag) values (:itemid, :locationid, '0')",
                           New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100), New SQLParam(":locationid", LibConfig.LocationID, OracleDbType.Varchar2, 100))
                Return db.GetError = ""
            End If
            Return RequestItem.TransAddTransit(item, "10")
        End If

        Dim here = dt.Select("locationid = '" & LibConfig.LocationID.Replace("'", "''") & "'")
        If here.Length = 0 Then
            Dim hr = dt.Rows(0)
            Return runTrans(hr("holdid").ToString, eHoldAction.SendTransit, "",
                New Object() {"update lib_item set itemstatusid = '11', currentlocationid = :locationid where itemid = :itemid", ":locationid", LibConfig.LocationID, ":itemid", itemid},
                New Object() {"delete from lib_cirintransit where itemid = :itemid and status = '1'", ":itemid", itemid},
                New Object() {"insert into lib_cirintransit (ctid, itemid, sourceid, destinationid, transittype, holdid, status) values ((select nvl(max(ctid),0)+1 from lib_cirintransit), :itemid, :sourceid, :destinationid, '2', :holdid, '1')",
                              ":itemid", itemid, ":sourceid", LibConfig.LocationID, ":destinationid", hr("locationid"), ":holdid", hr("holdid")})
        End If

        Dim r = here(0)
        Dim pt As New CirPatron(r("userid").ToString, True)
        Dim days = HoldPolicy.getHoldDay(pt.PatrontypeID, LibConfig.LocationID)
        Dim expire As Date = (New Holiday(LibConfig.LocationID)).CirCheckHoliday(CirMod.dateserver.Date.AddDays(days))
        Dim ok = runTrans(r("holdid").ToString, eHoldAction.Inform, "",
            New Object() {"update lib_ciritemhold set holdstatus = '1', itemid = :itemid, informdate = :informdate, expireholddate = :expire where holdid = :holdid",
                          ":itemid", itemid, ":informdate", CirMod.Todate, ":expire", expire.ToString("yyyyMMdd"), ":holdid", r("holdid")},
            New Object() {"update lib_item set itemstatusid = :status, currentlocationid = :locationid where itemid = :itemid",
                          ":status", If(item.locationID = LibConfig.LocationID, "5", "26"), ":locationid", LibConfig.LocationID, ":itemid", itemid},
            New Object() {"delete from lib_cirintransit where itemid = :itemid and status = '1'", ":itemid", itemid})
        If Not ok Then Return False
        Dim expiretext = expire.ToString("dd MMM yyyy", Threading.Thread.CurrentThread.CurrentUICulture)
        MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรนี้มีผู้จอง" & vbCrLf & " ผู้จองคือ {0}", pt.Patronname) & vbCrLf &
                        MessageLanguage.getMessage(Me.GetType, "มารับภายในวันที่ {0}", expiretext), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        If pt.email = "" Then
            CirMailMsg.AddSendmailResult("0", itemid, pt.rPatronid, "แจ้งให้มารับรายการจอง")
        ElseIf showMessage OrElse MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "คุณต้องการส่งอีเมลแจ้งผู้จอง หรือไม่ ?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim mail As New CirMailMsg("3", "1", LibConfig.LocationID)
            mail.expiredate = expiretext
            mail.GetbookatLocationName = CirUtil.GetLocationName(LibConfig.LocationID)
            mail.Patronid = pt.rPatronid
            mail.patronname = pt.Patronname
            mail.PatronMail = pt.email
            mail.ItemName = item.title
            mail.Itemid = itemid
            If Not mail.Send Then MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ส่งอีเมลไม่สำเร็จ: ") & mail.errmsg)
        End If
        Return True
    End Function

    ''' <summary>The copy of this hold leaves for its pickup branch (status 8).</summary>
    Public Function DoSendHoldRequest() As Boolean
        Dim h = readHoldData(holdid_)
        Dim itemid = (New DbExecute).GetResult("select itemid from lib_cirintransit where holdid = :holdid and status = '1'", New SQLParam(":holdid", holdid_, OracleDbType.Varchar2, 100))
        If itemid = "" Then itemid = h.itemid
        Return runTrans(holdid_, eHoldAction.SendTransit, "",
            New Object() {"update lib_item set itemstatusid = '8' where itemid = :itemid", ":itemid", itemid})
    End Function
#End Region
End Class
