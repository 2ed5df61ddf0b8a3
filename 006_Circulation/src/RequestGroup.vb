' Loads, examines and records payment for one group of delivery requests held in the Oracle tables
' LIB_DDREQUESTGROUP and LIB_DDREQUEST. The constructor turns a group code into the group id.
' GroupData then reads the group's rows, fills the header fields and the item id list, and clears
' the success list. The caller marks delivered items and sets note, picture and officer. update
' writes every item's result in one transaction, and updatePay writes the payment fields and can
' charge the patron's deposit. The shared functions search groups and request ids without an
' instance.
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class RequestGroup
    ''' <summary>
    ''' GroupCODE keys only GroupData's query, and GroupID keys the writes in update and updatePay.
    ''' With the parameterless constructor both stay Nothing, and neither has a setter.
    ''' </summary>
    Dim GroupID, GroupCODE As String
    ''' <summary>
    ''' Scratch SQL text shared by the instance methods, each rebuilding it from the start; the
    ''' shared functions use their own local copy.
    ''' </summary>
    Dim strSQL As String
    Const FormID As Integer = 30
    Dim DbExecute As DbExecute
    ''' <summary>
    ''' Item ids of every request row, filled by GroupData; update walks this list, so it must not
    ''' be Nothing when update runs.
    ''' </summary>
    Dim ItemsInGroup As List(Of String)
    ''' <summary>
    ''' Delivered subset of ItemsInGroup. GroupData replaces it with an empty list, so marks must be
    ''' added after loading, and update treats every unmarked item as failed.
    ''' </summary>
    Dim _ItemsSendSuccess As List(Of String)
    Dim DDEXAMSTATUS As Boolean
    Dim DDREQNOTE, DDEXAMPIC As String
    ''' <summary>
    ''' Header values either loaded by GroupData from the first result row or set by the caller;
    ''' GroupData never loads the sum paid, pay type or pay date and time.
    ''' </summary>
    Dim _DDREQGRPSUMCOST As Double = 0
    Dim _DDREQGRPSUMPAY As Double = 0
    Dim _DDREQGRPUSERID As String = ""
    Dim _DDREQGRPPAYTYPE As Integer = 0
    Dim _DDREQGRPPAYDATE As String = ""
    Dim _DDREQGRPPAYTIME As String = ""
    Dim _DDEXAMOFFICER As String = ""
    Dim _DDREQRESPOFFICER As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Looks the id up at once through GetDDREQID, which returns Nothing if an exception is raised.
    ''' </summary>
    Public Sub New(ByVal GROUPCODE As String)
        Me.GroupCODE = GROUPCODE
        GroupID = GetDDREQID(GROUPCODE)
    End Sub

    Property GroupItems() As List(Of String)
        Get
            Return ItemsInGroup
        End Get
        Set(ByVal value As List(Of String))
            ItemsInGroup = value
        End Set
    End Property

    Public Property ItemsSendSuccess As List(Of String)
        Get
            Return _ItemsSendSuccess
        End Get
        Set(value As List(Of String))
            _ItemsSendSuccess = value
        End Set
    End Property

    Public Property ExamStatus() As Boolean
        Get
            Return DDEXAMSTATUS
        End Get
        Set(ByVal value As Boolean)
            DDEXAMSTATUS = value
        End Set
    End Property

    Public Property ExamNote() As String
        Get
            Return DDREQNOTE
        End Get
        Set(ByVal value As String)
            DDREQNOTE = value
        End Set
    End Property

    Public Property ExamPic() As String
        Get
            Return DDEXAMPIC
        End Get
        Set(ByVal value As String)
            DDEXAMPIC = value
        End Set
    End Property

    Public Property DDREQGRPSUMCOST As Double
        Get
            Return _DDREQGRPSUMCOST
        End Get
        Set(value As Double)
            _DDREQGRPSUMCOST = value
        End Set
    End Property

    Public Property DDREQGRPSUMPAY As Double
        Get
            Return _DDREQGRPSUMPAY
        End Get
        Set(value As Double)
            _DDREQGRPSUMPAY = value
        End Set
    End Property

    ''' <summary>
    ''' No setter, so only GroupData fills it; updatePay hands it to CirDeposit when charging the
    ''' deposit, so GroupData must run before that path.
    ''' </summary>
    Public ReadOnly Property DDREQGRPUSERID As String
        Get
            Return _DDREQGRPUSERID
        End Get
    End Property

    Public Property DDREQGRPPAYTYPE As Integer
        Get
            Return _DDREQGRPPAYTYPE
        End Get
        Set(value As Integer)
            _DDREQGRPPAYTYPE = value
        End Set
    End Property

    Public Property DDREQGRPPAYDATE As String
        Get
            Return _DDREQGRPPAYDATE
        End Get
        Set(value As String)
            _DDREQGRPPAYDATE = value
        End Set
    End Property

    Public Property DDREQGRPPAYTIME As String
        Get
            Return _DDREQGRPPAYTIME
        End Get
        Set(value As String)
            _DDREQGRPPAYTIME = value
        End Set
    End Property

    Public Property DDEXAMOFFICER As String
        Get
            Return _DDEXAMOFFICER
        End Get
        Set(value As String)
            _DDEXAMOFFICER = value
        End Set
    End Property

    Public Property DDREQRESPOFFICER As String
        Get
            Return _DDREQRESPOFFICER
        End Get
        Set(value As String)
            _DDREQRESPOFFICER = value
        End Set
    End Property

    ''' <summary>
    ''' Writes each item's examination result and the group's responding officer inside one
    ''' serializable transaction, so either every row changes or none does. Returns False when the
    ''' connection cannot open or any statement throws, after rolling back item rows already
    ''' updated.
    ''' </summary>
    Function update() As Boolean
        Dim result As Boolean = True
        ' Server time with a date part and a time part separated by one space; dtime(0) and
        ' dtime(1) are stamped identically on every item.
        Dim dtime As String() = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim reqstatus As String = "7"
        Dim failitem As New List(Of String)
        Dim DbExecute As New DbExecute


        If DbExecute.OpenConn Then
            Dim comm As OracleCommand = DbExecute.Conn.CreateCommand
            Dim trans As OracleTransaction = DbExecute.Conn.BeginTransaction(IsolationLevel.Serializable)
            comm.Transaction = trans
            Try
                '22/07/14 ปรับเงื่อนไขการจัดส่งสำเร็จ ให้เทียบจาก ایเทมที่ส่งสำเร็จ จึง Update เป็นสาสำเร็จ ที่เหลือเป็นไม่สำเร็จ
                For Each itemid As String In ItemsInGroup
                    ' Status 6 means delivered and 7 not delivered, matching the labels
                    ' GroupExamineData builds; failed ids are also collected for the reminder at
                    ' the end.
                    If _ItemsSendSuccess.Contains(itemid) Then
                        reqstatus = "6"
                    Else
                        reqstatus = "7"
                        failitem.Add(itemid)
                    End If
                    ' Keyed by group id and item id, so an id listed twice only rewrites the same
                    ' row; note, picture and officer are the same for every item.
                    strSQL = " update LIB_DDREQUEST set"
                    strSQL += " DDEXAMDATE = :edate ,"
                    strSQL += " DDEXAMTIME =  :etime,"
                    strSQL += " DDREQSTATUS = :estatus , "
                    strSQL += " DDREQNOTE = :enote,"
                    strSQL += " DDEXAMPIC = :epic,"
                    strSQL += " DDEXAMOFFICER = :OfficerID  "
                    strSQL += " where DDREQGRPID = :groupid "
                    strSQL += " and itemid  = :itemid "
                    comm.CommandText = strSQL
                    comm.CommandType = CommandType.Text
                    ' The command is reused each pass, so the previous item's binds must be
                    ' cleared or they would pile up.
                    comm.Parameters.Clear()
                    comm.Parameters.Add(":edate", dtime(0))
                    comm.Parameters.Add(":etime", dtime(1))
                    comm.Parameters.Add(":estatus", reqstatus)
                    comm.Parameters.Add(":enote", DDREQNOTE)
                    comm.Parameters.Add(":epic", DDEXAMPIC)
                    ' The examining officer comes from CirMod.UserOfficer, not from the
                    ' DDEXAMOFFICER property, which this method never reads.
                    comm.Parameters.Add(":OfficerID", CirMod.UserOfficer)
                    comm.Parameters.Add(":groupid", GroupID)
                    comm.Parameters.Add(":itemid", itemid)
                    comm.ExecuteNonQuery()
                Next
                'update request group information
                strSQL = "update LIB_DDREQUESTGROUP set"
                strSQL += " DDREQRESPOFFICER = :responseofficer "
                strSQL += " where  DDREQGRPID = :groupid "
                comm.CommandText = strSQL
                comm.CommandType = CommandType.Text
                comm.Parameters.Clear()
                comm.Parameters.Add(":responseofficer", DDREQRESPOFFICER)
                comm.Parameters.Add(":groupid", GroupID)
                comm.ExecuteNonQuery()
                ' Committed only after the group row is also updated, so the item statuses and the
                ' responding officer land together.
                trans.Commit()
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") + ControlChars.NewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            Finally
                DbExecute.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") + ControlChars.NewLine + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End If

        ' Shown when the loop marked at least one item with status 7, asking the user to record
        ' the undelivered items as returned.
        If failitem.Count > 0 Then
            MessageBox.Show("โปรดบันทึกคืนทรัพยากรที่จัดส่งไม่สำเร็จ")
        End If

        Return result
    End Function

    ''' <summary>
    ''' Writes the sum paid, pay type and server date and time to the group row in its own
    ''' transaction. When paydeposit is True and that commit succeeded, it then charges the same sum
    ''' through CirDeposit.PayDDFee. That charge runs after the commit, so a failed charge leaves
    ''' the payment fields stored and only makes the result False.
    ''' </summary>
    Function updatePay(Optional ByVal paydeposit As Boolean = False) As Boolean
        Dim result As Boolean = True
        Dim dtime As String() = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim DbExecute As New DbExecute
        If DbExecute.OpenConn Then
            Dim comm As OracleCommand = DbExecute.Conn.CreateCommand
            Dim trans As OracleTransaction = DbExecute.Conn.BeginTransaction(IsolationLevel.Serializable)
            comm.Transaction = trans
            Try
                strSQL = " update lib_ddrequestgroup set"
                strSQL += " ddreqgrpsumpay = :sumpay ,"
                strSQL += " ddreqgrppaytype =  :paytype,"
                strSQL += " ddreqgrppaydate = :paydate , "
                strSQL += " ddreqgrppaytime = :paytime "
                strSQL += " where  ddreqgrpid = :groupid "
                comm.CommandText = strSQL
                comm.CommandType = CommandType.Text
                comm.Parameters.Clear()
                ' Both values must have been set by the caller, since GroupData does not load
                ' them.
                comm.Parameters.Add(":sumpay", _DDREQGRPSUMPAY)
                comm.Parameters.Add(":paytype", _DDREQGRPPAYTYPE)
                comm.Parameters.Add(":paydate", dtime(0))
                comm.Parameters.Add(":paytime", dtime(1))
                comm.Parameters.Add(":groupid", GroupID)
                comm.ExecuteNonQuery()
                trans.Commit()
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 2, "1") + ControlChars.NewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            Finally
                DbExecute.CloseConn()
            End Try
            ' result is still True here only if the update committed, so a rollback skips the
            ' deposit charge.
            If result Then
                If paydeposit Then
                    ' Uses the user id loaded by GroupData; on an instance never loaded it is the
                    ' empty default.
                    Dim cdposit As CirDeposit = New CirDeposit(_DDREQGRPUSERID)
                    result = cdposit.PayDDFee(_DDREQGRPSUMPAY, GroupID)
                    If Not result Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 2, "1") + ControlChars.NewLine + "ตัดเงินประกันไม่สำเร็จ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End If
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 2, "2") + ControlChars.NewLine + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns one row per request in the group, with patron, item, title, location and both
    ''' officers' names joined in. Before querying, it replaces both item lists. It then fills the
    ''' header fields from the first row and adds every row's item id to ItemsInGroup.
    ''' </summary>
    Function GroupData() As DataTable
        Dim errID As Integer = 3
        Dim result As New DataTable
        ItemsInGroup = New List(Of String)
        _ItemsSendSuccess = New List(Of String)
        strSQL = " select u.barcode as usercode,u.userid ,"
        strSQL += " x.prefixabbnamethai || ' ' || m.fnamethai  || ' ' ||  m.lnamethai as patronname ,"
        strSQL += " x.prefixabbnameeng || m.fnameeng || ' ' ||  m.lnameeng as patronnameeng,"
        strSQL += " i.barcode, b.title, l.ddlocationname , "
        strSQL += " g.ddreqgrpid,r.itemid, r.ddreqstatus, r.ddreqnote, r.ddexampic,r.ddexamofficer, "
        strSQL += " r.ddsenddate, r.ddsendtime, r.ddexamdate, r.ddexamtime, g.ddreqgrpcode,g.ddreqrespofficer,g.ddreqgrpsumcost, "
        strSQL += " g.ddreqgrpsumpay, g.ddreqgrppaytype, g.ddreqgrppaydate, g.ddreqgrppaytime, "
        strSQL += " fx.prefixabbnamethai || fm.fnamethai || ' ' || fm.lnamethai as officer,"
        strSQL += " fx.prefixabbnameeng || ' ' ||  fm.fnameeng || ' ' ||  fm.lnameeng as officereng,"
        strSQL += " rfx.prefixabbnamethai || rfm.fnamethai || ' ' || rfm.lnamethai as responseofficer,"
        strSQL += " rfx.prefixabbnameeng || ' ' ||  rfm.fnameeng || ' ' ||  rfm.lnameeng as responseofficereng "
        ' Left joins from the group row keep a group with no requests as a single row with null
        ' request columns; DBNull.ToString gives an empty string, so ItemsInGroup then holds one
        ' empty id.
        strSQL += " from lib_ddrequestgroup g "
        strSQL += " left join lib_ddrequest r on r.ddreqgrpid = g.ddreqgrpid"
        strSQL += " left join lib_ptuser u on u.userid = r.userid"
        strSQL += " left join lib_ptmember m on m.memberid = u.memberid "
        strSQL += " left join lib_prefix x on x.prefixid = m.prefixid "
        strSQL += " left join lib_item i on i.itemid = r.itemid "
        strSQL += " left join lib_bibinfo b on b.bibid = i.bibid"
        strSQL += " left join lib_ddlocation l on l.ddlocationid = r.ddlocationid "
        ' The officer tables are joined twice under different aliases: f/fm/fx for each request's
        ' examining officer and rf/rfm/rfx for the group's responding officer.
        strSQL += " left join lib_ptofficer f on f.officerid = r.ddexamofficer "
        strSQL += " left join lib_ptmember fm on fm.memberid = f.memberid "
        strSQL += " left join lib_prefix fx on fx.prefixid = fm.prefixid "
        strSQL += " left join lib_ptofficer rf on rf.officerid = g.ddreqrespofficer"
        strSQL += " left join lib_ptmember rfm on rfm.memberid = rf.memberid "
        strSQL += " left join lib_prefix rfx on rfx.prefixid = rfm.prefixid "
        strSQL += " where(g.ddreqgrpcode = :groupcode )"
        Try
            Dim param(0) As SQLParam
            param(0) = New SQLParam(":groupcode", GroupCODE)
            Dim dbexecute As New DbExecute
            result = dbexecute.GetRows(strSQL, param)
            ' Database errors arrive through GetError rather than as an exception, and in that
            ' case the header fields and item list stay untouched.
            If dbexecute.GetError <> "" Then
                MessageBox.Show(dbexecute.GetError)
            Else
                If result.Rows.Count = 0 Then
                ElseIf result.Rows.Count > 0 Then
                    ' Group columns repeat on every joined row, so the first row suffices for
                    ' them. Note, picture and examining officer are per request, and only the
                    ' first request's values are kept.
                    Dim row As DataRow = result.Rows(0)
                    ' Text is assigned to a Double field by implicit conversion. Text that cannot
                    ' convert throws into the catch below before any item id is collected.
                    _DDREQGRPSUMCOST = row("ddreqgrpsumcost").ToString
                    _DDREQGRPUSERID = row("userid").ToString
                    DDREQNOTE = row("ddreqnote").ToString
                    DDEXAMPIC = row("ddexampic").ToString
                    _DDEXAMOFFICER = row("ddexamofficer").ToString
                    _DDREQRESPOFFICER = row("ddreqrespofficer").ToString
                    row = Nothing
                    For Each itemRow As DataRow In result.Rows()
                        ItemsInGroup.Add(itemRow("itemid").ToString)
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, errID, "1") + " " + ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns the group id for a group code. The bind name says id, but the value bound is the
    ''' code.
    ''' </summary>
    Public Shared Function GetDDREQID(ByVal GROUPCODE As String) As String
        Dim errID As Integer = 4
        Dim strSQL As String
        Dim result As String = Nothing
        Try
            strSQL = " select ddreqgrpid from lib_ddrequestgroup where ddreqgrpcode = :ddreqgrpid "
            Dim param(0) As SQLParam
            param(0) = New SQLParam(":ddreqgrpid", GROUPCODE)
            Dim dbexecute As New DbExecute
            result = dbexecute.GetResult(strSQL, param)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, errID, "1") + " " + ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Searches examination results, one row per request, newest group first. type picks the filter
    ''' applied to val: 0 none, 1 item barcode, 2 patron barcode, 3 location id, 4 group code. Names
    ''' and status labels follow the culture setting.
    ''' </summary>
    Shared Function GroupExamineData(type As Integer, val As String) As DataTable
        Dim strSQL As String
        Dim errID As Integer = 5
        Dim result As New DataTable
        Dim param() As SQLParam
        Dim DbExecute As New DbExecute
        Try
            strSQL = " select u.barcode usercode,"
            ' With culture "en", English name parts are used and nvl falls back to Thai for null
            ' parts. Otherwise the order is reversed, and the Thai prefix and first name join
            ' without a space.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL += " nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(m.lnameeng,m.lnamethai)  as patronname , "
                ' A label appears only when an examination date exists, so a status 6 or 7 row
                ' without an exam date shows "-".
                strSQL += " case when g.ddexamdate is not null and g.ddreqstatus = 6   then 'send success' "
                strSQL += " when g.ddexamdate is not null and g.ddreqstatus = 7 then 'send failed'  else '-' end as ddexamstatusname,"
                strSQL += " fx.prefixabbnameeng  || ' '  || fm.fnameeng  || ' '  || fm.lnameeng as officername,"
            Else
                strSQL += " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(m.fnamethai,m.fnameeng)  || ' ' || nvl(m.lnamethai,m.lnameeng)  as patronname, "
                strSQL += " case when g.ddexamdate is not null and g.ddreqstatus = 6   then 'จัดส่งเรียบร้อยแล้ว' "
                strSQL += " when g.ddexamdate is not null and g.ddreqstatus = 7 then 'จัดส่งไม่สำเร็จ'  else '-' end as ddexamstatusname,"
                strSQL += " fx.prefixabbnamethai  || fm.fnamethai  || ' '  || fm.lnamethai as officername,  "
            End If
            strSQL += " f.prefixabbnameeng || ' ' || m.fnameeng  || ' '  || m.lnameeng as patronnameeng,  "
            strSQL += " l.ddlocationname,  "
            strSQL += " g.ddreqstatus,  g.ddreqnote,  g.ddexampic,  g.ddexamdate,  g.ddexamtime,"
            strSQL += " i.barcode, i.callno, b.title , "
            ' The inner query pairs each request with its group by an inner join, so groups
            ' without requests never appear here, unlike in GroupData.
            strSQL += " g.* from "
            strSQL += " (select gg.ddreqgrpid ,gg.ddreqgrpcode , gg.ddreqgrpdate, gg.ddreqgrptime,"
            strSQL += " gg.ddreqgrpsumcost, gg.ddreqgrpofficer, rr.ddreqstatus, rr.ddexamdate,rr.ddexamtime,"
            strSQL += " rr.ddexampic, rr.ddexamofficer,rr.ddreqnote,"
            strSQL += " rr.userid , rr.ddlocationid, rr.itemid "
            strSQL += " from lib_ddrequestgroup gg, lib_ddrequest rr "
            strSQL += " where  rr.ddreqgrpid = gg.ddreqgrpid) g"
            strSQL += " left join lib_ptuser u on  g.userid = u.userid"
            strSQL += " left join lib_ptmember m on  u.memberid = m.memberid "
            strSQL += " left join lib_prefix f on  f.prefixid = m.prefixid "
            strSQL += " left join lib_ddlocation l on g.ddlocationid = l.ddlocationid "
            strSQL += " left join lib_ptofficer fo on fo.officerid = g.ddexamofficer"
            strSQL += " left join lib_ptmember fm on fm.memberid = fo.memberid"
            strSQL += " left join lib_prefix fx on fx.prefixid = fm.prefixid "
            strSQL += " left join lib_item i on i.itemid = g.itemid"
            strSQL += " left join lib_bibinfo b on b.bibid = i.bibid "

            ' A type outside 0 to 4 matches no case, adds no filter and leaves param unset. The
            ' second Select then takes Case Else and runs unfiltered, like type 0.
            Select Case type
                Case 0
                Case 1
                    strSQL += " where i.barcode = :barcode "
                    strSQL += " and i.controlstatus = 1 " 'กรณีสืบค้นหาผลการตรวจรับทรัพยากรสารสนเทศที่ส่งไม่สำเร็จ
                    param = {New SQLParam(":barcode", val)}
                Case 2
                    strSQL += " where u.barcode = :usercode "
                    param = {New SQLParam(":usercode", val)}
                Case 3
                    strSQL += " where g.ddlocationid = :ddlocationid "
                    param = {New SQLParam(":ddlocationid", val)}
                Case 4
                    strSQL += " where g.ddreqgrpcode = :groupid "
                    param = {New SQLParam(":groupid", val)}
            End Select
            strSQL += " order by g.ddreqgrpdate desc, g.ddreqgrptime desc, g.ddreqgrpcode desc"
            Select Case type
                Case 1 To 4
                    result = DbExecute.GetRows(strSQL, param)
                Case Else
                    result = DbExecute.GetRows(strSQL)
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, errID, "1") + " " + ex.Message)
        End Try
        ' Checked outside the try because GetRows reports database errors through GetError: step 2
        ' marks this path, step 1 a thrown exception, after which result is still the empty table.
        If DbExecute.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, errID, "2") + DbExecute.GetError)
        ElseIf result.Rows.Count = 0 Then
        End If
        Return result
    End Function

    ''' <summary>
    ''' Lists the request ids of one group id in database order. The list is empty when there are
    ''' none or on any error, and an error is also shown.
    ''' </summary>
    Shared Function getReqIDOfGroupID(ByVal groupid As String) As List(Of String)
        Dim result As New List(Of String)
        Dim errID As Integer = 6
        Try
            Dim strSQL As String
            strSQL = " select ddreqid from lib_ddrequest, lib_ddrequestgroup "
            strSQL += " where lib_ddrequest.ddreqgrpid = lib_ddrequestgroup.ddreqgrpid "
            strSQL += " and lib_ddrequest.ddreqgrpid = :groupid "
            Dim param() As SQLParam = {New SQLParam(":groupid", groupid)}
            Dim DbExecute As New DbExecute
            Dim rows As DataTable = DbExecute.GetRows(strSQL, param)
            If DbExecute.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, errID, "1") + " " + DbExecute.GetError)
            Else
                If rows.Rows.Count > 0 Then
                    For Each row As DataRow In rows.Rows
                        result.Add(row("ddreqid").ToString)
                    Next
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, errID, "2") + " " + ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Named payment states with fixed values 0 to 2; the class itself keeps and writes the pay
    ''' type as a plain Integer.
    ''' </summary>
    Enum paytype
        UNPAY = 0
        PAIDCASH = 1
        PAIDDEPOSITE = 2
    End Enum
End Class
