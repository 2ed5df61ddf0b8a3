Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Dates

''' <summary>
''' Employee patron: adds the lib_ptemployee columns to the inherited user data and keeps both
''' tables in step through a shared transaction.
''' </summary>
Public Class PTEmployee : Inherits PTUser
    Private Const FormID As Integer = 8

#Region " Member Variables "
    ''' <summary>
    ''' Each field holds one lib_ptemployee column as text: EmpID empid, FinNumber empfinnumber,
    ''' EmpStartDate empstartdate, EmpEndDate empenddate, EmpStatus empstatus, Agencies agenciesid,
    ''' Position positionid.
    ''' </summary>
    Public EmpID As String
    Public FinNumber As String
    Public EmpStartDate As String
    Public EmpEndDate As String
    Public EmpStatus As String
    Public Agencies As String
    Public Position As String
#End Region

    Private updateuserstaus As Integer
    ''' <summary>
    ''' Scratch buffer for SQL text, shared by the instance and overwritten by each method that
    ''' builds a statement.
    ''' </summary>
    Private strSQL As String = ""

    ''' <summary>
    ''' Loads an existing patron. The base user data is read first, then the employee row, so a user
    ''' with no lib_ptemployee row still gets its user fields.
    ''' </summary>
    Sub New(ByVal _userid As String)
        Me.Userid = _userid
        getUserData()
        getEmpData()
    End Sub
    ''' <summary>
    ''' Used for a new record: the caller sets Userid and the fields before calling Insert.
    ''' </summary>
    Sub New()

    End Sub

    Public Function Insert() As Boolean
        Dim ret As Boolean = True
        ' The stamp comes from the server clock, not the local one. The date text is parsed with
        ' CDate and formatted again, so the text returned must parse under the current culture.
        ActDate = CDate(DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        ActTime = DateTime.GetServerDateTime("HH24MISS", True)
        Dim dbx As New DbExecute
        If dbx.OpenConn() Then
            Dim cmd As OracleCommand = dbx.Conn.CreateCommand
            ' The user, employee and history inserts share this transaction, so all three rows are
            ' committed or none are.
            Dim trans As OracleTransaction = dbx.Conn.BeginTransaction
            cmd.Transaction = trans
            Try
                cmd.Parameters.Clear()
                Dim userParams As OracleParameter() = Nothing
                ' GetInsertUserSQL returns the statement and fills userParams through its ByRef
                ' argument. The array is therefore only usable after this call.
                cmd.CommandText = Me.GetInsertUserSQL(userParams)
                cmd.Parameters.Clear()
                cmd.Parameters.AddRange(userParams)
                ' The user row is written before the employee row because getEmpData joins
                ' lib_ptemployee to lib_ptuser on userid. An employee row without its user row
                ' would never load.
                cmd.ExecuteNonQuery()

                cmd.Parameters.Clear()
                Dim empParams As OracleParameter() = Nothing
                cmd.CommandText = getInsertSQL(empParams)
                cmd.Parameters.Clear()
                cmd.Parameters.AddRange(empParams)
                cmd.ExecuteNonQuery()

                ' Writes an audit row for the record's creation, using the stamp taken at the
                ' start and the inherited OfficerID.
                strSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                strSQL += " values(:actdate, :acttime, :officerid, :ptactionid, :userid)"
                cmd.Parameters.Clear()
                ' ODP.NET binds parameters by position unless BindByName is set, so these Adds
                ' must follow the order of the placeholders in the SQL text.
                cmd.Parameters.Add(":actdate", ActDate)
                cmd.Parameters.Add(":acttime", ActTime)
                cmd.Parameters.Add(":officerid", OfficerID)
                cmd.Parameters.Add(":ptactionid", CInt(PTACTType.ADD).ToString)
                cmd.Parameters.Add(":userid", Userid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                trans.Commit()
            Catch ex As Exception
                ' Undoes whichever of the three statements had already run, then reports failure
                ' through the False return.
                trans.Rollback()
                ret = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, "1") & ControlChars.CrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dbx.CloseConn()
            End Try
        End If
        Return ret
    End Function

    Public Function Update() As Boolean
        Dim ret As Boolean = True
        ActDate = CDate(DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        ActTime = DateTime.GetServerDateTime("HH24MISS", True)
        Dim dbx As New DbExecute
        If dbx.OpenConn() Then
            Dim cmd As OracleCommand = dbx.Conn.CreateCommand
            Dim trans As OracleTransaction = dbx.Conn.BeginTransaction
            cmd.Transaction = trans
            Try
                cmd.Parameters.Clear()
                Dim userParams As OracleParameter() = Nothing
                ' The user row is updated first, still inside the transaction, so it rolls back if
                ' the employee step fails.
                cmd.CommandText = Me.GetUpdateUserSQL(userParams)
                cmd.Parameters.Clear()
                cmd.Parameters.AddRange(userParams)
                cmd.ExecuteNonQuery()
                Dim existuser As String = ""


                ' Existence check that turns the save into an upsert: a patron first created as
                ' another kind of user may have no employee row yet.
                cmd.CommandText = "select userid from lib_ptemployee where userid = :userid"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":userid", Userid)
                Dim dr As OracleDataReader = cmd.ExecuteReader
                If dr.Read Then
                    existuser = dr.GetValue(0).ToString
                End If
                ' Releases the reader before the same command object runs the next statement.
                dr.Close()
                If existuser = "" Then 'ถ้าไม่มี user ใน lib_ptemployee ให้ insert
                    cmd.Parameters.Clear()
                    Dim empParams As OracleParameter() = Nothing
                    cmd.CommandText = getInsertSQL(empParams)
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddRange(empParams)
                    cmd.ExecuteNonQuery()
                Else
                    ' SET columns and WHERE are listed in the same order as the Adds below, which
                    ' matters for positional binding.
                    strSQL = "update lib_ptemployee set "
                    strSQL += " empid = :empid,"
                    strSQL += " empfinnumber = :empfinnumber,"
                    strSQL += " empstartdate = :empstartdate,"
                    strSQL += " empenddate = :empenddate,"
                    strSQL += " agenciesid = :agenciesid,"
                    strSQL += " positionid = :positionid,"
                    strSQL += " empstatus = :empstatus"
                    strSQL += " where userid = :userid"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":empid", Me.EmpID)
                    cmd.Parameters.Add(":empfinnumber", Me.FinNumber)
                    cmd.Parameters.Add(":empstartdate", Me.EmpStartDate)
                    cmd.Parameters.Add(":empenddate", Me.EmpEndDate)
                    cmd.Parameters.Add(":agenciesid", Me.Agencies)
                    cmd.Parameters.Add(":positionid", Me.Position)
                    cmd.Parameters.Add(":empstatus", Me.EmpStatus)
                    cmd.Parameters.Add(":userid", Userid)
                    cmd.ExecuteNonQuery()
                End If

                strSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                strSQL += " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":actdate", ActDate)
                cmd.Parameters.Add(":acttime", ActTime)
                cmd.Parameters.Add(":officerid", OfficerID)
                ' Unlike Insert, the action code comes from the inherited historyActtype, which
                ' the caller sets to describe the kind of change.
                cmd.Parameters.Add(":ptactionid", CInt(Me.historyActtype).ToString)
                cmd.Parameters.Add(":userid", Userid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                trans.Commit()
            Catch ex As Exception
                trans.Rollback()
                ret = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "1") & ControlChars.CrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dbx.CloseConn()
            End Try
        End If
        Return ret
    End Function

    Sub getEmpData()
        Dim db As DbExecute
        Dim dt As DataTable
        Try
            strSQL = "select lib_ptemployee.* from lib_ptemployee, lib_ptuser"
            strSQL += " where lib_ptemployee.userid = :userid"
            strSQL += " and lib_ptemployee.userid = lib_ptuser.userid"
            db = New DbExecute
            dt = db.GetRows(strSQL _
                            , New SQLParam(":userid", Userid, OracleDbType.Varchar2, 100) _
                            )
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "1") & ControlChars.CrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' No matching row leaves every field as it was: Nothing on a new instance, or the
            ' previous values.
            If dt.Rows.Count = 0 Then Exit Sub
            ' Reloads the inherited user data, but only when an employee row exists.
            getUserData()
            Dim R As DataRow
            R = dt.Rows(0)
            ' ToString turns a DBNull column into an empty string, so loaded fields are never
            ' Nothing.
            Me.EmpID = R("empid").ToString
            Me.FinNumber = R("empfinnumber").ToString
            Me.EmpStartDate = R("empstartdate").ToString
            Me.EmpEndDate = R("empenddate").ToString
            Me.Agencies = R("agenciesid").ToString
            Me.Position = R("positionid").ToString
            Me.EmpStatus = R("empstatus").ToString

            R = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "1") & ControlChars.CrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Builds the lib_ptemployee insert and returns its eight parameters through param. Both Insert
    ''' and the missing-row branch of Update use it.
    ''' </summary>
    Private Function getInsertSQL(ByRef param As OracleParameter()) As String
        Dim strSql As String = ""
        Try
            strSql = "insert into lib_ptemployee("
            strSql &= " userid, empid, empfinnumber,"
            strSql &= " empstartdate, empenddate, "
            strSql &= " agenciesid, positionid, empstatus)"
            strSql &= " values( :userid, :empid, :empfinnumber,"
            strSql &= " :empstartdate, :empenddate, "
            strSql &= " :agenciesid, :positionid, :empstatus)"
            ' The array order matches the placeholder order because binding is positional. CObj
            ' makes the call use the name-and-value constructor.
            param = New OracleParameter() {New OracleParameter(":userid", CObj(Userid)), _
                                           New OracleParameter(":empid", CObj(EmpID)), _
                                           New OracleParameter(":empfinnumber", CObj(FinNumber)), _
                                           New OracleParameter(":empstartdate", CObj(EmpStartDate)), _
                                           New OracleParameter(":empenddate", CObj(EmpEndDate)), _
                                           New OracleParameter(":agenciesid", CObj(Agencies)), _
                                           New OracleParameter(":positionid", CObj(Position)), _
                                           New OracleParameter(":empstatus", CObj(EmpStatus))}
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, "1") & ControlChars.CrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return strSql
    End Function

End Class

''' <summary>
''' External-person patron: adds the lib_ptextperson columns to the inherited user data, using the
''' same transaction pattern as PTEmployee.
''' </summary>
Public Class PTExtPerson : Inherits PTUser
    ''' <summary>
    ''' Uses the same value as PTEmployee, so error codes alone do not tell the two classes apart.
    ''' </summary>
    Private Const FormID As Integer = 8

    ''' <summary>
    ''' Unlike PTEmployee, only getExtdata is called, and it loads the user data only when a
    ''' lib_ptextperson row exists.
    ''' </summary>
    Sub New(ByVal _userid As String)
        Me.Userid = _userid
        getExtdata()
    End Sub
    Sub New()
    End Sub
#Region " Member Variables "
    ''' <summary>
    ''' Fields map to lib_ptextperson columns: ExtPulinetID extpulinetid, HostName exthostname,
    ''' ExtType extpersontypeid, ExtStatus extstatus.
    ''' </summary>
    Public ExtPulinetID As String
    Public HostName As String
    Public ExtType As String
    Public ExtStatus As String
#End Region

    Private strSQL As String = ""
    ''' <summary>
    ''' Same three steps as PTEmployee.Insert: user row, external-person row, then an ADD history
    ''' row, committed together or rolled back together.
    ''' </summary>
    Public Function Insert() As Boolean
        Dim ret As Boolean = True
        ActDate = CDate(DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        ActTime = DateTime.GetServerDateTime("HH24MISS", True)

        Dim dbx As New DbExecute
        If dbx.OpenConn() Then
            Dim cmd As OracleCommand = dbx.Conn.CreateCommand
            Dim trans As OracleTransaction = dbx.Conn.BeginTransaction
            cmd.Transaction = trans
            Try
                cmd.Parameters.Clear()
                Dim userParams As OracleParameter() = Nothing
                cmd.CommandText = Me.GetInsertUserSQL(userParams)
                cmd.Parameters.Clear()
                cmd.Parameters.AddRange(userParams)
                cmd.ExecuteNonQuery()

                cmd.Parameters.Clear()
                Dim extParams As OracleParameter() = Nothing
                cmd.CommandText = getInsertSQL(extParams)
                cmd.Parameters.Clear()
                cmd.Parameters.AddRange(extParams)
                cmd.ExecuteNonQuery()

                strSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                strSQL += " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":actdate", ActDate)
                cmd.Parameters.Add(":acttime", ActTime)
                cmd.Parameters.Add(":officerid", OfficerID)
                cmd.Parameters.Add(":ptactionid", CInt(PTACTType.ADD).ToString)
                cmd.Parameters.Add(":userid", Userid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                trans.Commit()
            Catch ex As Exception
                trans.Rollback()
                ret = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, "1") & ControlChars.CrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dbx.CloseConn()
            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Updates the user row, then updates or inserts the lib_ptextperson row, then logs
    ''' historyActtype, all in one transaction.
    ''' </summary>
    Public Function Update() As Boolean
        Dim ret As Boolean = True
        ActDate = CDate(DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        ActTime = DateTime.GetServerDateTime("HH24MISS", True)
        Dim dbx As New DbExecute
        If dbx.OpenConn() Then
            Dim cmd As OracleCommand = dbx.Conn.CreateCommand
            Dim trans As OracleTransaction = dbx.Conn.BeginTransaction
            cmd.Transaction = trans
            Try
                cmd.Parameters.Clear()
                Dim userParams As OracleParameter() = Nothing
                cmd.CommandText = Me.GetUpdateUserSQL(userParams)
                cmd.Parameters.Clear()
                cmd.Parameters.AddRange(userParams)
                cmd.ExecuteNonQuery()
                Dim existuser As String = ""

                ' If this returns no row, the missing lib_ptextperson row is inserted instead of
                ' updated.
                cmd.CommandText = "select userid from lib_ptextperson where userid = :userid"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":userid", Userid)
                Dim dr As OracleDataReader = cmd.ExecuteReader
                If dr.Read Then
                    existuser = dr.GetValue(0).ToString
                End If
                dr.Close()
                If existuser = "" Then 'ถ้าไม่มี user ใน lib_ptextperson ให้ insert
                    cmd.Parameters.Clear()
                    Dim extParams As OracleParameter() = Nothing
                    cmd.CommandText = getInsertSQL(extParams)
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddRange(extParams)
                    cmd.ExecuteNonQuery()
                Else
                    ' The four SET columns and userid are bound by position, in the order of the
                    ' Adds below.
                    strSQL = "update lib_ptextperson set "
                    strSQL += " extpulinetid = :extpulinetid,"
                    strSQL += " exthostname = :exthostname,"
                    strSQL += " extpersontypeid = :extpersontypeid,"
                    strSQL += " extstatus = :extstatus"
                    strSQL += " where userid = :userid"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":extpulinetid", Me.ExtPulinetID)
                    cmd.Parameters.Add(":exthostname", Me.HostName)
                    cmd.Parameters.Add(":extpersontypeid", Me.ExtType)
                    cmd.Parameters.Add(":extstatus", Me.ExtStatus)
                    cmd.Parameters.Add(":userid", Userid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

                strSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                strSQL += " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":actdate", ActDate)
                cmd.Parameters.Add(":acttime", ActTime)
                cmd.Parameters.Add(":officerid", OfficerID)
                ' The action code comes from the inherited historyActtype set by the caller, not
                ' from PTACTType.ADD.
                cmd.Parameters.Add(":ptactionid", CInt(Me.historyActtype).ToString)
                cmd.Parameters.Add(":userid", Userid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                trans.Commit()
            Catch ex As Exception
                trans.Rollback()
                ret = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, "1") & ControlChars.CrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dbx.CloseConn()
            End Try
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Reads the lib_ptextperson row for Userid. Unlike getEmpData, it does not join lib_ptuser, so
    ''' it finds an external-person row even without a matching user row.
    ''' </summary>
    Private Sub getExtdata()
        strSQL = " select * from  lib_ptextperson"
        strSQL += " where lib_ptextperson.userid = :userid"
        Try
            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL _
                                             , New SQLParam(":userid", Me.Userid, OracleDbType.Varchar2, 100) _
                                             )
            ' Shows the error but does not return. Execution goes on to the row count check below.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "1") & ControlChars.CrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If dt.Rows.Count = 0 Then Exit Sub

            ' Inherited user data is read only here, so a user with no external-person row keeps
            ' empty base fields after the constructor.
            getUserData()
            Dim R As DataRow
            R = dt.Rows(0)
            ExtPulinetID = R("extpulinetid").ToString
            HostName = R("exthostname").ToString
            ExtType = R("extpersontypeid").ToString
            ExtStatus = R("extstatus").ToString
            R = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, "1") & ControlChars.CrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the lib_ptextperson insert with five parameters, in the same order as its
    ''' placeholders, for Insert and for the missing-row branch of Update.
    ''' </summary>
    Private Function getInsertSQL(ByRef param As OracleParameter()) As String
        Dim strSql As String = ""
        Try
            strSql = " insert into lib_ptextperson ( "
            strSql &= " userid, extpulinetid, exthostname, "
            strSql &= " extpersontypeid, extstatus)"
            strSql &= " values( :userid, :extpulinetid, :exthostname,"
            strSql &= " :extpersontypeid, :extstatus)"
            param = New OracleParameter() {New OracleParameter(":userid", CObj(Userid)), _
                                           New OracleParameter(":extpulinetid", CObj(ExtPulinetID)), _
                                           New OracleParameter(":exthostname", CObj(HostName)), _
                                           New OracleParameter(":extpersontypeid", CObj(ExtType)), _
                                           New OracleParameter(":extstatus", CObj(ExtStatus))}
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, "1") & ControlChars.CrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return strSql
    End Function
End Class
