' Loads one library patron's profile from the Oracle tables and answers circulation questions
' about that patron: loans, returned-loan history, lost items, unpaid fines, holds, delivery
' requests and blocks. The shared functions run stand-alone lookups keyed by barcode or user id.
' The instance methods bind the private PatronID, which only the constructor that takes an id
' sets, to :userid. CheckBlock is the central routine: it combines overdue loans, unpaid fines and
' open lost reports with checkout and fine policies, records blocks through PatronBlock and fills
' dtHardBlock and dtSoftBlock for the caller to show. Database failures are shown in message boxes
' coded "03.<Formid>.<step>.1", and most query methods then return Nothing or 0.
Option Strict Off
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Globalization
Imports System.Threading
Imports BelsaVik

''' <summary>
''' Holds the patron fields loaded by getPatronData and the block tables built by CheckBlock; every
''' instance query filters on PatronID, so an instance created with the empty constructor has no key
''' to query with.
''' </summary>
Public Class CirPatron
    Private Const Formid As Integer = 20
    ''' <summary>
    ''' Query text shared by all instance methods; each method overwrites it before running, so
    ''' after a call it holds only the last statement built.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' User id of the loaded patron; set only by the constructor that takes an id and read back
    ''' through rPatronid.
    ''' </summary>
    Dim PatronID As String

    ''' <summary>
    ''' PatronNotFound becomes True only when the profile query succeeds but returns no row;
    ''' ShowMsgBox suppresses only that not-found message, while database errors are still shown.
    ''' </summary>
    Public PatronNotFound As Boolean = False : Dim ShowMsgBox As Boolean = True
    Public PatronCode As String
    Public Patronname As String
    Public Patrontype As String
    Public PatrontypeID As String
    Public locked As Boolean
    Public PatronMark As String
    Public OFFICERMARK As String
    Public Priority As String
    Public Expiredate As String
    Public Patronstatus As String
    Public PicPath As String
    Public LocationID As String
    Public email As String
    Public LastContactDate As String
    Public LastContactAct As DataTable
    Public LastContactActstr As String
    Public ddlocationid As String
    ''' <summary>
    ''' Filled by CheckBlock from GetTotalRfine, so it stays 0 until CheckBlock has run.
    ''' </summary>
    Public rfine As Double '--ค่าปรับค้างจ่าย
    ''' <summary>
    ''' Starts at 1 and is only ever lowered to 0 by CheckBlock, when any block it records has an
    ''' override flag of 0 in CheckBlockOverride; nothing in this class sets it back to 1.
    ''' </summary>
    Public BlockOverride As Integer = 1
    ''' <summary>
    ''' Reset to 0 at the start of each CheckBlock, then increased by each overdue item's fine,
    ''' capped at the policy maximum when that maximum is reached.
    ''' </summary>
    Public totalfineOverdue As Double
    Public CurrentDeposit As Double = 0.00

    Private errmsg As String
    ''' <summary>
    ''' Returns the last database error or not-found text recorded by getPatronData; other methods
    ''' do not set it.
    ''' </summary>
    Public ReadOnly Property geterror As String
        Get
            geterror = errmsg
        End Get
    End Property

    Public ReadOnly Property rPatronid As String
        Get
            rPatronid = PatronID
        End Get
    End Property


#Region "STATIC SECTION"
    ''' <summary>
    ''' Looks up the user id for a barcode with a single-value query; returns whatever GetResult
    ''' yields and shows no error message.
    ''' </summary>
    Public Shared Function GetpatronID(ByVal patroncode As String) As String
        Dim strsql As String = "select userid from lib_ptuser where barcode = :patroncode "
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":patroncode", patroncode, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim patronid As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        patronid = db.GetResult(strsql, sqlParam)
        Return patronid
    End Function

    ''' <summary>
    ''' Reverse of GetpatronID: returns the barcode stored for a user id, with no error reporting.
    ''' </summary>
    Public Shared Function GetpatronCode(ByVal patronid As String) As String
        Dim strsql As String = "select barcode from lib_ptuser where userid = :userid "
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", patronid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim patroncode As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        patroncode = db.GetResult(strsql, sqlParam)
        Return patroncode
    End Function

    Public Shared Function getName(PatronID As String) As String
        Dim strsql As String
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strsql = "select nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(m.lnameeng,m.lnamethai) "
        Else
            strsql = "select nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(m.fnamethai,m.fnameeng)  || ' ' || nvl(m.lnamethai,m.lnameeng) "
        End If
        strsql &= " from lib_ptuser u join lib_ptmember m on u.memberid = m.memberid "
        strsql &= " left join lib_prefix f on m.prefixid = f.prefixid "
        strsql &= " where  u.userid = :userid "
        Dim PatronName As String
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        PatronName = db.GetResult(strsql, sqlParam)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", 0, 0, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return PatronName
    End Function

    ''' <summary>
    ''' Lists unpaid fine transactions (totalmoney above 0 and no invoice) for one patron. Return
    ''' type 4 is excluded because those rows are reported by GetLostRfine. Item barcode, call
    ''' number, class, title and collection are attached through a left join, so a fine whose item
    ''' row is missing is still listed. The outer ORDER BY on return date and time sets the final
    ''' order. The function returns Nothing when the query fails.
    ''' </summary>
    Public Shared Function GetRfine(patronID As String) As DataTable
        Dim strsql As String
        strsql = "  select * from (select c.cirid, r.cirtypename, c.duedate,c.duetime, c.returndate, c.returntime,c.itemid as citemid "
        strsql &= "  ,f.fintransacid, f.totalmoney,f.transacnote from lib_cirtransac f, lib_circulation c , lib_cirreturntype r "
        strsql &= " where f.totalmoney > 0 "
        strsql &= " and c.cirid = f.cirid "
        strsql &= " and c.returntype <> 4 " '---ไม่อยู่ในเงื่อนไขของรายการหายอยูาแล้ว
        strsql &= " and c.returntype = r.cirtypeid "
        strsql &= " and c.userid = :userid "
        ' An invoiced transaction counts as settled for this list, whatever its totalmoney.
        strsql &= " and f.invoiceid is null "
        strsql &= " order by transacdate , transactime  ) tr"   '---จัดเรียงแบ่งตะกั๊ก

        strsql &= " left join  "

        strsql &= " (select * from "
        strsql &= " (select i.itemid , i.barcode , i.callno, ic.itemclassname ,b.title ,cl.collectionname"
        strsql &= " from lib_item i "
        strsql &= " left join lib_bibinfo b on i.bibid = b.bibid "
        strsql &= " left join lib_itemclass ic on i.itemclassid = ic.itemclassid "
        strsql &= " left join lib_collection cl on i.collectionid = cl.collectionid ))bb"
        strsql &= " On tr.citemid = bb.itemid "
        strsql &= " order by returndate, returntime"

        Dim tbrfine As DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", patronID, OracleDbType.Varchar2, 100)}

        tbrfine = db.GetRows(strsql, sqlparams)
        If tbrfine Is Nothing Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", 0, 0, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        Return tbrfine
    End Function

    ''' <summary>
    ''' Returns open lost-item reports (closedate null, return type 4) with item and title details,
    ''' oldest report first. With rfineMorethanzero False, as CheckBlock calls it, reports whose
    ''' fine or transaction is zero are included too. Because lib_cirtransac is left-joined,
    ''' "s.invoiceid is null" also passes loans with no transaction row. When patronID is empty, the
    ''' query is sent with an empty parameter array.
    ''' </summary>
    Public Shared Function GetLostRfine(Optional rfineMorethanzero As Boolean = True, Optional patronID As String = "") As DataTable
        Dim strsql As String

        strsql = " select i.barcode, i.callno, f.title, "
        strsql &= " ic.itemclassname, i.bibid, cl.collectionname, r.cirtypename, v.* "
        strsql &= " from (select c.itemid , c.userid ,c.cirid, c.checkoutdate, "
        strsql &= " c.checkouttime, c.duedate , l.informdate, nvl(c.itemfine,0 ) itemfine, s.fintransacid, c.returntype"
        strsql &= " from lib_cirinformlost l "
        strsql &= " join lib_circulation c on l.cirid = c.cirid "
        strsql &= " left join lib_cirtransac s on c.cirid = s.cirid "
        strsql &= " where c.userid = :userid "
        ' Both conditions are needed for the filtered form: the loan must carry an item fine and
        ' its transaction must still show a positive total.
        If rfineMorethanzero Then
            strsql &= " and c.itemfine > 0 "
            strsql &= " and s.totalmoney > 0"
        End If
        strsql &= " and s.invoiceid is null"
        strsql &= " and c.returntype = '4' "
        strsql &= " and l.closedate is null) v "

        strsql &= " left join lib_item i on v.itemid = i.itemid "
        strsql &= " left join lib_cirreturntype r on v.returntype = r.cirtypeid "
        strsql &= " left join lib_bibinfo f on i.bibid = f.bibid "
        strsql &= " left join lib_itemclass ic on i.itemclassid = ic.itemclassid "
        strsql &= " left join lib_collection cl on i.collectionid  = cl.collectionid "
        strsql &= " order by v.informdate"

        Dim tbLostRfine As DataTable
        Dim db As New BelsaVik.Database.DbExecute

        ' :userid is bound only when a patron id is given.
        If patronID <> "" Then
            Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", patronID, OracleDbType.Varchar2, 100)}
            tbLostRfine = db.GetRows(strsql, sqlparams)
        Else
            tbLostRfine = db.GetRows(strsql, New Database.SQLParam() {})
        End If

        If tbLostRfine Is Nothing Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", 0, 0, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        Return tbLostRfine
    End Function

    ''' <summary>
    ''' Sums every unpaid, uninvoiced positive transaction for the patron, with no return-type
    ''' filter, so lost-item fines are included. nvl turns an empty sum into 0; for example, unpaid
    ''' transactions of 20 and 35 give 55. CheckBlock subtracts the lost-item fines from this total
    ''' before comparing it with its thresholds.
    ''' </summary>
    Public Shared Function GetTotalRfine(PatronID As String) As Double
        Dim strsql As String
        strsql = " select  nvl(sum(t.totalmoney) ,0) as sumtotal  from lib_cirtransac t,lib_circulation c "
        strsql &= " where t.totalmoney > 0 "
        strsql &= " and c.cirid = t.cirid "
        strsql &= " and t.invoiceid is null"
        strsql &= " and c.userid = :userid "
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim Tfine As Double
        Dim db As New BelsaVik.Database.DbExecute
        ' Assigns the scalar to a Double through late-bound conversion, which Option Strict Off
        ' allows.
        Tfine = db.GetResult(strsql, sqlParam)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", 0, 0, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return Tfine
    End Function

    Public Shared Function GetCurrentDeposit(PatronID As String) As Double
        Dim strsql As String = "select currentdeposit from lib_ptuser where userid = :userid  "
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim currentdeposit As Double
        Dim db As New BelsaVik.Database.DbExecute
        currentdeposit = db.GetResult(strsql, sqlParam)

        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", 0, 0, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return currentdeposit
    End Function

#End Region


    ''' <summary>
    ''' Leaves PatronID and every profile field unset; instance queries then bind an empty user id.
    ''' </summary>
    Public Sub New()
        'อย่าทำอะไร
    End Sub

    ''' <summary>
    ''' Stores the id and message preference and loads the profile at once, so fields such as
    ''' PatrontypeID and LocationID are ready before CheckBlock or CheckBlockOverride reads them.
    ''' </summary>
    Public Sub New(_PatronID As String, Optional _ShowMsgBox As Boolean = True)
        PatronID = _PatronID
        ShowMsgBox = _ShowMsgBox

        getPatronData()
    End Sub

    ''' <summary>
    ''' Loads the profile row and copies its columns into the public fields. The inner query
    ''' inner-joins the patron type, requiring pttypestatus '1', and the user-status table. A patron
    ''' whose type is not active, or whose status has no row, is therefore reported as not found.
    ''' The name and type label come in the language chosen by SysCulture, and the prefix is
    ''' left-joined so a missing prefix does not drop the row.
    ''' </summary>
    Private Sub getPatronData() 'Boolean
        strSQL = " select a.barcode ,a.priority, a.locked , a.USERMARK,a.OFFICERMARK,a.EXPIREDATE,a.USERSTATUS, a.PTTYPEID,a.locationID, a.ddlocationID, a.picpath , a.email, a.currentdeposit, a.ptgid, "
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(fnameeng,fnamethai) || ' ' || nvl(lnameeng,lnamethai) as Patronname, a.pttypenameeng as patrontype "
        Else
            strSQL &= " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(fnamethai,fnameeng) || ' ' || nvl(lnamethai,lnameeng) as Patronname , a.pttypenamethai as patrontype "
        End If
        strSQL &= " from (  select lib_ptuser.barcode ,lib_ptuser.priority , lib_ptuser.locked, lib_ptmember.fnamethai , lib_ptmember.lnamethai , "
        strSQL &= " lib_ptmember.fnameeng  , lib_ptmember.lnameeng ,lib_ptuser.currentdeposit, "
        strSQL &= " lib_ptmember.prefixid,lib_ptmember.picpath, lib_ptmember.email, lib_ptuser.pttypeid ,lib_pttype.pttypenamethai, lib_pttype.pttypenameeng, lib_pttype.ptgid,"
        strSQL &= " lib_ptuser.usermark,lib_ptuser.officermark,lib_ptuser.expiredate,lib_ptuser.userstatus,lib_ptuser.locationid,lib_ptuser.ddlocationid   "
        strSQL &= " from lib_ptuser, lib_ptmember, lib_pttype, lib_ptuserstatus "
        strSQL &= " where lib_ptuser.userid = :userid "
        strSQL &= " and lib_ptuser.memberid = lib_ptmember.memberid"
        strSQL &= " and lib_ptuser.pttypeid = lib_pttype.pttypeid"
        strSQL &= " and lib_pttype.pttypestatus = '1'"
        strSQL &= " and lib_ptuser.userstatus = lib_ptuserstatus.statusid )a"
        strSQL &= " left join lib_prefix f "
        strSQL &= " on a.prefixid = f.prefixid "

        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, sqlParam)
        ' On a database error, errmsg holds the error, the fields keep their defaults and
        ' PatronNotFound stays False, so callers must check geterror as well.
        If db.GetError <> "" Then
            errmsg = db.GetError
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 1, 1) & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The not-found text is kept in errmsg untranslated; only the message box passes it
            ' through the message-language lookup.
            If dt.Rows.Count = 0 Then
                PatronNotFound = True
                errmsg = "ไม่พบข้อมูลสมาชิกที่ระบุ"
                If ShowMsgBox Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, errmsg))
                End If
            ElseIf dt.Rows.Count > 0 Then
                ' Only the first row is read; the user-id filter is expected to match a single
                ' patron.
                Dim dr As DataRow = dt.Rows(0)
                PatronCode = dr("barcode").ToString
                Patronname = dr("patronname").ToString
                Patrontype = dr("patrontype").ToString
                PicPath = dr("picpath").ToString
                ' Any value other than "1", including NULL, leaves the patron unlocked.
                If dr("locked").ToString = "1" Then
                    locked = True
                Else
                    locked = False
                End If
                If Not IsNothing(dr("usermark").ToString) Then
                    PatronMark = dr("usermark").ToString
                End If
                If Not IsNothing(dr("officermark").ToString) Then
                    OFFICERMARK = dr("officermark").ToString
                End If
                If Not IsNothing(dr("priority").ToString) Then
                    Priority = dr("priority").ToString
                End If
                If Not IsNothing(dr("expiredate").ToString) Then
                    Expiredate = dr("expiredate").ToString
                End If
                If Not IsNothing(dr("email").ToString) Then
                    email = dr("email").ToString
                End If
                Patronstatus = dr("userstatus").ToString
                PatrontypeID = dr("pttypeid").ToString
                LocationID = dr("locationid").ToString
                If Not IsNothing(dr("ddlocationid").ToString) Then
                    ddlocationid = dr("ddlocationid").ToString
                Else
                    ddlocationid = "0"
                End If

                ' The date of the latest recorded action comes first, because getLastActionAct
                ' lists only the actions on that exact date.
                LastContactDate = getLastActionDate()
                If LastContactDate <> "" Then
                    LastContactAct = getLastActionAct(LastContactDate)
                    ' Joins action names into one string; for actions A and B the loop builds "A,
                    ' B, " and the trim below removes the trailing space and comma, leaving "A,
                    ' B".
                    For Each item As DataRow In LastContactAct.Rows
                        LastContactActstr &= item.Item(0).ToString & ", "
                    Next
                    If Not IsNothing(LastContactActstr) Then
                        LastContactActstr = LastContactActstr.Trim.TrimEnd(",")
                    End If
                Else
                    ' Empty when no action date exists, so callers never see Nothing in this case.
                    LastContactActstr = ""
                End If

                ' Read last through late-bound conversion under Option Strict Off.
                CurrentDeposit = dr("currentdeposit")
                dr = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Decides expiry from Patronstatus: status "2" is always expired, status "1" is expired when
    ''' Expiredate is set and compares at or before CirMod.Todate, and every other status returns
    ''' False. CirUtil.TimeServer runs first, before CirMod.Todate is read. The comparison is
    ''' between strings, so it matches date order only while both values use the same fixed-width
    ''' digit format, as the "yyyyMMdd" parsing in CheckBlock suggests. An expiry equal to today
    ''' counts as expired because of &lt;=.
    ''' </summary>
    Public Function ISExpired() As Boolean
        Dim res As Boolean = False
        CirUtil.TimeServer()
        If Patronstatus = "1" Then
            If Expiredate <> "" And Expiredate <= CirMod.Todate Then
                res = True
            Else
                res = False
            End If
        ElseIf Patronstatus = "2" Then
            res = True
        End If
        Return res
    End Function

    ''' <summary>
    ''' Returns an empty string for an unlocked patron. For a locked patron it returns the cause of
    ''' the most recent lock, but only while that lock has no unlock date. When the query returns
    ''' nothing, it returns the translated fallback text. On a database error it returns the error
    ''' text itself as the reason, so callers cannot tell the two apart.
    ''' </summary>
    Public Function ISLocked() As String
        Dim reason As String = ""
        If locked Then
            strSQL = " select lockcause from lib_ptlock where(lockdate=  (select max(lockdate) from lib_ptlock where userid= :userid ))"
            strSQL &= "  and(userid  = :userid ) and(unlockdate is null)"
            Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
            Dim db As New BelsaVik.Database.DbExecute
            reason = db.GetResult(strSQL, sqlParam)
            If db.GetError <> "" Then
                reason = db.GetError
            ElseIf IsNothing(reason) Then
                reason = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ไม่ระบุ")
            Else

            End If
        Else
            reason = ""
        End If
        Return reason
    End Function

    ''' <summary>
    ''' Values are stored as their integer text in blockid of lib_ptblock and lib_checkblock; for
    ''' example, HasLostitem becomes "4".
    ''' </summary>
    Public Enum eBlockType As Integer
        OverMaxItemFine = 1
        OverMaxDuedate = 2
        overMaxTotalFine = 3
        HasLostitem = 4
        MemberExpired = 5
        OverMaxRfine = 6
    End Enum

    Public Function ISBlocked(Optional ByVal type As eBlockType = Nothing) As Boolean
        Dim isBlock As Boolean = False
        Dim dt As New DataTable
        Dim sqlParam() As Database.SQLParam
        strSQL = " select * from lib_ptblock "
        strSQL &= " where userid = :userid "
        If CInt(type) <> 0 Then  '---ถ้าไม่ระบุ type ไม่ต้อง where ด้วย
            strSQL &= " and blockid = :type "
            sqlParam = New Database.SQLParam() _
            {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), _
             New Database.SQLParam(":type", CInt(type).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Else
            sqlParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        End If
        Dim db As New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL, sqlParam)
        If IsNothing(dt) Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 0, 1) & vbNewLine & db.GetError)
            End If
            isBlock = False
        ElseIf dt.Rows.Count = 0 Then
            isBlock = False
        ElseIf dt.Rows.Count > 0 Then
            isBlock = True
        End If

        Return isBlock
    End Function

    ''' <summary>
    ''' Only status "4" counts; the value comes from getPatronData, so without a loaded profile this
    ''' is False.
    ''' </summary>
    Public Function ISDeleted() As Boolean
        If Patronstatus = "4" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns returned loans (returndate set) with item, class, collection, title, patron and
    ''' officer names, newest return first. When first is given, the sorted query is wrapped so
    ''' rownum numbers rows in that order, and only rows with linenum between first and last come
    ''' back; for example, first "21" and last "40" give the second page of 20. The last value is
    ''' used only when first is non-empty. The function returns Nothing on failure.
    ''' </summary>
    Public Function CheckoutHistory(Optional first As String = "", Optional last As String = "") As DataTable  '---ประวัติการยืม
        Dim tbHistory As New DataTable
        strSQL = ""
        Dim p As New List(Of Database.SQLParam)
        p.Add(New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If first <> "" Then
            strSQL = "  select a.* from (select rownum linenum, v.* from ("
        End If
        strSQL &= " select c.userid,c.cirid,  c.checkouttime,  c.checkoutdate,  c.duedate,  c.duetime, c.returndate, c.itemfine,  c.returntime,  c.recofficer, "
        strSQL &= "  i.itemid, i.barcode, i.bibid, i.callno, i.copy, i.unit, i.itemstatusid,"
        strSQL &= "  ic.itemclassname,  b.title,  cl.collectionname,NVL(b.lang,'-') AS lang, "

        ' The English branch falls back to Thai names through nvl; the other branch always uses
        ' the Thai columns.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= "  nvl( (m.fnameeng ||' ' || m.lnameeng),(m.fnamethai ||' ' || m.lnamethai)) as patronname, "
            strSQL &= "  nvl( (fm.fnameeng ||' ' || fm.lnameeng),(fm.fnamethai ||' ' || fm.lnamethai)) as officername, "
            strSQL &= "  nvl( (mfo.fnameeng ||' ' || mfo.lnameeng),(mfo.fnamethai ||' ' || mfo.lnamethai)) as officernamecheckout "
        Else
            strSQL &= "    m.fnamethai ||' ' || m.lnamethai as patronname, "
            strSQL &= "    fm.fnamethai ||' ' || fm.lnamethai as officername, "
            strSQL &= "    mfo.fnamethai ||' ' || mfo.lnamethai as officernamecheckout "
        End If
        strSQL &= "  from lib_circulation c"
        strSQL &= "  join lib_item i on c.itemid=i.itemid"
        strSQL &= "  left join lib_ptuser u on c.userid = u.userid "

        strSQL &= "  left join lib_ptmember m on u.memberid = m.memberid"
        strSQL &= "  left join lib_itemclass ic on i.itemclassid=ic.itemclassid"
        strSQL &= "  left join lib_collection cl on i.collectionid=cl.collectionid"
        strSQL &= "  left join lib_bibinfo b on i.bibid=b.bibid"

        ' Two officer joins: recofficer supplies officername and borrofficer supplies
        ' officernamecheckout; both are left joins, so a loan without an officer is kept.
        strSQL &= "  left join lib_ptofficer f on c.recofficer = f.officerid"
        strSQL &= "  left join lib_ptmember fm on f.memberid     = fm.memberid"
        strSQL &= "  left join lib_ptofficer fo on c.borrofficer = fo.officerid"
        strSQL &= "  left join lib_ptmember mfo on fo.memberid     = mfo.memberid"
        strSQL &= "  where (c.userid    = :userid )"
        strSQL &= "  and(c.returndate is not null)"
        strSQL &= "  order by c.returndate desc,  c.duedate desc,  c.checkoutdate desc,  ic.itemclassname,  cl.collectionname "
        If first <> "" Then
            strSQL &= " ) v  ) a where a.linenum between :first And :last"
            p.Add(New Database.SQLParam(":first", first, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            p.Add(New Database.SQLParam(":last", last, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        End If
        Dim db As New BelsaVik.Database.DbExecute
        tbHistory = db.GetRows(strSQL, p.ToArray)
        If IsNothing(tbHistory) Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 5, 1) & vbNewLine & db.GetError)
                Return Nothing
            End If
        Else
            Return tbHistory
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Lists open loans (no return date) whose cirflag is '0' or '5', earliest due first. Item
    ''' class and collection are inner-joined, so a loan whose item lacks either is left out, while
    ''' title and language come from a left join, with '-' when lang is null. The function returns
    ''' Nothing on failure.
    ''' </summary>
    Public Function CheckoutCurrent() As DataTable  '---กำลังยืม 
        strSQL = " select * from("
        strSQL &= "  select lib_circulation.cirid,lib_circulation.userid,lib_circulation.checkoutdate,lib_circulation.checkouttime,"
        strSQL &= "  lib_circulation.duedate,lib_circulation.duetime,lib_circulation.renew,lib_circulation.cirflag,lib_circulation.periodtype,"
        strSQL &= "  lib_item.itemid,lib_item.callno,lib_item.barcode,"
        strSQL &= "  lib_item.bibid,lib_item.itemstatusid,lib_item.locationid,lib_item.itemclassid,lib_item.copy,lib_item.unit,"
        strSQL &= "  lib_itemclass.itemclassname, collectionname "
        strSQL &= "  from lib_circulation , lib_item, lib_itemclass, lib_collection"
        strSQL &= "  where(lib_circulation.userid    = :userid ) "
        strSQL &= "   and(lib_circulation.itemid      =lib_item.itemid)"
        strSQL &= "   and(lib_itemclass.itemclassid   =lib_item.itemclassid)"
        strSQL &= "   and(lib_item.collectionid       =lib_collection.collectionid)"
        strSQL &= "   and(lib_circulation.returndate is null)"
        strSQL &= "   and(lib_circulation.cirflag    in ('0','5'))) i"

        strSQL &= "  left join (select bibid ,title,NVL(lang,'-') AS lang from lib_bibinfo) b"
        strSQL &= "  on i.bibid = b.bibid"

        strSQL &= "  order by duedate,checkoutdate,itemclassname,collectionname"
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim tbCurrent As DataTable = db.GetRows(strSQL, sqlParam)
        If IsNothing(tbCurrent) Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 6, 1) & vbNewLine & db.GetError)
            End If
        End If
        Return tbCurrent
    End Function

    ''' <summary>
    ''' Counts all open loans without the cirflag filter used by CheckoutCurrent, so the count can
    ''' exceed the rows that CheckoutCurrent returns. It returns 0 when the result cannot be read,
    ''' after showing error step 6, the same step that CheckoutCurrent uses.
    ''' </summary>
    Public Function CheckoutCurrentCount() As Integer
        Dim nCurrent As Integer = 0
        strSQL = " select count(cirid) from lib_circulation "
        strSQL &= " where userid = :userid "
        strSQL &= " and returndate is null"
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}

        Dim db As New BelsaVik.Database.DbExecute
        nCurrent = db.GetResult(strSQL, sqlParam)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 6, 1) & vbNewLine & db.GetError)
        End If
        Return nCurrent

    End Function

#Region "---LOST ITEM PARTS---"
    ''' <summary>
    ''' Lists the patron's open lost reports (closedate null) with loan columns, item details and
    ''' two nvl'd amounts: lostfine from the loan's itemfine and price from the report's
    ''' lostitemprice, each 0 when empty.
    ''' </summary>
    Public Function LostItem() As DataTable
        Dim tbLost As New DataTable
        strSQL = " select c.*, nvl(c.itemfine,0) lostfine , l.informofficer , l.informdate , l.informtime, l.lostid, "
        strSQL &= " i.barcode, i.bibid,i.callno,i.itemclassid, nvl(l.lostitemprice,0) as price,"
        strSQL &= " ic.itemclassname ,b.title , cl.collectionname "
        strSQL &= " from lib_cirinformlost l "
        strSQL &= " join lib_circulation c on l.cirid = c.cirid "
        strSQL &= " join lib_ptuser u on c.userid = u.userid  "
        strSQL &= " left join lib_item i on c.itemid = i.itemid "
        strSQL &= " left join lib_bibinfo b on i.bibid = b.bibid "
        strSQL &= " left join lib_itemclass ic on i.itemclassid = ic.itemclassid"
        strSQL &= " left join lib_collection cl on i.collectionid = cl.collectionid "
        strSQL &= " where  l.closedate is null "
        strSQL &= " and u.userid = :userid"

        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", rPatronid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        tbLost = db.GetRows(strSQL, sqlparams)
        If tbLost Is Nothing Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 7, 1) & vbNewLine & db.GetError)
            End If
        End If
        Return tbLost
    End Function

    ''' <summary>
    ''' Lists closed lost reports, most recently closed first, with amounts taken from paid
    ''' transactions of type '1' (itemfine) and type '2' (lostfee) linked by both cirid and lostid.
    ''' When closetype is '8', lostfine, lostfee and totalpay are forced to 0 while price is kept;
    ''' otherwise totalpay = lostfee + itemfine, for example 300 + 50 = 350. The status table is
    ''' inner-joined, so a report whose closetype has no status row is not listed.
    ''' </summary>
    Public Function LostItemHistory() As DataTable
        Dim tbLost As New DataTable
        strSQL = " select c.*, l.informofficer , l.informdate , l.informtime,l.closedate, l.closetime, st.lostitemstatusname,"
        strSQL &= " i.barcode, i.bibid,i.callno, i.itemclassid ,b.EDITION,b.publisher,b.PUBBEYEAR ,b.author,"
        strSQL &= " ic.itemclassname ,b.title, cl.collectionname,"
        strSQL &= " case l.closetype "
        strSQL &= " when '8' then 0"
        strSQL &= " else nvl(s.itemfine,0)  end as lostfine, "
        strSQL &= " case l.closetype "
        strSQL &= " when '8' then 0"
        ' This lostfee column comes from the report row, while totalpay below adds the paid
        ' lost-fee transaction, so the two can differ.
        strSQL &= " else  nvl(l.lostfee,0) end as lostfee, "
        strSQL &= " nvl(l.LOSTITEMPRICE,0) as price,"
        strSQL &= " case l.closetype "
        strSQL &= " when '8' then 0"
        strSQL &= " else   nvl(ifn.lostfee,0)  +  nvl(s.itemfine ,0)  end as totalpay"
        strSQL &= " from lib_cirinformlost l "
        strSQL &= " join lib_circulation c on l.cirid = c.cirid"
        strSQL &= " left join (select cirid , realpaymoney as itemfine, transacdate, transactime,lostid from lib_cirtransac where cirfintypeid = '1' ) s "
        strSQL &= " on (c.cirid = s.cirid and s.lostid = l.lostid)"
        strSQL &= " left join (select cirid , realpaymoney as lostfee, transacdate, transactime,lostid from lib_cirtransac where cirfintypeid = '2' ) ifn "  '---lost fee
        strSQL &= " on (c.cirid = ifn.cirid and ifn.lostid = l.lostid)"
        strSQL &= " join lib_cirlostitemstatus st on l.closetype = st.lostitemstatusid"
        strSQL &= " join lib_ptuser u on c.userid = u.userid  "
        strSQL &= " left join lib_item i on c.itemid = i.itemid "
        strSQL &= " left join lib_bibinfo b on i.bibid = b.bibid "
        strSQL &= " left join lib_itemclass ic on i.itemclassid = ic.itemclassid"
        strSQL &= " left join lib_collection cl on i.collectionid = cl.collectionid "
        strSQL &= " where  l.closedate Is Not null "
        strSQL &= " And u.userid = :userid "
        strSQL &= " order by l.closedate desc, l.closetime desc"

        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", rPatronid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute

        tbLost = db.GetRows(strSQL, sqlparams)
        If tbLost Is Nothing Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 8, 1) & vbNewLine & db.GetError)
            End If
        End If
        Return tbLost
    End Function

    ''' <summary>
    ''' Lists open lost reports that still carry an uninvoiced, positive type-'4' transaction; the
    ''' inner join on that transaction drops reports without one. The type-'1' fine is left-joined,
    ''' so more than one such transaction on a loan repeats the row.
    ''' </summary>
    Public Function LostRfine() As DataTable
        Dim tbLostRfine As New DataTable
        strSQL = " select c.*,  l.informofficer ,  l.informdate ,  l.informtime,"
        strSQL &= "   i.barcode,  i.bibid,  i.callno,  i.price ,  ic.itemclassname ,  b.title"
        strSQL &= " from lib_cirinformlost l"
        strSQL &= " join lib_circulation c on l.cirid = c.cirid"
        strSQL &= " join lib_ptuser u  on c.userid = u.userid"
        strSQL &= " join (select cirid , startmoney as lostfine , invoiceid, totalmoney  from lib_cirtransac  where cirfintypeid = '4'  ) t  "
        strSQL &= " on c.cirid = t.cirid"
        strSQL &= " left join (select cirid ,    startmoney as itemfine  from lib_cirtransac  where cirfintypeid = '1'  ) s"
        strSQL &= " on c.cirid     = s.cirid"
        strSQL &= " left join lib_item i on c.itemid = i.itemid"
        strSQL &= " left join lib_bibinfo b on i.bibid = b.bibid"
        strSQL &= " left join lib_itemclass ic on i.itemclassid   = ic.itemclassid"
        strSQL &= " where l.closedate is null "
        strSQL &= " and t.invoiceid is null "
        strSQL &= " and t.totalmoney > 0 "
        strSQL &= " and u.userid = :userid "

        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", rPatronid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        tbLostRfine = db.GetRows(strSQL, sqlparams)
        If tbLostRfine Is Nothing Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 9, 1) & vbNewLine & db.GetError)
            End If
        End If
        Return tbLostRfine
    End Function

#End Region


    ''' <summary>
    ''' Rebuilds dtHardBlock and dtSoftBlock and evaluates every block rule for the patron. Each
    ''' overdue loan is priced by its fine policy and may add a hard or soft row. After the loop,
    ''' lost reports and the total and unpaid fine thresholds are checked. Each triggered rule is
    ''' also written to lib_ptblock through PatronBlock, and its override flag may lower
    ''' BlockOverride. The function returns False only when a policy cannot be loaded, leaving the
    ''' tables partly filled. Otherwise it returns True whether or not blocks were found.
    ''' </summary>
    Public Function CheckBlock() As Boolean
        Dim tbhardBlock As New DataTable '--ถ้ามี row ใด row หนึ่ง จะแสดง dialog box แจ้งเตือนใน 2 รูปแบบ
        Dim tbsoftBlock As New DataTable '--hardblock: dialogbox จะมีปุ่ม ok เพื่อรับทราบ(พิมพ์เป็น message ทั่วไป น่าจะใช้กับทุก case ได้) --softblock: dialogbox จะรวบรายการที่มีทั้งหมด พร้อมช่อง checkbox เพื่อให้เลือกจะไม่รับคำเตือนใดบ้าง(เฉพาะกรณีเกินกำหนดส่ง)
        Dim tboverdue As New DataTable
        ' Must come first: every later step adds rows to the two tables this creates.
        preparedtHardBlock()
        totalfineOverdue = 0.00
        ' Unpaid fines include lost-item transactions; TotalItemFinecurrent is subtracted later so
        ' those fines are not compared twice.
        rfine = GetTotalRfine(PatronID)
        Dim sumRfine As Double
        ' Passes False so that lost reports with zero fines still trigger the lost-item block.
        Dim tblostRfine As DataTable = GetLostRfine(False, PatronID)
        tboverdue = OverdueItem()
        Dim duedate As Date
        Dim checkoutdate As Date
        Dim finerate As Double = 0.00
        ' CirMod.Todate must be in "yyyyMMdd" form or ParseExact throws; compdate starts at
        ' midnight of that day.
        Dim Today As Date = Date.ParseExact(CirMod.Todate, "yyyyMMdd", CultureInfo.CurrentCulture)
        Dim compdate As Date = Today
        Dim duetime As String
        Dim diffhour As Long = 0
        Dim diffDay As Integer
        Dim dtem As CirItem
        Dim coPolicy As CheckoutPolicy
        Dim fnPolicy As FinePolicy

        Dim msg1 As String = "เกินกำหนดค่าปรับสูงสุดต่อทรัพยากร {0} บาท :[{1} บาท]"
        Dim msg2 As String = "เกินกำหนดส่งมากกว่า {0} วัน :[{1} วัน]:[{2} บาท]"
        Dim msg3 As String = "เกินกำหนดส่งมากกว่า {0} วัน :[{1} ชั่วโมง]:[{2} บาท]"  '---periodtype : hour
        Dim msg4 As String = "เกินกำหนดส่ง {0} วัน :[{1} บาท]"
        Dim msg5 As String = "เกินกำหนดส่ง {0} ชั่วโมง :[{1} บาท]"  '---periodtype : hour
        Dim msg6 As String = "มีค่าปรับสะสมต่อสมาชิกเกินกว่า {0} บาท :[{1} บาท]"
        Dim msg7 As String = "มีรายการแจ้งทรัพยากรหาย ค่าปรับ {0} บาท"
        Dim msg8 As String = "มีค่าปรับค้างจ่ายมากกว่าที่กำหนดไว้ {0} บาท :[{1} บาท]"

        ' Policy for the library's configured location; when there are no overdue rows, its
        ' maxfineblock and maxrfineblock are the thresholds used after the loop. Inside the loop
        ' coPolicy is replaced per item, so with overdue rows the thresholds come from the last
        ' item's policy.
        coPolicy = New CheckoutPolicy(PatrontypeID, Library.LibConfig.LocationID, False)
        If Not coPolicy.NoError Then
            Return False
        End If

        ' Per-item counters are reset at the top of each pass so a previous item's hours or days
        ' do not carry into the message for this one.
        For Each dr As DataRow In tboverdue.Rows
            finerate = 0
            diffhour = 0
            diffDay = 0
            checkoutdate = CDate(Dates.DateTime.to_ShortDate(dr("checkoutdate").ToString))
            duedate = CDate(Dates.DateTime.to_ShortDate(dr("duedate").ToString))
            compdate = Today
            ' With a stored due time, duedate carries that time, which matters for the minute and
            ' date comparisons below; duetime keeps the formatted text for display.
            If dr("duetime").ToString <> "" Then
                duedate = Date.ParseExact(dr("duedate").ToString & " " & dr("duetime").ToString, "yyyyMMdd HHmmss", CultureInfo.CurrentCulture)
                duetime = Dates.DateTime.to_LongTime(dr("duetime").ToString)
            Else
                duetime = ""
            End If
            ' Day count from CirMod.CalDateDiff; the separate calendar-day count diffDay_da
            ' further down decides hard or soft blocking.
            diffDay = CirMod.CalDateDiff(compdate, duedate)
            ' Item details and the item's location and class select the checkout and fine policy
            ' used for this loan.
            dtem = New CirItem(dr("itemid").ToString, True)
            coPolicy = New CheckoutPolicy(PatrontypeID, dtem.locationID, dtem.itemclassID, False)
            If Not coPolicy.getRule Then
                Return False
            End If

            fnPolicy = New FinePolicy(PatrontypeID, dtem.locationID, dtem.itemclassID)
            If Not fnPolicy.getRule Then
                Return False
            End If

            If fnPolicy.fineStatus = FinePolicy.efineStatus.NoFine Then
                'ไม่ทำอะไร
            ElseIf fnPolicy.fineStatus = FinePolicy.efineStatus.Fine Then
                If fnPolicy.finetype = FinePolicy.efinetype.day Then
                    ' Day fines apply only when the due moment falls before midnight of today, so
                    ' a loan due today is not fined yet.
                    If duedate < compdate.Date Then   '---OverDue
                        If fnPolicy.graceStatus = FinePolicy.eGraceStatus.useFinerate Then
                            ' Example: 5 overdue days at a fine rate of 2 gives 10; with maxfine
                            ' 10, the >= test adds 10 to totalfineOverdue and records an
                            ' OverMaxItemFine block, whereas at maxfine 12 the 10 is added with no
                            ' block.
                            finerate = diffDay * fnPolicy.finerate
                            If finerate >= fnPolicy.maxfine Then
                                totalfineOverdue += fnPolicy.maxfine
                                PatronBlock(CirPatron.eBlockType.OverMaxItemFine)
                                Dim res As Integer = CheckBlockOverride(CirPatron.eBlockType.OverMaxItemFine)
                                If res = 0 Then
                                    BlockOverride = 0
                                End If
                                dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, msg1, fnPolicy.maxfine.ToString("N2"), finerate.ToString("N2")), dtem.itemid, dtem.Barcode, dtem.title, dtem.itemclassName & " (" & dtem.collectionName & ")", checkoutdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), duedate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), duetime})
                            Else
                                totalfineOverdue += finerate
                            End If
                        ElseIf fnPolicy.graceStatus = FinePolicy.eGraceStatus.useGracerate Then
                            ' Same rule with the grace rate and its maximum, maxgrace.
                            finerate = diffDay * fnPolicy.gracerate
                            If finerate >= fnPolicy.maxgrace Then
                                totalfineOverdue += fnPolicy.maxgrace
                                PatronBlock(CirPatron.eBlockType.OverMaxItemFine)
                                Dim res As Integer = CheckBlockOverride(CirPatron.eBlockType.OverMaxItemFine)
                                If res = 0 Then
                                    BlockOverride = 0
                                End If
                                dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, msg1, fnPolicy.maxgrace.ToString("N2"), finerate.ToString("N2")), dtem.itemid, dtem.Barcode, dtem.title, dtem.itemclassName & " (" & dtem.collectionName & ")", checkoutdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), duedate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), duetime})
                            Else
                                totalfineOverdue += finerate
                            End If
                        End If
                    End If
                ElseIf fnPolicy.finetype = FinePolicy.efinetype.hour Then  '---- ความละเอียดเป็น ชั่วโมง
                    ' Hour fines need a due time: the stored duetime when present, otherwise the
                    ' closing time of the configured library location for CirMod.dayofweek.
                    ' Reserve books use the reserve check-in closing time when one is set.
                    Dim duetimeTemp As String = "000000"
                    If dr("duetime").ToString <> "" Then
                        duetimeTemp = dr("duetime").ToString
                    Else
                        Dim locpolicy As LocationPolicy.sLocationOpenHour = LocationPolicy.getLocationPolicy(Library.LibConfig.LocationID, CirMod.dayofweek)
                        If dtem.Reservebook Then
                            If locpolicy.TimeReserveCloseCheckIn <> "" Then
                                duetimeTemp = locpolicy.TimeReserveCloseCheckIn
                            Else
                                duetimeTemp = locpolicy.TimeClose
                            End If
                        Else
                            duetimeTemp = locpolicy.TimeClose
                        End If
                    End If
                    duedate = Date.ParseExact(dr("duedate").ToString & " " & duetimeTemp, "yyyyMMdd HHmmss", CultureInfo.CurrentCulture)
                    ' Overdue hours come from CirMod.CalTimeDiff with the item's location and
                    ' reserve flag; zero or less means the item is not overdue and nothing is
                    ' added.
                    diffhour = CirMod.CalTimeDiff(dtem.locationID, dtem.Reservebook, duedate, compdate)
                    If diffhour > 0 Then  '----overdue hour case
                        If fnPolicy.graceStatus = FinePolicy.eGraceStatus.useFinerate Then
                            finerate = diffhour * fnPolicy.finerate
                            ' Hour fines use a strict > against the maximum, unlike the >= used
                            ' for day fines, so a fine exactly equal to maxfine is added without a
                            ' block.
                            If finerate > fnPolicy.maxfine Then
                                totalfineOverdue += fnPolicy.maxfine
                                PatronBlock(CirPatron.eBlockType.OverMaxItemFine)
                                Dim res As Integer = CheckBlockOverride(CirPatron.eBlockType.OverMaxItemFine)
                                If res = 0 Then
                                    BlockOverride = 0
                                End If
                                dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, msg1, fnPolicy.maxfine.ToString("N2"), finerate.ToString("N2")), dtem.itemid, dtem.Barcode, dtem.title, dtem.itemclassName & " (" & dtem.collectionName & ")", checkoutdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), duedate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), duetime})
                            Else
                                totalfineOverdue += finerate
                            End If
                        ElseIf fnPolicy.graceStatus = FinePolicy.eGraceStatus.useGracerate Then
                            finerate = diffhour * fnPolicy.gracerate
                            If finerate > fnPolicy.maxgrace Then
                                totalfineOverdue += fnPolicy.maxgrace
                                PatronBlock(CirPatron.eBlockType.OverMaxItemFine)
                                Dim res As Integer = CheckBlockOverride(CirPatron.eBlockType.OverMaxItemFine)
                                If res = 0 Then
                                    BlockOverride = 0
                                End If
                                dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, msg1, fnPolicy.maxgrace.ToString("N2"), finerate.ToString("N2")), dtem.itemid, dtem.Barcode, dtem.title, dtem.itemclassName & " (" & dtem.collectionName & ")", checkoutdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), duedate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), duetime})
                            Else
                                totalfineOverdue += finerate
                            End If
                        End If
                    End If
                End If
            End If

            ' Second pass over the same item: it decides whether the overdue period is long enough
            ' for a hard OverMaxDuedate block or only a soft warning. The period and amount shown
            ' are rebuilt from diffDay or diffhour with the rate in use.
            If fnPolicy.fineStatus = FinePolicy.efineStatus.Fine Then
                Dim fintineperiod As Long = 0
                Dim finepriod As Double = 0.00
                Dim msgGrace As String = ""
                If fnPolicy.graceStatus = FinePolicy.eGraceStatus.useFinerate Then
                    If fnPolicy.finetype = FinePolicy.efinetype.day Then
                        fintineperiod = diffDay
                        finepriod = diffDay * fnPolicy.finerate
                        msgGrace = msg2
                    ElseIf fnPolicy.finetype = FinePolicy.efinetype.hour Then
                        fintineperiod = diffhour
                        finepriod = diffhour * fnPolicy.finerate
                        msgGrace = msg3
                    End If
                    ' Whole calendar days between the due moment and today's midnight. With
                    ' maxdayblock 7: 8 days gives a hard block, 3 days a soft row for day-period
                    ' loans, and exactly 7 gives neither.
                    Dim diffDay_da As Long = DateDiff(DateInterval.Day, duedate, compdate)
                    If diffDay_da > coPolicy.maxdayblock Then
                        PatronBlock(CirPatron.eBlockType.OverMaxDuedate)
                        Dim res As Integer = CheckBlockOverride(CirPatron.eBlockType.OverMaxDuedate)
                        If res = 0 Then
                            BlockOverride = 0
                        End If
                        dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, msgGrace, coPolicy.maxdayblock, fintineperiod, finepriod.ToString("N2")), dtem.itemid, dtem.Barcode, dtem.title, dtem.itemclassName & " (" & dtem.collectionName & ")", checkoutdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), duedate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), duetime})
                    ElseIf dr("periodtype").ToString = "0" And diffDay_da > 0 And diffDay_da < coPolicy.maxdayblock Then '---ถ้าเป็น 0 แปลว่า overdue>1 แบบ day; 1 = hr
                        msgGrace = msg4
                        ' Soft rows are formatted with String.Format instead of the
                        ' message-language lookup, and this branch passes finepriod without "N2"
                        ' formatting.
                        dtSoftBlock.Rows.Add(New Object() {String.Format(msgGrace, fintineperiod, finepriod), dtem.itemid, dtem.Barcode, dtem.title, dtem.itemclassName & " (" & dtem.collectionName & ")", checkoutdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), duedate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), duetime})
                    ElseIf dr("periodtype").ToString = "1" And DateDiff(DateInterval.Minute, duedate, compdate) > 0.00 Then  '---ถ้าเป็น 1 แปลว่า overdue>0 แบบ hr
                        msgGrace = msg5
                        dtSoftBlock.Rows.Add(New Object() {String.Format(msgGrace, fintineperiod, finepriod), dtem.itemid, dtem.Barcode, dtem.title, dtem.itemclassName & " (" & dtem.collectionName & ")", checkoutdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), duedate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), duetime})
                    End If
                ElseIf fnPolicy.graceStatus = FinePolicy.eGraceStatus.useGracerate Then
                    If fnPolicy.finetype = FinePolicy.efinetype.day Then
                        fintineperiod = diffDay
                        finepriod = diffDay * fnPolicy.gracerate
                        msgGrace = msg2
                    ElseIf fnPolicy.finetype = FinePolicy.efinetype.hour Then
                        fintineperiod = diffhour
                        finepriod = diffhour * fnPolicy.gracerate
                        msgGrace = msg3
                    End If
                    Dim diffDay_da As Long = DateDiff(DateInterval.Day, duedate, compdate)
                    If diffDay_da > coPolicy.maxdayblock Then
                        PatronBlock(CirPatron.eBlockType.OverMaxDuedate)
                        Dim res As Integer = CheckBlockOverride(CirPatron.eBlockType.OverMaxDuedate)
                        If res = 0 Then
                            BlockOverride = 0
                        End If
                        dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, msgGrace, coPolicy.maxdayblock, fintineperiod, finepriod.ToString("N2")), dtem.itemid, dtem.Barcode, dtem.title, dtem.itemclassName & " (" & dtem.collectionName & ")", checkoutdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), duedate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), duetime})
                    ElseIf compdate > duedate And diffDay_da < coPolicy.maxdayblock Then
                        If fnPolicy.finetype = FinePolicy.efinetype.day Then msgGrace = msg4 Else msgGrace = msg5
                        dtSoftBlock.Rows.Add(New Object() {String.Format(msgGrace, fintineperiod, finepriod.ToString("N2")), dtem.itemid, dtem.Barcode, dtem.title, dtem.itemclassName & " (" & dtem.collectionName & ")", checkoutdate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), duedate.ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), duetime})
                    End If
                End If
            End If
        Next

        ' Overdue fines not yet charged plus unpaid transactions; for example, 40 + 100 = 140.
        sumRfine = totalfineOverdue + rfine
        Dim TotalItemFinecurrent As Double = 0.00
        Dim tmpItemFine As Double = 0.00
        ' The lost-item block is recorded once, and every open report adds its own hard row; these
        ' rows supply eight values, so duetime stays empty.
        If tblostRfine.Rows.Count > 0 Then  '----กรณี Close ทรัพยากรหาย
            PatronBlock(CirPatron.eBlockType.HasLostitem)
            Dim res As Integer = CheckBlockOverride(CirPatron.eBlockType.HasLostitem)
            If res = 0 Then
                BlockOverride = 0
            End If
            For Each dr As DataRow In tblostRfine.Rows
                ' itemfine is nvl'd to 0 in GetLostRfine, so the conversion always has a number.
                tmpItemFine = dr("itemfine")
                TotalItemFinecurrent += tmpItemFine
                dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, msg7, tmpItemFine.ToString("N2")), dr("itemid").ToString, dr("barcode").ToString, dr("title").ToString, dr("itemclassName").ToString & " (" & dr("collectionName").ToString & ")", CDate(Dates.DateTime.to_ShortDate(dr("checkoutdate").ToString)).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture), Dates.DateTime.to_LongTime(dr("checkouttime").ToString), CDate(Dates.DateTime.to_ShortDate(dr("duedate").ToString)).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture)})
            Next
        End If
        ' Lost fines are removed before comparing; for example, 140 total minus 60 in lost fines
        ' leaves 80, which exceeds a maxfineblock of 50 and adds a row showing the full 140. The
        ' "<> 0" test stops a zero remainder from blocking when the threshold is below zero.
        If sumRfine - TotalItemFinecurrent > coPolicy.maxfineblock And sumRfine - TotalItemFinecurrent <> 0 Then
            PatronBlock(CirPatron.eBlockType.overMaxTotalFine)
            Dim res As Integer = CheckBlockOverride(CirPatron.eBlockType.overMaxTotalFine)
            If res = 0 Then
                BlockOverride = 0
            End If
            ' Summary rows fill only the first five columns; the date columns stay empty.
            dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, msg6, coPolicy.maxfineblock, sumRfine.ToString("N2")), "", "", "", ""})
        End If
        ' Same comparison with unpaid transactions alone, without the overdue fines, against
        ' maxrfineblock.
        If rfine - TotalItemFinecurrent > coPolicy.maxrfineblock And rfine - TotalItemFinecurrent <> 0 Then  '---ค่าปรับค้างจ่าย
            PatronBlock(CirPatron.eBlockType.OverMaxRfine)
            Dim res As Integer = CheckBlockOverride(CirPatron.eBlockType.OverMaxRfine)
            If res = 0 Then
                BlockOverride = 0
            End If
            dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, msg8, coPolicy.maxrfineblock, rfine.ToString("N2")), "", "", "", ""})
        End If

        ' True means the checks completed; callers read dtHardBlock, dtSoftBlock and BlockOverride
        ' to learn whether the patron is blocked.
        Return True
    End Function

    ''' <summary>
    ''' Returns the names of the patron's actions recorded on the given date, with the inner query
    ''' sorted by action time, latest first. The action table is left-joined, so an unknown action
    ''' id gives a row with a null name. On error the message is shown and the GetRows result is
    ''' returned as it is.
    ''' </summary>
    Public Function getLastActionAct(Lastactdate As String) As DataTable
        strSQL = "select ciractname from "
        strSQL &= " (select ciractid from lib_cirlastaction where lastactdate = :lastactdate "
        strSQL &= "  and userid = :userid  order by lastacttime desc )a"
        strSQL &= " left join lib_ciraction c"
        strSQL &= " on a.ciractid = c.ciractid"
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":lastactdate", Lastactdate, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                       New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, sqlParam)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 14, 1) & vbNewLine & db.GetError)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Latest action date for the patron as text; empty on a database error, which getPatronData
    ''' reads as "no last action".
    ''' </summary>
    Public Function getLastActionDate() As String
        strSQL = "select max(lastactdate) from lib_cirlastaction where(userid= :userid )"
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim date_res As String = db.GetResult(strSQL, sqlParam)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 15, 1) & vbNewLine & db.GetError)
            date_res = ""
        End If
        Return date_res
    End Function

    ''' <summary>
    ''' Reads the override flag for one block type at the patron's LocationID (not the library's
    ''' configured location) and patron type. A missing row, an empty value or a database error all
    ''' return 0, which makes CheckBlock clear BlockOverride.
    ''' </summary>
    Public Function CheckBlockOverride(ByVal blocktype As eBlockType) As Integer
        Dim flag As String = "0"
        strSQL = " select overrideflag "
        strSQL &= " from lib_checkblock "
        strSQL &= " where(blockid = :blockid )"
        strSQL &= " and(locationid = :locationid )"
        strSQL &= " and(pttypeid = :pttypeid )"
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":blockid", CInt(blocktype).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                       New Database.SQLParam(":locationid", LocationID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                       New Database.SQLParam(":pttypeid", PatrontypeID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}

        Dim db As New BelsaVik.Database.DbExecute
        flag = db.GetResult(strSQL, sqlParam)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 16, 1) & vbNewLine & db.GetError)
            Return 0
        Else
            If flag <> "" Then
                Return CInt(flag)
            Else
                Return 0
            End If
        End If
    End Function

    ''' <summary>
    ''' Counts the patron's holds on one item in statuses 0, 1 or 5 and returns the count through
    ''' countrepeat; the Boolean result reports only whether the query succeeded.
    ''' </summary>
    Public Function CountRepeatItemHold(itemid As String, ByRef countrepeat As Integer) As Boolean
        Dim res As Boolean = False

        strSQL = "select count(*) as chold from lib_ciritemhold"
        strSQL &= " WHERE userid= :userid "
        strSQL &= " and Itemid= :itemid "
        strSQL &= " and holdstatus in (0,1,5)" '0=ยังไม่ดำเนินการ,1=อยู่ระหว่างยืม,5=แจ้งโทรศัพท์
        Dim sqlparm() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                      New Database.SQLParam(":itemid", itemid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        countrepeat = db.GetResult(strSQL, sqlparm)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 26, 1) & vbNewLine & db.GetError)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Counts item-level holds (holdtype 0) in statuses '0', '1' or '5' on items of one item class;
    ''' returns 0 after showing the error when the query fails.
    ''' </summary>
    Public Function PatronHoldOccupied(Optional itemclassitd As String = "") As Integer
        Dim numhold As String
        strSQL = "select count(lib_ciritemhold.itemid) as hoccup "
        strSQL &= "  from lib_ciritemhold , lib_itemclass icls ,lib_item"
        strSQL &= "  where lib_ciritemhold.userid = :userid "
        strSQL &= "  and (lib_item.itemclassid = icls.itemclassid)"
        strSQL &= "  and (lib_item.itemid = lib_ciritemhold.itemid)"
        strSQL &= "  and (lib_ciritemhold.holdstatus in ('0','1','5'))"
        strSQL &= "  and (lib_ciritemhold.holdtype = 0 )"
        strSQL &= "  and (lib_item.itemclassid = :itemclassid )"
        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, OracleDbType.Varchar2, 100),
                                                                        New Database.SQLParam(":itemclassid", itemclassitd, OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        numhold = db.GetResult(strSQL, sqlparams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 17, 1) & vbNewLine & db.GetError)
            Return 0
        End If
        Return CInt(numhold)
    End Function

    ''' <summary>
    ''' Counts distinct titles, not holds, among title-level holds (holdtype 1) in the given class:
    ''' two holds on one bib and one hold on another give 2.
    ''' </summary>
    Public Function PatronBibHoldOccupied(Optional itemclassitd As String = "") As Integer
        Dim bibholdOccupied As String

        strSQL = " select count(nbib) from "                                              'จำนวน รายการ จากบรรณานุกรม ที่มีการใส่ items 
        strSQL &= " ( select lib_ciritemhold.bibid as nbib, count(lib_ciritemhold.bibid) as hoccup "
        strSQL &= "   from lib_ciritemhold , lib_itemclass icls ,lib_item"
        strSQL &= "   where lib_ciritemhold.userid =  :userid "
        strSQL &= "   and (lib_item.itemclassid = icls.itemclassid)"
        strSQL &= "   and (lib_item.itemid = lib_ciritemhold.itemid)"
        strSQL &= "   and (lib_ciritemhold.holdstatus in ('0','1','5'))"
        strSQL &= "   and (lib_ciritemhold.holdtype =1)"                                'holdtype: 0=ระบุ item ; 1=ระบุบรรณานุกรม
        strSQL &= "   and (lib_item.itemclassid = :itemclassid )"
        strSQL &= "  group by lib_ciritemhold.bibid) "

        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, OracleDbType.Varchar2, 100),
                                                                        New Database.SQLParam(":itemclassid", itemclassitd, OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        bibholdOccupied = db.GetResult(strSQL, sqlparams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 18, 1) & vbNewLine & db.GetError)
            Return 0
        End If
        Return CInt(bibholdOccupied)
    End Function

    ''' <summary>
    ''' Counts the patron's open loans in the given item class. When the "grpsumcir" parameter is
    ''' on, every class sharing that class's grpid counts. For example, with classes A and B in one
    ''' group, 2 loans of A and 1 of B give 3 for either class instead of 2 or 1.
    ''' </summary>
    Public Function PatronOccupied(Optional itemclassitd As String = "") As Integer
        Dim numOccup As String
        strSQL = "select count(lib_circulation.itemid) as moccup "
        strSQL &= "  from lib_circulation , lib_itemclass icls ,lib_item"
        strSQL &= "   where(lib_circulation.userid = :userid )"
        strSQL &= "   and (lib_item.itemclassid = icls.itemclassid)"
        strSQL &= "   and  (lib_item.itemid = lib_circulation.itemid)"
        strSQL &= "   and (lib_circulation.returndate is null)"
        If Parameters.getParamBool("grpsumcir") Then    '---จำนวนจำกัดการยืมตามชื่อกลุ่มทรัพยากร
            strSQL &= "   and (icls.grpid in  (select  grpid from lib_itemclass where itemclassid = :itemclassid )) "    'itemclass(grp) ชื่อตามหมวดทรัพยากร
        Else
            strSQL &= "  and (lib_item.itemclassid = :itemclassid )"
        End If
        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, OracleDbType.Varchar2, 100),
                                                                        New Database.SQLParam(":itemclassid", itemclassitd, OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        numOccup = db.GetResult(strSQL, sqlparams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 19, 1) & vbNewLine & db.GetError)
            Return 0
        End If
        Return CInt(numOccup)
    End Function

    Public Function IsItemInCirRenew(GetItemID As String) As Boolean
        strSQL = "  select count(*) as total  "
        strSQL &= " from lib_circulation"
        strSQL &= " where(userid= :userid )"
        strSQL &= " and(itemid= :item )"
        strSQL &= " and(returndate is null)"
        Dim nrows As String
        Dim db As New BelsaVik.Database.DbExecute
        Dim sqlparams() As BelsaVik.Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                              New Database.SQLParam(":item", GetItemID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}

        nrows = db.GetResult(strSQL, sqlparams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, Formid, 1) & vbNewLine & db.GetError)
            Return False
        Else
            If CInt(nrows) > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Records a block of the given type dated today by the server. The date is the first part of
    ''' the "yyyyMMdd hh24miss" result split on a space. The NOT EXISTS guard inserts at most one
    ''' row per user and block type, so repeated CheckBlock runs keep the first block date. The
    ''' guard uses its own placeholder names, each bound to the same values.
    ''' </summary>
    Public Sub PatronBlock(type As Integer)
        Dim date_own() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        strSQL = " insert into lib_ptblock ( userid, blockid ,blockdate)"
        strSQL &= " select  :userid, :blockid, :blockdate from dual"
        strSQL &= " where not exists(select 1 from lib_ptblock where userid = :userid1 and blockid = :blockid1)"
        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                        New Database.SQLParam(":blockid", type.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                        New Database.SQLParam(":blockdate", date_own(0), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                        New Database.SQLParam(":userid1", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                        New Database.SQLParam(":blockid1", type.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}

        Dim db As New Database.DbExecute
        db.Execute(strSQL, sqlparams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 21, 1) & vbNewLine & db.GetError)
        End If
    End Sub

    ''' <summary>
    ''' Removes every lib_ptblock row of one type for the patron; errors are shown with step 22.
    ''' </summary>
    Public Sub DeletePatronBlock(type As Integer)
        strSQL = " delete from lib_ptblock "
        strSQL &= " where userid = :userid and blockid =  :type "
        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                                                        New Database.SQLParam(":type", type.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        db.Execute(strSQL, sqlparams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 22, 1) & vbNewLine & db.GetError)
        End If
    End Sub

    ''' <summary>
    ''' Adds one hard-block row describing a non-active status; status "1" adds nothing. dtHardBlock
    ''' must already exist, which CheckBlock ensures, and the row fills only the Blocktype column.
    ''' </summary>
    Public Sub ShowBlockeforBor()
        If Patronstatus = "1" Then
            Exit Sub
        ElseIf Patronstatus = "2" Then
            dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, "หมดอายุการเป็นสมาชิกห้องสมุด", {"", "", ""})})
        ElseIf Patronstatus = "3" Then '---ข้อมูลสมาชิกไม่สมบูรณ์
            dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, "ข้อมูลสมาชิกไม่สมบูรณ์", {"", "", ""})})
        Else
            dtHardBlock.Rows.Add(New Object() {BelsaVik.MessageLanguage.getMessage(Me.GetType, "สถานะของสมาชิกไม่ถูกต้อง", {"", "", ""})})
        End If
    End Sub

    ''' <summary>
    ''' Both tables share nine string columns, Blocktype through duetime, and are replaced with new
    ''' empty tables at the start of every CheckBlock.
    ''' </summary>
    Public dtHardBlock As DataTable
    Public dtSoftBlock As DataTable

    Private Sub preparedtHardBlock()
        dtHardBlock = New DataTable
        dtHardBlock.Columns.Add("Blocktype", GetType(String))
        dtHardBlock.Columns.Add("itemid", GetType(String))
        dtHardBlock.Columns.Add("barcode", GetType(String))
        dtHardBlock.Columns.Add("title", GetType(String))
        dtHardBlock.Columns.Add("itemclassname", GetType(String))
        dtHardBlock.Columns.Add("checkoutdate", GetType(String))
        dtHardBlock.Columns.Add("checkouttime", GetType(String))
        dtHardBlock.Columns.Add("duedate", GetType(String))
        dtHardBlock.Columns.Add("duetime", GetType(String))

        dtSoftBlock = New DataTable
        dtSoftBlock.Columns.Add("Blocktype", GetType(String))
        dtSoftBlock.Columns.Add("itemid", GetType(String))
        dtSoftBlock.Columns.Add("barcode", GetType(String))
        dtSoftBlock.Columns.Add("title", GetType(String))
        dtSoftBlock.Columns.Add("itemclassname", GetType(String))
        dtSoftBlock.Columns.Add("checkoutdate", GetType(String))
        dtSoftBlock.Columns.Add("checkouttime", GetType(String))
        dtSoftBlock.Columns.Add("duedate", GetType(String))
        dtSoftBlock.Columns.Add("duetime", GetType(String))
    End Sub

    ''' <summary>
    ''' Lists the patron's delivery requests in statuses '0' and '1' with item, location, title and
    ''' name details, newest request first; on error it returns the GetRows result after showing
    ''' step 23.
    ''' </summary>
    Friend Function DDRequest() As DataTable
        strSQL = " select u.barcode as usercode,  "
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " nvl(f.prefixabbnameeng,f.prefixabbnamethai) ||' ' || nvl(  m.fnameeng , m.fnamethai) || ' ' || nvl(m.lnameeng , m.lnamethai) as Patronname, "
        Else
            strSQL &= " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl( m.fnamethai, m.fnameeng) || ' ' || nvl( m.lnamethai, m.lnameeng) as Patronname, "
        End If
        strSQL &= " i.barcode,  b.title,"
        strSQL &= " ic.itemclassname,  l.ddlocationname , cl.collectionname, c.*"
        strSQL &= " from lib_ddrequest c "
        strSQL &= " left join lib_item i on i.itemid = c.itemid "
        strSQL &= " left join lib_ddlocation l on l.ddlocationid = c.ddlocationid"
        strSQL &= " left join lib_ptuser u on c.userid = u.userid"
        strSQL &= " left join lib_ptmember m on u.memberid = m.memberid"
        strSQL &= " left join lib_prefix f on m.prefixid = f.prefixid"
        strSQL &= " left join lib_bibinfo b on i.bibid = b.bibid"
        strSQL &= " left join lib_itemclass ic on ic.itemclassid  = i.itemclassid"
        strSQL &= " left join lib_collection cl on i.collectionid = cl.collectionid "
        strSQL &= " where ddreqstatus in ('0','1')"
        strSQL &= " and c.userid = :userid "
        strSQL &= " order by c.ddreqdate desc,  c.ddreqtime desc "

        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, sqlparams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 23, 1) & vbCrLf & db.GetError)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Complement of DDRequest: every status outside '0' and '1', ordered by processing date and
    ''' time, latest first.
    ''' </summary>
    Friend Function DDRequestHistory() As DataTable
        strSQL = " select  u.barcode as usercode,"
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL &= " nvl(f.prefixabbnameeng,f.prefixabbnamethai) ||' ' || nvl(  m.fnameeng , m.fnamethai) || ' ' || nvl(m.lnameeng , m.lnamethai) as patronname, "
        Else
            strSQL &= " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl( m.fnamethai, m.fnameeng) || ' ' || nvl( m.lnamethai, m.lnameeng) as patronname, "
        End If
        strSQL &= " i.barcode, b.title, ic.itemclassname,l.ddlocationname, cl.collectionname ,c.* from lib_ddrequest c "
        strSQL &= " left join lib_item i on i.itemid  = c.itemid "
        strSQL &= " left join lib_ddlocation l on l.ddlocationid = c.ddlocationid "
        strSQL &= " left join lib_ptuser u on c.userid = u.userid "
        strSQL &= " left join lib_ptmember m on u.memberid = m.memberid "
        strSQL &= " left join lib_prefix f on m.prefixid = f.prefixid "
        strSQL &= " left join lib_bibinfo b on i.bibid = b.bibid "
        strSQL &= " left join lib_itemclass ic on ic.itemclassid = i.itemclassid "
        strSQL &= " left join lib_collection cl on i.collectionid = cl.collectionid "
        strSQL &= " where ddreqstatus not in ('0','1') "
        strSQL &= " and c.userid = :userid "
        strSQL &= " order by c.processdate desc,  c.processtime desc"

        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, sqlparams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 24, 1) & vbCrLf & db.GetError)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Counts requests in statuses '0', '1' and '5', so it can differ from the number of rows
    ''' DDRequest lists. It returns 0 after showing the error when the query fails.
    ''' </summary>
    Public Function DDRequestCount() As Integer
        strSQL = " select  count(*) as count from (select c.* from lib_ddrequest c "
        strSQL &= "     left join lib_item i on i.itemid  = c.itemid "
        strSQL &= "     left join lib_ddlocation l on l.ddlocationid = c.ddlocationid "
        strSQL &= "     left join lib_ptuser u on c.userid = u.userid "
        strSQL &= "     left join lib_ptmember m on u.memberid = m.memberid "
        strSQL &= "     left join lib_prefix f on m.prefixid = f.prefixid "
        strSQL &= "     left join lib_bibinfo b on i.bibid = b.bibid "
        strSQL &= "     left join lib_itemclass ic on ic.itemclassid = i.itemclassid "
        strSQL &= " where ddreqstatus in ('0','1','5') "
        strSQL &= " and c.userid = :userid "
        strSQL &= " order by c.ddreqdate desc,  c.ddreqtime desc ) "

        Dim sqlparams() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim ncount As String = db.GetResult(strSQL, sqlparams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 25, 1) & vbCrLf & db.GetError)
        Else
            Return CInt(ncount)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Lists open loans (cirflag '0' or '5') that are already past due, measured in the database.
    ''' t1 is the current server timestamp and t2 is midnight of duedate, both read with the same
    ''' calendar setting. diff is whole days for periodtype 0, or days × 24 + hours for periodtype
    ''' 1, so 1 day 5 hours gives 29. Only rows with diff &gt; 0 are kept; any other periodtype
    ''' yields NULL and is dropped.
    ''' </summary>
    Public Function OverdueItem() As DataTable
        strSQL = " select v.cirid,v.userid,v.checkoutdate,v.checkouttime,"
        strSQL &= " v.duedate,v.duetime,v.renew,v.cirflag,v.periodtype,"
        strSQL &= "   lib_item.itemid,lib_item.callno,lib_item.barcode,"
        strSQL &= "   lib_item.bibid,lib_item.itemstatusid,lib_item.locationid,lib_item.itemclassid,lib_item.copy,lib_item.unit,"
        strSQL &= "   lib_itemclass.itemclassname, collectionname "
        strSQL &= "    from ( with overdue as ("
        strSQL &= "   select lib_circulation.*,"
        ' Converting systimestamp to text and back with the calendar option puts t1 in the same
        ' calendar as the t2 built from duedate, so the subtraction compares like with like.
        strSQL &= "   TO_TIMESTAMP(to_char(systimestamp,'YYYY-MM-DD HH24:MI:SS', 'NLS_CALENDAR=''THAI BUDDHA'''),'YYYY-MM-DD HH24:MI:SS', 'NLS_CALENDAR=''THAI BUDDHA''') t1,"
        ' The stored due time is ignored here, so an hour-period loan already counts as overdue
        ' from the first hour of its due date; CheckBlock re-measures with the real due time.
        strSQL &= "   TO_TIMESTAMP(duedate || ' 000000','YYYYMMDD HH24:MI:SS', 'NLS_CALENDAR=''THAI BUDDHA''') t2"
        strSQL &= "   from lib_circulation "
        strSQL &= "   where(lib_circulation.userid    = :userid )"
        strSQL &= "   and(lib_circulation.returndate is null)"
        strSQL &= "   and(lib_circulation.cirflag    in ('0','5'))        )"
        strSQL &= "   select overdue.*, t1-t2 diffinterval ,extract( day from t1-t2 ) days,extract( hour from t1-t2 ) hours,"
        strSQL &= "   case periodtype when 0 then extract( day from t1-t2 ) when 1 then (extract( day from t1-t2 ) * 24)+ extract( hour from t1-t2 ) end as diff"
        strSQL &= "   from overdue )v "

        strSQL &= "   left join lib_item on v.itemid      =lib_item.itemid"
        strSQL &= "   left join lib_itemclass on lib_item.itemclassid   =lib_itemclass.itemclassid"
        strSQL &= "   left join lib_collection on lib_item.collectionid       =lib_collection.collectionid"
        strSQL &= "   left join (select bibid ,title,NVL(lang,'-') AS lang from lib_bibinfo) b on lib_item.bibid = b.bibid"
        strSQL &= "   where v.diff > 0"

        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim tbCurrent As DataTable = db.GetRows(strSQL, sqlParam)
        If IsNothing(tbCurrent) Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 26, 1) & vbNewLine & db.GetError)
            End If
        End If
        Return tbCurrent
    End Function

    ''' <summary>
    ''' Counts returned loans with the same filter as CheckoutHistory without paging, so it gives
    ''' the total a pager needs; it returns 0 after showing step 27 on error.
    ''' </summary>
    Public Function CheckoutHistoryCount() As Integer
        strSQL = " select count(*) "
        strSQL &= "  from lib_circulation "
        strSQL &= "  where (userid    = :userid )"
        strSQL &= "  and (returndate is not null)"
        Dim sqlParam() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":userid", PatronID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}
        Dim db As New BelsaVik.Database.DbExecute
        Dim nrows As Integer = db.ExecuteScalar(strSQL, sqlParam)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 27, 1) & vbNewLine & db.GetError)
            Return 0
        Else
            Return nrows
        End If
    End Function
End Class
