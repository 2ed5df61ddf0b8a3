' Loads, inserts and updates a patron who is a student, keeping the user row and the lib_ptstudent
' row in step. The userid constructor reads the base user data and then the student row into the
' public fields. Insert and Update write the user row, the student row and a lib_ptuserhistory
' entry in one Oracle transaction, so an exception at any step rolls all of them back.
' GetInsertStudentSQL supplies the student insert to both writers, and GetFaculty derives
' FacultyID from ProgramID when a student is loaded. Errors appear in a message box tagged
' 08.24.n.1, where n identifies the method that failed.
Imports NORVILOR.Sys

Public Class PTStudent
    Inherits PTUser
    Dim strSQL As String = ""
    ''' <summary>
    ''' Second part of every error code this class shows; for example, an Insert failure reads
    ''' 08.24.1.1.
    ''' </summary>
    Const FormID = 24

    ''' <summary>
    ''' Student number stored in lib_ptstudent.studentid; the inherited Userid is the key that links
    ''' the student row to the user row.
    ''' </summary>
    Public StudentIDen As String
    Public Level As String
    Public ProgramID As String
    ''' <summary>
    ''' Never written to lib_ptstudent; it is filled on load from ProgramID through GetFaculty and
    ''' stays empty when the student has no program.
    ''' </summary>
    Public FacultyID As String = ""
    ''' <summary>
    ''' The date fields are kept as strings, read back with ToString on load and bound as strings on
    ''' write.
    ''' </summary>
    Public Admitdate As String
    Public Finisheddate As String
    Public StudentStatus As String


    ''' <summary>
    ''' Loads an existing patron, base user data first and then the student row; if no student row
    ''' exists, the student fields keep their defaults.
    ''' </summary>
    Sub New(ByVal _userid As String)
        Userid = _userid

        getUserData()
        getStudata()
    End Sub

    ''' <summary>
    ''' Creates an instance without reading anything from the database.
    ''' </summary>
    Sub New()

    End Sub
    ''' <summary>
    ''' Runs the user insert, the student insert and an ADD history insert in that order, and
    ''' returns False after a rollback if any of them throws.
    ''' </summary>
    Public Function Insert() As Boolean
        Insert = True

        ' ActDate and ActTime come from the server clock rather than the local machine, and they
        ' are stored in the history row.
        ActDate = CDate(BelsaVik.Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        ActTime = BelsaVik.Dates.DateTime.GetServerDateTime("HH24MISS", True)

        Dim db As New BelsaVik.Database.DbExecute
        Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand
        Dim tran As Oracle.ManagedDataAccess.Client.OracleTransaction
        With db
            If .OpenConn = False Then
                Exit Function
            End If

            cmd = db.Conn.CreateCommand
            ' All three inserts share this transaction, so a failure never leaves a user row
            ' without its student and history rows.
            tran = db.conn.BeginTransaction
            cmd.Transaction = tran
            Try
                cmd.Parameters.Clear()
                Dim userParam() As Oracle.ManagedDataAccess.Client.OracleParameter = Nothing
                ' The helper fills userParam through its ByRef argument, so the array can only be
                ' used after this call.
                cmd.CommandText = GetInsertUserSQL(userParam)
                cmd.Parameters.Clear()
                cmd.Parameters.AddRange(userParam)
                cmd.ExecuteNonQuery()

                cmd.Parameters.Clear()
                Dim studentParam() As Oracle.ManagedDataAccess.Client.OracleParameter = Nothing
                cmd.CommandText = GetInsertStudentSQL(studentParam)
                cmd.Parameters.Clear()
                cmd.Parameters.AddRange(studentParam)
                cmd.ExecuteNonQuery()

                strSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                strSQL += " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":actdate", ActDate)
                cmd.Parameters.Add(":acttime", ActTime)
                cmd.Parameters.Add(":officerid", OfficerID)
                ' Insert always records the ADD action, whereas Update takes the action from
                ' historyActtype.
                cmd.Parameters.Add(":ptactionid", CInt(PTACTType.ADD).ToString)
                cmd.Parameters.Add(":userid", Userid)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                tran.Commit()
            Catch ex As Exception
                ' The rollback undoes every statement that already ran; the error is then shown
                ' with code 08.24.1.1.
                tran.Rollback()
                Insert = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                .CloseConn()
            End Try
        End With
    End Function

    ''' <summary>
    ''' Updates the user row, then either updates or creates the student row, and writes one history
    ''' row using historyActtype, all in one transaction; failures show 08.24.2.1.
    ''' </summary>
    Public Function Update() As Boolean
        Update = True

        ActDate = CDate(BelsaVik.Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        ActTime = BelsaVik.Dates.DateTime.GetServerDateTime("HH24MISS", True)

        Dim db As New BelsaVik.Database.DbExecute
        Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand
        Dim tran As Oracle.ManagedDataAccess.Client.OracleTransaction
        With db
            If .OpenConn = False Then
                Exit Function
            End If

            cmd = db.Conn.CreateCommand
            tran = db.conn.BeginTransaction
            cmd.Transaction = tran
            Try
                cmd.Parameters.Clear()
                Dim userParam() As Oracle.ManagedDataAccess.Client.OracleParameter = Nothing
                cmd.CommandText = GetUpdateUserSQL(userParam)
                cmd.Parameters.Clear()
                cmd.Parameters.AddRange(userParam)
                cmd.ExecuteNonQuery()

                Dim foundUserid As String = ""

                ' The lookup runs inside the same transaction, so it sees the user update made
                ' just above.
                cmd.CommandText = "select userid from lib_ptstudent where userid = :userid"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":userid", Userid)
                Using reader = cmd.ExecuteReader
                    If reader.Read = True Then
                        foundUserid = reader.GetValue(0).ToString
                    End If
                End Using
                ' An empty foundUserid means there is no student row; for example, a user saved
                ' earlier without student data gets an insert here instead of an UPDATE that would
                ' match zero rows.
                If foundUserid = "" Then
                    cmd.Parameters.Clear()
                    Dim studentParam() As Oracle.ManagedDataAccess.Client.OracleParameter = Nothing
                    cmd.CommandText = GetInsertStudentSQL(studentParam)
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddRange(studentParam)
                    cmd.ExecuteNonQuery()

                Else
                    strSQL = "update lib_ptstudent set "
                    strSQL += " studentid = :studentid,"
                    strSQL += " stulevel = :stulevel,"
                    strSQL += " stuadmitdate = :stuadmitdate,"
                    strSQL += " stufinisheddate = :stufinisheddate,"
                    strSQL += " programid = :programid,"
                    strSQL += " studentstatus = :studentstatus"
                    strSQL += " where userid = :userid"

                    ' Parameters are added in the same order as their placeholders, so they stay
                    ' matched even if the command binds by position.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":studentid", StudentIDen)
                    cmd.Parameters.Add(":stulevel", Level)
                    cmd.Parameters.Add(":stuadmitdate", Admitdate)
                    cmd.Parameters.Add(":stufinisheddate", Finisheddate)
                    cmd.Parameters.Add(":programid", ProgramID)
                    cmd.Parameters.Add(":studentstatus", StudentStatus)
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
                ' The numeric value of historyActtype is stored as the action id, so the caller
                ' must set it before calling Update.
                cmd.Parameters.Add(":ptactionid", CInt(historyActtype).ToString)
                cmd.Parameters.Add(":userid", Userid)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                tran.Commit()
                db.CloseConn()
            Catch ex As Exception
                tran.Rollback()
                Update = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 2, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                .CloseConn()
            End Try
        End With
    End Function

    Friend Function GetInsertStudentSQL(ByRef param() As Oracle.ManagedDataAccess.Client.OracleParameter) As String
        Dim rtnSQL As String = ""
        Try
            rtnSQL = " insert into lib_ptstudent ( "
            rtnSQL += " userid, studentid, stulevel,"
            rtnSQL += " stuadmitdate, stufinisheddate, "
            rtnSQL += " programid, studentstatus)"
            rtnSQL += " values( :userid, :studentid, :stulevel,"
            rtnSQL += " :stuadmitdate, :stufinisheddate, "
            rtnSQL += " :programid, :studentstatus)"

            ' The array follows the column list exactly, starting with Userid as the key column.
            param = {New Oracle.ManagedDataAccess.Client.OracleParameter(":userid", Userid), _
                   New Oracle.ManagedDataAccess.Client.OracleParameter(":studentid", StudentIDen), _
                    New Oracle.ManagedDataAccess.Client.OracleParameter(":stulevel", Level), _
                     New Oracle.ManagedDataAccess.Client.OracleParameter(":stuadmitdate", Admitdate), _
                      New Oracle.ManagedDataAccess.Client.OracleParameter(":stufinisheddate", Finisheddate), _
                    New Oracle.ManagedDataAccess.Client.OracleParameter(":programid", ProgramID), _
                     New Oracle.ManagedDataAccess.Client.OracleParameter(":studentstatus", StudentStatus)}
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 3, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return rtnSQL
    End Function
    Public Shared Function GetFaculty(ByVal ProgramID As String) As String
        Dim rtnStr As String = ""
        Try
            Dim strSQL As String = "select p.facultyid"
            strSQL += " from  lib_ptfaculty f, lib_ptprogram p"
            strSQL += " where f.facultyid = p.facultyid"
            strSQL += " and p.programid = :programid"
            ' Both status filters must hold, so a program whose faculty is inactive yields no
            ' faculty id even when the program itself is active.
            strSQL += " and f.facultystatus = '1'"
            strSQL += " and p.programstatus = '1'"

            Dim db As New BelsaVik.Database.DbExecute
            rtnStr = db.GetResult(strSQL, New BelsaVik.Database.SQLParam(":programid", ProgramID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                rtnStr = ""
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, 1) + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return rtnStr

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 4, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Return rtnStr
    End Function

    ''' <summary>
    ''' Fills the student fields from the lib_ptstudent row for Userid; with no row it returns and
    ''' leaves those fields as they were.
    ''' </summary>
    Private Sub getStudata()

        strSQL = "select * from lib_ptstudent"
        strSQL += " where userid = :userid"
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim tbl = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":userid", Userid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 5, 1) + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' An empty result exits before the base data is reloaded, so getUserData runs here
            ' only when a student row exists.
            If tbl.Rows.Count = 0 Then Exit Sub
            getUserData()
            With tbl.Rows(0)
                StudentIDen = .Item("studentid").ToString
                Level = .Item("stulevel").ToString
                Admitdate = .Item("stuadmitdate").ToString
                Finisheddate = .Item("stufinisheddate").ToString
                ProgramID = .Item("programid").ToString
                ' The faculty is looked up only for a non-empty program; otherwise FacultyID keeps
                ' its empty default.
                If ProgramID <> "" Then
                    FacultyID = GetFaculty(ProgramID)
                End If
                StudentStatus = .Item("studentstatus").ToString
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 5, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


    
End Class
