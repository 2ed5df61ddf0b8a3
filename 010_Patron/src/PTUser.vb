' Loads, searches and changes library patron accounts stored in LIB_PTUSER, on top of the member
' data that the PTMember base holds. Shared functions answer single lookups: user id from barcode,
' member id, duplicate username or email, the next free id, and a display name. The Userid
' constructor calls getUserData, which fills the public fields and then the lock cause, group id
' and last action. Renew, Delete, Recovery and the lock methods each write their change and a
' LIB_PTUSERHISTORY row in one transaction, and roll both back on failure. Most instance methods
' build SQL in the private StrSQL field, so a nested call overwrites its caller's text.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
''' <summary>
''' Extends PTMember. Memberid and getmember come from the base class, and getUserData and
''' GetInsertUserSQL rely on them.
''' </summary>
Public Class PTUser
    Inherits PTMember
    Const FormID As Integer = 25

    ''' <summary>
    ''' Reads nothing from the database. The caller fills the fields before asking GetInsertUserSQL
    ''' for the insert.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Userid has to be set before getUserData runs, because that method queries by it. If no row
    ''' matches, the other fields keep their defaults.
    ''' </summary>
    Sub New(ByVal _userid As String)
        Userid = _userid
        Call getUserData()
    End Sub

#Region " public Property"

    ''' <summary>
    ''' Every instance query and write is keyed on this field. getUserData overwrites it with the
    ''' value stored in the row.
    ''' </summary>
    Public Userid As String
    Public Username As String
    Public Password As String
    Public SIP2Pwd As String
    Public UserStartDate As String
    Public UserExpireDate As String
    ''' <summary>
    ''' Renew writes 1 or 2, Delete writes 4 and Recovery writes 1. SearchUser treats 1 as active,
    ''' and IsDuplicateEmail ignores rows with 4.
    ''' </summary>
    Public UserStatus As Integer
    Public UserMark As String
    Public OfficerMark As String
    Public Priority As Integer
    Public Barcode As String
    ''' <summary>
    ''' 1 after SaveLock and 0 after SaveUnLock. getUserData reads the lock cause only when the
    ''' value is 1.
    ''' </summary>
    Public Locked As Integer
    ''' <summary>
    ''' Starts empty and is filled only for a locked user, so an unlocked user keeps "".
    ''' </summary>
    Public Lockcause As String = ""
    Public PTTypeID As Integer
    ''' <summary>
    ''' Not a LIB_PTUSER column. getUserData derives it from PTTypeID through getPTGroupID.
    ''' </summary>
    Public PTGroupID As Integer
    Public LocationID As Integer

    Public historyActtype As PTACTType

    ''' <summary>
    ''' These four flags are copied as strings to and from their columns. This class does not
    ''' interpret them.
    ''' </summary>
    Public ADMINFLAG As String
    Public DASHBOARDFLAG As String
    Public LIBRARIANFLAG As String
    Public APPROVEFLAG As String

    ''' <summary>
    ''' Each value is written to LIB_PTUSERHISTORY.ptactionid as its integer text, so RENEW is
    ''' stored as "6". Existing history rows depend on these numbers. The lock methods write a
    ''' literal "2", which is the value of EDIT.
    ''' </summary>
    Enum PTACTType
        ADD = 1
        EDIT = 2
        DELETE = 4
        RECOVER = 5
        RENEW = 6
        SETEXPIRED = 7
        CHANGEUSERPWD = 9
        IMPORTUSER = 10
    End Enum

    Public UserEmail As String
    ''' <summary>
    ''' Looks up the userid for a barcode as a single value. The result of GetResult is returned
    ''' without checking GetError.
    ''' </summary>
    Public Shared Function getUserid(ByVal barcode As String) As String
        Dim strsql As String = "SELECT userid from LIB_PTUSER"
        strsql += " WHERE barcode = :barcode"

        Dim Db As New BelsaVik.Database.DbExecute
        Return Db.GetResult(strsql, {New BelsaVik.Database.SQLParam(":barcode", barcode)})
    End Function
    ''' <summary>
    ''' Returns the member id that links this user to LIB_PTMEMBER, the key that getName and the
    ''' searches join on.
    ''' </summary>
    Public Shared Function getMemberid(ByVal userid As String) As String
        Dim strsql As String = "SELECT memberid from LIB_PTUSER"
        strsql += " WHERE userid = :userid"

        Dim Db As New BelsaVik.Database.DbExecute
        Return Db.GetResult(strsql, {New BelsaVik.Database.SQLParam(":userid", userid)})
    End Function
    ''' <summary>
    ''' Returns the Barcode column for a userid, the reverse of getUserid.
    ''' </summary>
    Public Shared Function getUsercode(ByVal userid As String) As String
        Dim strsql As String = "SELECT Barcode from LIB_PTUSER"
        strsql += " WHERE userid = :userid"

        Dim Db As New BelsaVik.Database.DbExecute
        Return Db.GetResult(strsql, {New BelsaVik.Database.SQLParam(":userid", userid)})
    End Function

    ''' <summary>
    ''' Returns one more than the highest userid, skipping ids that start with 99999 so that range
    ''' does not raise the counter. A maximum of "1041" gives "1042", and an empty table gives "1".
    ''' After a query error newId stays 0, so "0" is returned. CInt throws if the maximum is not
    ''' numeric or does not fit in an Integer.
    ''' </summary>
    Public Shared Function GenUserid() As String
        Dim newId As Integer = 0
        Dim strSQL As String = "select max(UserID) from lib_ptUser where userid not like '99999%'"
        Dim db As New BelsaVik.Database.DbExecute
        Dim rtn As String = db.GetResult(strSQL)
        If (db.GetError = "") Then
            If (rtn <> "") Then
                newId = CInt(rtn) + 1
            Else
                newId = 1
            End If
        Else
            MessageBox.Show("")
        End If
        Return newId.ToString
    End Function

    ''' <summary>
    ''' Follows user to patron type to group and returns the group id, status and name. The name
    ''' comes from ptgnameeng when SysCulture is "en", otherwise from ptgnamethai. Both are aliased
    ''' ptgname, so callers always read the same column.
    ''' </summary>
    Shared Function GetUserPatronGroup(ByVal Userid As String) As DataTable
        Dim strsql As String = ""
        strsql = "select g.ptgid ,g.PTGSTATUS, "
        If (BelsaVik.LocalSettings.Default.SysCulture.ToString = "en") Then
            strsql += " g.ptgnameeng as ptgname "
        Else
            strsql += " g.ptgnamethai as ptgname "
        End If
        strsql += " from lib_ptuser u,lib_pttype t, lib_ptgroup g "
        strsql &= " where u.userid = :userid"
        strsql += " and u.PTTYPEID = t.pttypeid"
        strsql += " and t.ptgid = g.ptgid"

        Dim db As New BelsaVik.Database.DbExecute
        Return db.GetRows(strsql, {New BelsaVik.Database.SQLParam(":userid", Userid)})
    End Function
    ''' <summary>
    ''' Returns the userid of another user whose username matches ignoring case, or "" when none
    ''' matches or the query fails. Both sides are upper-cased, so "Ann" matches a stored "ANN".
    ''' Pass "" as userid for a new user. Pass the edited user's own id so that user's row is not
    ''' counted as a duplicate.
    ''' </summary>
    Shared Function IsDuplicateUsername(ByVal username As String, ByVal userid As String) As String
        Dim hasError As Boolean = False
        Dim rtn = ""
        Dim param As New List(Of BelsaVik.Database.SQLParam)
        Try
            Dim strSql As String = "select userid from lib_ptuser "
            strSql &= " where upper(username) = :username "
            param.Add(New BelsaVik.Database.SQLParam(":username", username.ToUpper))
            If (userid <> "") Then
                strSql &= " and userid <> :userid "
                param.Add(New BelsaVik.Database.SQLParam(":userid", userid))
            End If

            Dim db As New BelsaVik.Database.DbExecute
            rtn = db.GetResult(strSql, param.ToArray)
            If (db.GetError <> "") Then
                hasError = True
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 21, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' An exception leaves rtn as "", so after the message the caller sees the same result
            ' as "no duplicate".
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 21, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return rtn
    End Function
    ''' <summary>
    ''' Uses the same matching rules as IsDuplicateUsername, applied to email. Rows with userstatus
    ''' 4, which Delete sets, are excluded, so a deleted user's email can be used again.
    ''' </summary>
    Shared Function IsDuplicateEmail(ByVal email As String, ByVal userid As String) As String
        Dim hasError As Boolean = False
        Dim rtn = ""
        Dim param As New List(Of BelsaVik.Database.SQLParam)
        Try
            Dim strSql As String = "select userid from lib_ptuser "
            strSql &= " where upper(email) = :email "
            param.Add(New BelsaVik.Database.SQLParam(":email", email.ToUpper))
            If (userid <> "") Then
                strSql &= " and userid <> :userid "
                param.Add(New BelsaVik.Database.SQLParam(":userid", userid))
            End If
            ' Added after the optional userid filter. The order does not matter because every
            ' clause is joined with "and".
            strSql &= " and userstatus <> 4 "

            Dim db As New BelsaVik.Database.DbExecute
            rtn = db.GetResult(strSql, param.ToArray)
            If (db.GetError <> "") Then
                hasError = True
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 22, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 22, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return rtn
    End Function

#End Region

#Region "Method"


    ''' <summary>
    ''' Builds one display name in SQL. For "en" it joins the English prefix, first name and last
    ''' name with spaces, falling back to Thai through nvl. Otherwise it uses Thai first with an
    ''' English fallback and puts no space after the prefix. The prefix table is left-joined, and
    ''' Oracle treats a null in || as empty, so a member without a prefix still gets a name.
    ''' </summary>
    Shared Function getName(ByVal PatronID As String) As String
        Dim strSql As String = ""
        If (BelsaVik.LocalSettings.Default.SysCulture.ToString = "en") Then
            strSql = "select nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(m.lnameeng,m.lnamethai) "
        Else
            strSql = "select nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(m.fnamethai,m.fnameeng)  || ' ' || nvl(m.lnamethai,m.lnameeng) "
        End If
        strSql += " from lib_ptuser u join lib_ptmember m on u.memberid = m.memberid "
        strSql += " left join lib_prefix f on m.prefixid = f.prefixid "
        strSql += " where  u.userid = :userid "

        Dim param() As SQLParam = {New SQLParam(":userid", PatronID)}
        Dim Db As New DbExecute
        Dim rs As String = Db.GetResult(strSql, param)
        If Db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 0, 23, "1") & vbNewLine & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return rs
    End Function

    ''' <summary>
    ''' Sets a new start date, expiry date and status for Userid and logs a RENEW history row, all
    ''' in one transaction. The expiry and current dates are compared as strings, so both must use
    ''' the same sortable layout for the comparison to follow time order.
    ''' </summary>
    Public Function Renew(ByVal expiredate As String, ByVal datenow As String) As Boolean
        Dim rtn As Boolean = False

        ' Server time comes back as one "date time" string and is split on the space. Element 0 is
        ' the date and element 1 the time, both used for the history row.
        Dim dtserver As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim status As String
        ' An expiry that is already earlier than datenow gives status "2". An empty or later
        ' expiry gives "1". The same value goes into both userstatus and status.
        If expiredate <> "" And datenow > expiredate Then
            status = "2"
        Else
            status = "1"
        End If
        Dim Db As New DbExecute
        Using Conn As OracleConnection = Nothing
            ' If the connection does not open, nothing is written and False is returned without a
            ' message.
            If Db.OpenConn(Conn) Then
                Dim cmt As OracleCommand = Db.Conn.CreateCommand()
                ' The update and the history insert share this transaction. A failure in either
                ' rolls back both, so the user row never changes without its history entry.
                Dim trans As OracleTransaction = Db.Conn.BeginTransaction()
                cmt.Transaction = trans
                Try
                    StrSQL = "update lib_ptuser"
                    StrSQL &= " set startdate = :startdate,"
                    StrSQL &= " userstatus = :userstatus,"
                    StrSQL &= " status = :status,"
                    StrSQL &= " expiredate = :expiredate"
                    StrSQL &= " where (userid = :userid)"

                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":startdate", datenow)
                    cmt.Parameters.Add(":userstatus", status)
                    cmt.Parameters.Add(":status", status)
                    cmt.Parameters.Add(":expiredate", expiredate)
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()

                    StrSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                    StrSQL &= " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":actdate", dtserver(0))
                    cmt.Parameters.Add(":acttime", dtserver(1))
                    cmt.Parameters.Add(":officerid", PtMod.OfficerID)
                    cmt.Parameters.Add(":ptactionid", CInt(PTACTType.RENEW).ToString)
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()

                    trans.Commit()
                    rtn = True
                Catch ex As Exception
                    trans.Rollback()
                    rtn = False
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' Runs after either commit or rollback, so the connection is closed on every
                    ' path that opened it.
                    Db.CloseConn(Conn)
                End Try
            End If
        End Using
        Return rtn
    End Function

    ''' <summary>
    ''' A soft delete: the row stays and only userstatus becomes 4, logged as DELETE in the same
    ''' transaction. Recovery reverses it. This method does not run the AbletoDelete checks itself,
    ''' so open loans, unpaid fines or lost reports have to be checked before calling it.
    ''' </summary>
    Public Function Delete() As Boolean

        ''''delete the patron
        Dim rtn As Boolean = True
        Dim strSql As String = ""

        Dim dtserver As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim Db As New DbExecute
        Using Conn As OracleConnection = Nothing
            If Db.OpenConn(Conn) Then
                Dim cmt As OracleCommand = Db.Conn.CreateCommand()
                Dim trans As OracleTransaction = Db.Conn.BeginTransaction()
                cmt.Transaction = trans
                Try
                    strSql = "update lib_ptuser set userstatus = :userstatus"
                    strSql &= " where userid= :userid"
                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":userstatus", "4")
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = strSql
                    cmt.ExecuteNonQuery()

                    strSql = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                    strSql &= " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":actdate", dtserver(0))
                    cmt.Parameters.Add(":acttime", dtserver(1))
                    cmt.Parameters.Add(":officerid", PtMod.OfficerID)
                    cmt.Parameters.Add(":ptactionid", CInt(PTACTType.DELETE).ToString)
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = strSql
                    cmt.ExecuteNonQuery()

                    trans.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    trans.Rollback()
                    rtn = False
                Finally
                    Db.CloseConn(Conn)
                End Try
            Else
                ' A connection failure shows step 2 of the code, which separates it from a failed
                ' statement (step 1). The result is False.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "2") & vbNewLine & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                rtn = False
            End If
        End Using
        Return rtn
    End Function

    ''' <summary>
    ''' Reverses Delete by setting both userstatus and status to 1 and logging RECOVER, in one
    ''' transaction. It always sets 1, whatever status the user had before deletion.
    ''' </summary>
    Public Function Recovery() As Boolean
        Dim rtn As Boolean = True
        Dim strSql As String = ""

        Dim dtserver As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim Db As New DbExecute
        Using Conn As OracleConnection = Nothing
            If Db.OpenConn(Conn) Then
                Dim cmt As OracleCommand = Db.Conn.CreateCommand()
                Dim trans As OracleTransaction = Db.Conn.BeginTransaction()
                cmt.Transaction = trans
                Try

                    ' status too: a card deleted by a status change (Update) has status 4 as well.
                    strSql = "update lib_ptuser set userstatus = :userstatus, status = :status"
                    strSql &= " where userid= :userid"
                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":userstatus", "1")
                    cmt.Parameters.Add(":status", "1")
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = strSql
                    cmt.ExecuteNonQuery()

                    strSql = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                    strSql &= " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":actdate", dtserver(0))
                    cmt.Parameters.Add(":acttime", dtserver(1))
                    cmt.Parameters.Add(":officerid", PtMod.OfficerID)
                    cmt.Parameters.Add(":ptactionid", CInt(PTACTType.RECOVER).ToString)
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = strSql
                    cmt.ExecuteNonQuery()

                    trans.Commit()
                Catch ex As Exception
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    rtn = False
                Finally
                    Db.CloseConn(Conn)
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "2") & vbNewLine & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                rtn = False
            End If
        End Using
        Return rtn
    End Function
    ''' <summary>
    ''' Returns patrons matching one search key. Each row has barcode (selected twice, the second
    ''' time as ucode), userid, names, the Thai type name, the group id and a division column. The
    ''' inner query does all joins and filtering, and the outer select only reshapes its columns.
    ''' </summary>
    Public Function SearchUser(ByVal OnlyActiveuser As Boolean, ByVal Key As Integer, ByVal val1 As String, Optional ByVal val2 As String = "") As DataTable
        Dim s As New DataTable
        Try
            Dim param As New List(Of SQLParam)
            StrSQL = " Select barcode, barcode as ucode,   userid,  prefixabbnamethai ,  fnamethai,  lnamethai, fnameeng,  lnameeng , pttypenamethai As type,ptgid"
            ' Chooses the division by group: ptgid 1 shows the agency name, 2 the faculty name,
            ' and any other value an empty string.
            StrSQL &= " , case ptgid when 1 then agenciesname when 2 then facultyname when 3 then '' else '' end as division  from ("


            StrSQL &= " Select  u.barcode,u.userid, f.prefixabbnamethai , m.fnamethai, m.lnamethai, m.fnameeng, m.lnameeng "
            StrSQL &= " ,t.pttypenamethai,t.pttypenameeng,ptgid,"
            StrSQL &= "  fc.facultynamethai facultyname,  ag.agenciesname"

            ' Every table after LIB_PTUSER is left-joined, so a user with no member, student or
            ' employee row still appears, with nulls in those columns.
            StrSQL &= " FROM lib_ptuser u left join lib_ptmember m On u.memberid = m.memberid"
            StrSQL &= " left join   lib_pttype t On  u.pttypeid   =t.pttypeid"

            StrSQL &= " LEFT JOIN lib_prefix f On m.prefixid    = f.prefixid"

            StrSQL &= " left join lib_ptstudent s On u.userid = s.userid"
            StrSQL &= " left join lib_ptprogram pg On s.programid = pg.programid"
            StrSQL &= " left join lib_ptfaculty fc On pg.facultyid = fc.facultyid"

            ''employee
            StrSQL &= " left join lib_ptemployee em On em.userid= u.userid "
            ' Recursive WITH over LIB_PTAGENCIES. Root rows (parentid 0) carry their own name, and
            ' each child copies the name its parent carries. So every agency id maps to its
            ' top-level agency's name: agency 12 under 5 under root 1 shows the name of 1.
            StrSQL &= " left join  (With t1(agenciesid, agenciesname) As ("
            StrSQL &= "          Select agenciesid,TO_CHAR(namethai) As agenciesname"
            StrSQL &= "          FROM   lib_ptagencies WHERE  parentid =0"
            StrSQL &= "          UNION ALL"
            StrSQL &= "          Select t2.agenciesid,t1.agenciesname As agenciesname"
            StrSQL &= "          FROM   lib_ptagencies t2, t1"
            StrSQL &= "          WHERE  t2.parentid = t1.agenciesid)"
            StrSQL &= "          Select agenciesid,agenciesname"
            StrSQL &= "          FROM t1 )ag On em.agenciesid = ag.agenciesid"
            ' GetSearhCondition adds its bind values to param. It returns "" for a Key it does not
            ' handle, which leaves nothing after "where". Callers must pass a handled key and, for
            ' Name, at least one non-empty value.
            StrSQL &= " where " & GetSearhCondition(Key, val1, val2, param)

            ' Appended inside the inner query, so inactive users are filtered out before the outer
            ' select.
            If OnlyActiveuser = True Then
                StrSQL &= " And u.userstatus = 1 "
            End If
            StrSQL &= ")"

            Dim db As DbExecute = New DbExecute
            s = db.GetRows(StrSQL, param.ToArray)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' If an exception is caught before GetRows returns, s is still the empty DataTable created
        ' at the start.
        Return s
    End Function
    ''' <summary>
    ''' Lists officers whose member record matches the search key. LIB_PTUSER is left-joined so a
    ''' barcode condition on u.barcode can apply. Distinct collapses the repeated rows a member with
    ''' several users would produce. The condition follows "And", so the Key precondition from
    ''' SearchUser applies here too.
    ''' </summary>
    Public Function SearchOfficer(ByVal Key As Integer, ByVal val1 As String, Optional ByVal val2 As String = "") As DataTable
        Dim s As New DataTable
        Try
            Dim param As New List(Of SQLParam)
            StrSQL = " Select distinct o.officerid,o.username, f.prefixabbnamethai , m.fnamethai, m.lnamethai, m.fnameeng, m.lnameeng "
            StrSQL &= " FROM lib_ptofficer o ,  lib_ptmember m left join lib_ptuser u On m.memberid = u.memberid "
            StrSQL &= " left join lib_prefix f On m.prefixid = f.prefixid "
            StrSQL &= " WHERE o.memberid = m.memberid "
            StrSQL &= " And " & GetSearhCondition(Key, val1, val2, param)
            Dim db As DbExecute = New DbExecute
            s = db.GetRows(StrSQL, param.ToArray)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 5, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 5, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return s
    End Function
    ''' <summary>
    ''' Keys accepted by GetSearhCondition. Barcode and FnameThai both equal 3, so Key 3 reaches the
    ''' Barcode case.
    ''' </summary>
    Private Enum searchType
        IdenID = 1
        Name = 2
        Barcode = 3
        FnameThai = 3
        LnameThai = 4
        FnameEng = 5
        LnameEng = 6
    End Enum
    ''' <summary>
    ''' Returns the WHERE fragment for one key and appends the matching bind values to the caller's
    ''' list. IdenID is an exact match. The other keys do case-insensitive substring matches: val1
    ''' "som" becomes UPPER(col) like UPPER('%' || :val1 || '%') and matches any value containing
    ''' SOM in any case.
    ''' </summary>
    Private Function GetSearhCondition(ByVal Key As Integer, ByVal val1 As String, ByVal val2 As String, ByVal param As List(Of SQLParam)) As String
        Dim Condition As String = ""
        Select Case Key

            Case searchType.IdenID
                Condition = " m.idenid     = :val1"
                param.Add(New SQLParam(":val1", val1))
            Case searchType.Barcode
                Condition = " UPPER(u.barcode) like UPPER('%' || :val1 || '%')"
                param.Add(New SQLParam(":val1", val1))
            Case searchType.LnameThai
                Condition = " UPPER(m.lnamethai) like UPPER('%' || :val1 || '%')"
                param.Add(New SQLParam(":val1", val1))
            Case searchType.FnameEng
                Condition = " UPPER(m.fnameeng) like UPPER('%' || :val1 || '%')"
                param.Add(New SQLParam(":val1", val1))
            Case searchType.LnameEng
                Condition = " UPPER(m.lnameeng) like UPPER('%' || :val1 || '%')"
                param.Add(New SQLParam(":val1", val1))
            ' val1 filters Thai first names and val2 Thai last names. Only val1 filters first
            ' names, only val2 filters last names, and both together filter both. The third If
            ' replaces the earlier fragments when both are set. Each bind is added only when its
            ' placeholder is in the text.
            Case searchType.Name
                If val1 <> "" Then Condition = " UPPER(m.fnamethai) like UPPER('%' || :val1 || '%')"
                If val2 <> "" Then Condition = " UPPER(m.lnamethai) like UPPER('%' || :val2 || '%')"
                If val1 <> "" And val2 <> "" Then Condition = " UPPER(m.fnamethai) like UPPER('%' || :val1 || '%') and  UPPER(m.lnamethai) like UPPER('%' || :val2 || '%')"
                If val1 <> "" Then param.Add(New SQLParam(":val1", val1))
                If val2 <> "" Then param.Add(New SQLParam(":val2", val2))
        End Select
        Return Condition
    End Function

    ''' <summary>
    ''' Loads the row for Userid into the public fields and then runs the lookups that depend on
    ''' them. Integer fields are assigned straight from the row. A null in one of them throws, the
    ''' exception is caught below, and the fields after it stay unset.
    ''' </summary>
    Public Sub getUserData()
        Try
            StrSQL = "select * from  lib_ptuser"
            StrSQL &= " where userid = :userid"
            Dim Db As New DbExecute
            Dim rtn As DataTable = Db.GetRows(StrSQL, {New SQLParam(":userid", Userid)})
            If Db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 6, "1") & vbNewLine & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' With no row, Exit Sub keeps the fields' current values, which are the defaults
                ' for a new object.
                If rtn.Rows.Count = 0 Then Exit Sub
                With rtn.Rows(0)
                    ' Memberid is set first and getmember called right away, so the base data
                    ' loads for the member id of this same row.
                    Memberid = .Item("memberid").ToString
                    getmember()
                    Userid = .Item("userid").ToString
                    Username = .Item("username").ToString
                    Password = .Item("password").ToString
                    SIP2Pwd = .Item("sip2pwd").ToString
                    UserStartDate = .Item("startdate").ToString
                    UserExpireDate = .Item("expiredate").ToString
                    UserStatus = .Item("userstatus")
                    UserMark = .Item("usermark").ToString
                    OfficerMark = .Item("officermark").ToString
                    Priority = .Item("priority")
                    Barcode = .Item("barcode").ToString
                    Locked = .Item("locked")
                    ' Locked has to be assigned before this check, because readLockcause runs only
                    ' for 1.
                    If Locked = 1 Then 'logical true
                        Lockcause = readLockcause()
                    End If
                    PTTypeID = .Item("pttypeid")
                    ' getPTGroupID filters on the PTTypeID field, not its argument, so PTTypeID
                    ' must be assigned on the line before.
                    PTGroupID = getPTGroupID(PTTypeID)
                    LocationID = .Item("locationid")
                    UserEmail = .Item("email").ToString

                    ADMINFLAG = .Item("adminflag").ToString
                    DASHBOARDFLAG = .Item("dashboardflag").ToString
                    LIBRARIANFLAG = .Item("librarianflag").ToString
                    APPROVEFLAG = .Item("approveflag").ToString

                    DDLocationID = .Item("ddlocationid").ToString
                    CurrentDeposit = .Item("currentdeposit").ToString
                    ' The two fields are passed ByRef, so patronlastaction writes them directly.
                    ' Its Boolean result is not used here.
                    patronlastaction(lastactdate, lastactivity)
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 6, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public DDLocationID As String
    Public CurrentDeposit As String
    Public lastactdate As String
    Public lastactivity As String
    Private StrSQL As String = ""
    ''' <summary>
    ''' Returns the cause of an open lock for Userid, meaning a row with no unlock date and no
    ''' unlock time, with newer locks sorted first. A query error gives "" without a message. An
    ''' exception shows a message and also gives "".
    ''' </summary>
    Private Function readLockcause() As String
        Dim cause As String = ""
        Try
            StrSQL = "select lockcause from lib_ptlock"
            StrSQL &= " where(userid = :userid)"
            StrSQL &= " and (unlockdate is null)"
            StrSQL &= " and (unlocktime is null)"
            StrSQL &= " order by lockdate desc,locktime desc"
            Dim Db As New DbExecute
            cause = Db.GetResult(StrSQL, {New SQLParam(":userid", Userid)})
            If Db.GetError <> "" Then
                cause = ""
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 7, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return cause
    End Function
    ''' <summary>
    ''' Finds the group of a patron type, requiring both the type and the group to have status '1'.
    ''' It reads the PTTypeID field rather than typeid. When that field is 0 the type filter is
    ''' dropped. An empty result gives 0, for example when the type's group has another status.
    ''' </summary>
    Private Function getPTGroupID(ByVal typeid As Integer) As Integer
        Dim ptgid As String = ""
        Try
            StrSQL = "select g.ptgid "
            StrSQL &= " from lib_pttype pt, lib_ptgroup g "
            StrSQL &= " where pt.ptgid = g.ptgid"
            StrSQL &= " and  g.ptgstatus = '1'"
            StrSQL &= " and  pt.pttypestatus = '1'"
            Dim db As New DbExecute
            ' With PTTypeID 0 the query runs without a type filter or a bind parameter.
            If PTTypeID <> 0 Then
                StrSQL &= " and pttypeid = :pttypeid"
                ptgid = db.GetResult(StrSQL, New SQLParam() {New SQLParam(":pttypeid", PTTypeID.ToString)})
            Else
                ptgid = db.GetResult(StrSQL)
            End If
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 8, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 8, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If ptgid = "" Then Return 0
        Return CInt(ptgid)
    End Function

    ''' <summary>
    ''' Reads the newest LIB_PTUSERHISTORY entry of Userid together with its action text. No history
    ''' gives two empty strings. A query error shows a message, returns False and leaves the ByRef
    ''' arguments unchanged.
    ''' </summary>
    Private Function patronlastaction(ByRef actdate As String, ByRef activity As String) As Boolean
        '''read user last action

        Try
            StrSQL = " select actdate, acttime, action from ( "
            StrSQL &= "select h.actdate, h.acttime, a.action from lib_ptuser u , lib_ptaction a , lib_ptuserhistory h "
            StrSQL &= " where u.userid = h.userid "
            StrSQL &= " and h.ptactionid = a.ptactid"
            StrSQL &= " and h.userid= :userid "
            StrSQL &= " order by actdate desc , acttime desc"
            ' rownum is applied outside the sorted subquery because Oracle numbers rows before the
            ' ORDER BY of the same query block. Putting it inside would return an arbitrary row
            ' instead of the newest.
            StrSQL &= " ) where rownum = 1"
            Dim param() = {New SQLParam(":userid", Userid)}
            Dim Db As New DbExecute
            Dim rtn As DataTable = Db.GetRows(StrSQL, param)
            If Db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 9, "1") & vbNewLine & Db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If rtn.Rows.Count = 0 Then
                actdate = ""
                activity = ""
            ElseIf rtn.Rows.Count > 0 Then
                ' The date and time columns are reformatted separately by the date helpers and
                ' joined with a space.
                actdate = BelsaVik.Dates.DateTime.to_ShortDate(rtn.Rows(0).Item("actdate").ToString) & " " & BelsaVik.Dates.DateTime.to_LongTime(rtn.Rows(0).Item("ActTime").ToString)
                activity = rtn.Rows(0).Item("ACTION").ToString
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 9, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' An exception also ends here, so True only means no query error was reported.
        Return True
    End Function

    ''' <summary>
    ''' Returns the latest lastactdate in LIB_CIRLASTACTION for this user, or "" after a query
    ''' error. This is the date getCirLastActionAct expects.
    ''' </summary>
    Public Function getCirLastActionDate() As String
        StrSQL = "select max(lastactdate) from lib_cirlastaction where(userid= :userid )"
        Dim param() = {
            New BelsaVik.Database.SQLParam(":userid", Userid)
        }
        Dim Db As New BelsaVik.Database.DbExecute
        Dim lastdate As String = Db.GetResult(StrSQL, param)
        If Db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 16, 1) & vbNewLine & Db.GetError)
            lastdate = ""
        End If
        Return lastdate
    End Function
    ''' <summary>
    ''' Returns the action names recorded for this user on the given date, with later times first in
    ''' the subquery. The left join keeps a row with a null name when an action id has no
    ''' LIB_CIRACTION entry.
    ''' </summary>
    Public Function getCirLastActionAct(ByVal Lastactdate As String) As DataTable
        StrSQL = "select ciractname from "
        StrSQL &= " (select ciractid from lib_cirlastaction where lastactdate = :lastactdate "
        StrSQL &= "  and userid = :userid  order by lastacttime desc )a"
        StrSQL &= " left join lib_ciraction c"
        StrSQL &= " on a.ciractid = c.ciractid"
        Dim param() = {
            New BelsaVik.Database.SQLParam(":lastactdate", Lastactdate),
            New BelsaVik.Database.SQLParam(":userid", Userid)
        }
        Dim Db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = Db.GetRows(StrSQL, param)
        If Db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 17, 1) & vbNewLine & Db.GetError)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Open loans: rows with no return date and cirflag 0 or 5. A message appears only when GetRows
    ''' returns Nothing and reports an error, so callers may receive Nothing.
    ''' </summary>
    Friend Function CheckoutCurrent() As DataTable
        StrSQL = " select * from lib_circulation where userid = :userid "
        StrSQL &= "and returndate is null and lib_circulation.cirflag  in ('0','5')"

        Dim param() = {
            New BelsaVik.Database.SQLParam(":userid", Userid)
        }
        Dim Db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = Db.GetRows(StrSQL, param)
        If dt Is Nothing Then
            If Db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 12, 1) & vbNewLine & Db.GetError)
            End If
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Unpaid fines: transactions with a positive amount and no invoice, on this user's loans whose
    ''' returntype is not 4. Returns Nothing in the same way as CheckoutCurrent.
    ''' </summary>
    Friend Function GetRfine() As DataTable
        Dim strSql As String = " select c.cirid, c.duedate,c.duetime, c.returndate, c.returntime,c.itemid as citemid "
        strSql &= "  ,f.fintransacid, f.totalmoney,f.transacnote from lib_cirtransac f, lib_circulation c "
        strSql &= "  where f.totalmoney > 0 "
        strSql &= "  and c.cirid = f.cirid "
        strSql &= "  and c.returntype <> 4 "
        strSql &= "  and c.userid = :userid"
        strSql &= "  and f.invoiceid is null "
        Dim db As New BelsaVik.Database.DbExecute
        Dim param() = {
            New BelsaVik.Database.SQLParam(":userid", Userid)
        }
        Dim dt As DataTable = db.GetRows(strSql, param)
        If dt Is Nothing Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", 0, 13, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Lost reports not yet closed on this user's loans. nvl turns a missing item fine or lost
    ''' price into 0.
    ''' </summary>
    Friend Function LostItem() As DataTable
        Dim dt As New DataTable
        StrSQL = " select c.cirid ,nvl(c.itemfine,0) lostfine , l.informofficer , l.informdate , l.informtime, l.lostid, "
        StrSQL &= " nvl(l.lostitemprice,0) as price"
        StrSQL &= " from lib_cirinformlost l "
        StrSQL &= " join lib_circulation c on l.cirid = c.cirid "
        StrSQL &= " join lib_ptuser u on c.userid = u.userid  "
        StrSQL &= " where  l.closedate is null "
        StrSQL &= " and u.userid = :userid"

        Dim param() = {
            New BelsaVik.Database.SQLParam(":userid", Userid)
        }
        Dim db As New BelsaVik.Database.DbExecute
        dt = db.GetRows(StrSQL, param)
        If dt Is Nothing Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 14, 1) & vbNewLine & db.GetError)
            End If
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Checks open loans, then unpaid fines, then open lost reports, and stops at the first check
    ''' that returns rows. It puts that check's message in Causemsg and returns False. Causemsg is
    ''' left unchanged when True is returned.
    ''' </summary>
    Public Function AbletoDelete(ByRef Causemsg As String) As Boolean
        Try


            ' If a check returns Nothing, .Rows throws and the Catch returns False with a message
            ' but no Causemsg.
            If CheckoutCurrent.Rows.Count > 0 Then
                Causemsg = "สมาชิกมีรายการยืม"
                Return False
            End If

            If GetRfine.Rows.Count > 0 Then
                Causemsg = "สมาชิกมีค่าปรับค้างจ่าย"
                Return False
            End If

            If LostItem.Rows.Count > 0 Then
                Causemsg = "สมาชิกมีรายการแจ้งหาย"
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 15, 1) & vbNewLine & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Only builds the insert. The caller executes it with the returned parameters, so every public
    ''' field, Memberid included, must be filled first. userstatus and status both receive
    ''' UserStatus, and numbers are passed as text. sip2pwd is not part of the insert.
    ''' </summary>
    Friend Function GetInsertUserSQL(ByRef param() As OracleParameter) As String
        Try
            StrSQL = " insert into lib_ptuser( userid, username, password,"
            StrSQL &= " startdate, expiredate, userstatus,status, usermark,"
            StrSQL &= " officermark, priority, barcode, locked, pttypeid,"
            StrSQL &= " memberid, locationid,  email, ddlocationid,"
            StrSQL &= " adminflag, dashboardflag , librarianflag, approveflag)"
            StrSQL &= " values( :userid, :username, :password,"
            StrSQL &= " :startdate, :expiredate, :userstatus, :status, :usermark,"
            StrSQL &= " :officermark, :priority, :barcode, :locked, :pttypeid,"
            StrSQL &= " :memberid, :locationid, :email, :ddlocationid,"
            StrSQL &= " :adminflag, :dashboardflag , :librarianflag, :approveflag)"

            ' Parameters are listed in the same order as the placeholders in the statement text.
            param = {
          New OracleParameter(":userid", Userid),
        New OracleParameter(":username", Username),
        New OracleParameter(":password", Password),
        New OracleParameter(":startdate", UserStartDate),
        New OracleParameter(":expiredate", UserExpireDate),
        New OracleParameter(":userstatus", UserStatus.ToString),
        New OracleParameter(":status", UserStatus.ToString),
        New OracleParameter(":usermark", UserMark),
        New OracleParameter(":officermark", OfficerMark),
        New OracleParameter(":priority", Priority.ToString),
        New OracleParameter(":barcode", Barcode),
        New OracleParameter(":locked", Locked.ToString),
        New OracleParameter(":pttypeid", PTTypeID.ToString),
        New OracleParameter(":memberid", Memberid),
        New OracleParameter(":locationid", LocationID.ToString),
         New OracleParameter(":email", UserEmail),
        New OracleParameter(":ddlocationid", DDLocationID),
            New OracleParameter(":adminflag", ADMINFLAG),
            New OracleParameter(":dashboardflag", DASHBOARDFLAG),
            New OracleParameter(":librarianflag", LIBRARIANFLAG),
            New OracleParameter(":approveflag", APPROVEFLAG)
    }
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 10, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return StrSQL
    End Function
    ''' <summary>
    ''' Builds the update keyed by Userid from the public fields. Password, sip2pwd and memberid are
    ''' not in the set list, so this statement never changes them. userstatus and status both
    ''' receive UserStatus.
    ''' </summary>
    Public Function GetUpdateUserSQL(ByRef param() As OracleParameter) As String
        Try
            StrSQL = "update lib_ptuser set "
            StrSQL &= " username = :username,"
            StrSQL &= " startdate = :startdate,"
            StrSQL &= " expiredate = :expiredate,"
            StrSQL &= " userstatus = :userstatus,"
            StrSQL &= " status = :status,"
            StrSQL &= " usermark = :usermark,"
            StrSQL &= " officermark = :officermark,"
            StrSQL &= " priority = :priority,"
            StrSQL &= " barcode = :barcode,"
            StrSQL &= " locked = :locked,"
            StrSQL &= " pttypeid = :pttypeid,"
            StrSQL &= " locationid = :locationid,"
            StrSQL &= " adminflag = :adminflag,"
            StrSQL &= " dashboardflag = :dashboardflag,"
            StrSQL &= " librarianflag = :librarianflag,"
            StrSQL &= " approveflag = :approveflag,"
            StrSQL &= " email = :email, "
            StrSQL &= " ddlocationid = :ddlocationid"
            StrSQL &= " where userid = :userid"

            param = {
            New OracleParameter(":username", Username),
            New OracleParameter(":startdate", UserStartDate),
                New OracleParameter(":expiredate", UserExpireDate),
                New OracleParameter(":userstatus", UserStatus.ToString),
                New OracleParameter(":status", UserStatus.ToString),
                New OracleParameter(":usermark", UserMark),
                New OracleParameter(":officermark", OfficerMark),
                New OracleParameter(":priority", Priority.ToString),
                New OracleParameter(":barcode", Barcode),
                New OracleParameter(":locked", Locked.ToString),
                New OracleParameter(":pttypeid", PTTypeID.ToString),
                New OracleParameter(":locationid", LocationID.ToString),
                    New OracleParameter(":adminflag", ADMINFLAG),
                    New OracleParameter(":dashboardflag", DASHBOARDFLAG),
                    New OracleParameter(":librarianflag", LIBRARIANFLAG),
                    New OracleParameter(":approveflag", APPROVEFLAG),
                    New OracleParameter(":email", UserEmail),
                New OracleParameter(":ddlocationid", DDLocationID),
                New OracleParameter(":userid", Userid)
                }
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 11, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return StrSQL
    End Function

    ''' <summary>
    ''' Locks the user in one transaction. It inserts a LIB_PTLOCK row with server date, time,
    ''' officer and cause, updates LIB_PTUSER.locked and logs history action "2". A connection
    ''' failure returns False without a message.
    ''' </summary>
    Friend Function SaveLock(ByVal cause As String) As Boolean
        Dim rtn As Boolean = True
        ' The date is fetched as dd/MM/yyyy, parsed with CDate under the current culture and
        ' reformatted. The time comes from a second server call.
        Dim date_today As String = CDate(BelsaVik.Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        Dim time_today As String = BelsaVik.Dates.DateTime.GetServerDateTime("HH24MISS", True)

        Dim Db As New DbExecute
        Using Conn As OracleConnection = Nothing
            If Db.OpenConn(Conn) Then
                Dim cmt As OracleCommand = Db.Conn.CreateCommand()
                Dim trans As OracleTransaction = Db.Conn.BeginTransaction()
                cmt.Transaction = trans
                Try
                    StrSQL = "insert into lib_ptlock(userid,lockdate,locktime,officeridlock,lockcause)"
                    StrSQL &= " values( :userid, :lockdate, :locktime, :officeridlock, :lockcause)"

                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.Parameters.Add(":lockdate", date_today)
                    cmt.Parameters.Add(":locktime", time_today)
                    cmt.Parameters.Add(":officeridlock", PtMod.OfficerID)
                    cmt.Parameters.Add(":lockcause", cause)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()

                    StrSQL = "update lib_ptuser"
                    StrSQL &= " set locked = :status"
                    StrSQL &= " where userid = :userid"

                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":locked", "1")
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()

                    StrSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                    StrSQL &= " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":actdate", date_today)
                    cmt.Parameters.Add(":acttime", time_today)
                    cmt.Parameters.Add(":officerid", PtMod.OfficerID)
                    cmt.Parameters.Add(":ptactionid", "2")
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()

                    trans.Commit()

                Catch ex As Exception
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 18, 0) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    rtn = False
                Finally
                    Db.CloseConn(Conn)
                End Try

            Else
                rtn = False
            End If
        End Using
        Return rtn
    End Function

    ''' <summary>
    ''' In one transaction, closes every lock row of the user that is still open by filling in the
    ''' unlocking officer, date and time. It then updates LIB_PTUSER.locked and logs action "2".
    ''' Several open locks are all closed. With none open, the first update changes nothing and the
    ''' rest still runs.
    ''' </summary>
    Friend Function SaveUnLock() As Boolean
        Dim rtn As Boolean = True
        Dim date_today As String = CDate(BelsaVik.Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        Dim time_today As String = BelsaVik.Dates.DateTime.GetServerDateTime("HH24MISS", True)

        Dim Db As New DbExecute
        Using Conn As OracleConnection = Nothing
            If Db.OpenConn(Conn) Then
                Dim cmt As OracleCommand = Db.Conn.CreateCommand()
                Dim trans As OracleTransaction = Db.Conn.BeginTransaction()
                cmt.Transaction = trans
                Try
                    StrSQL = "update lib_ptlock"
                    StrSQL &= " set officeridunlock = :officeridunlock,"
                    StrSQL &= " unlockdate = :unlockdate,"
                    StrSQL &= " unlocktime = :unlocktime"
                    StrSQL &= " where (userid = :userid)"
                    StrSQL &= " and (unlockdate is null)"
                    StrSQL &= " and (unlocktime is null)"

                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":officeridunlock", PtMod.OfficerID)
                    cmt.Parameters.Add(":unlockdate", date_today)
                    cmt.Parameters.Add(":unlocktime", time_today)
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()

                    StrSQL = "update lib_ptuser"
                    StrSQL &= " set locked = :status"
                    StrSQL &= " where userid = :userid"

                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":locked", "0")
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()

                    StrSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                    StrSQL &= " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":actdate", date_today)
                    cmt.Parameters.Add(":acttime", time_today)
                    cmt.Parameters.Add(":officerid", PtMod.OfficerID)
                    cmt.Parameters.Add(":ptactionid", "2")
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()

                    trans.Commit()

                Catch ex As Exception
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 19, 0) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    rtn = False
                Finally
                    Db.CloseConn(Conn)
                End Try

            Else
                rtn = False
            End If
        End Using
        Return rtn
    End Function

    ''' <summary>
    ''' Replaces the cause and the locking officer on the user's open lock rows, leaving their lock
    ''' dates and the locked flag as they are. It logs action "2" in the same transaction. With no
    ''' open lock the update matches nothing, but the history row is still written.
    ''' </summary>
    Friend Function UpdateLockcause(ByVal cause As String) As Boolean
        Dim rtn As Boolean = True
        Dim date_today As String = CDate(BelsaVik.Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        Dim time_today As String = BelsaVik.Dates.DateTime.GetServerDateTime("HH24MISS", True)

        Dim Db As New DbExecute
        Using Conn As OracleConnection = Nothing
            If Db.OpenConn(Conn) Then
                Dim cmt As OracleCommand = Db.Conn.CreateCommand()
                Dim trans As OracleTransaction = Db.Conn.BeginTransaction()
                cmt.Transaction = trans
                Try
                    StrSQL = "update lib_ptlock"
                    StrSQL &= " set officeridlock = :officeridlock,"
                    StrSQL &= " lockcause = :lockcause"
                    StrSQL &= " where (userid = :userid)"
                    StrSQL &= " and (unlockdate is null)"
                    StrSQL &= " and (unlocktime is null)"

                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":officeridlock", PtMod.OfficerID)
                    cmt.Parameters.Add(":lockcause", cause)
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()


                    ' The history insert shares the transaction with the lock update, so a failure
                    ' rolls back both. readLockcause then keeps returning the previous cause.
                    StrSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                    StrSQL &= " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                    cmt.Parameters.Clear()
                    cmt.Parameters.Add(":actdate", date_today)
                    cmt.Parameters.Add(":acttime", time_today)
                    cmt.Parameters.Add(":officerid", PtMod.OfficerID)
                    cmt.Parameters.Add(":ptactionid", "2")
                    cmt.Parameters.Add(":userid", Userid)
                    cmt.CommandText = StrSQL
                    cmt.ExecuteNonQuery()

                    trans.Commit()

                Catch ex As Exception
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 20, 0) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    rtn = False
                Finally
                    Db.CloseConn(Conn)
                End Try

            Else
                rtn = False
            End If
        End Using
        Return rtn

    End Function
#End Region


End Class
