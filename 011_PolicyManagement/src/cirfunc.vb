' Holds the data-access routines behind a settings screen: lookups of item classes, patron types
' and locations, the per-location and global SMTP settings, and read, insert, update and delete
' for the lib_ndd* tables. A few members only build SQL text, and sometimes its bind parameters
' through a ByRef array, for the caller to run. The rest each create their own DbExecute, run one
' or two statements and close it in Finally. Methods that touch the database catch exceptions,
' show a message box whose code has the form 01.<form>.<method>.<step>, and return an empty table,
' an empty or partial value, or False. Some members share formats: both updateSMTPsetting
' overloads write the semicolon layout that getSMTPsetting splits, and GetNDDLOCATIONIDLIST
' returns the comma list shape that DelNDDPOINTLINKbyLocation splits.
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
''' <summary>
''' Every member is Friend Shared, so callers use the class without an instance. No connection is
''' kept between calls; each database method opens and closes its own DbExecute.
''' </summary>
Public Class cirfunc
    ''' <summary>
    ''' Used as the second segment of the error code only in getlocationname, getEmail and
    ''' getSMTPsetting; every later method puts 0 there instead.
    ''' </summary>
    Const FormID As Integer = 173
#Region "Lib_Parameter"
    'lib_itemclass
    Friend Shared Function sql_itemclass() As String
        Dim sql As String = "select * from lib_itemclass where itemclassid <> 0 order by itemclassname"
        Return sql
    End Function
    'lib_pttype
    Friend Shared Function sql_pttype() As String
        Dim sql As String = "select * from lib_pttype where pttypestatus = 1 and pttypeid <> 0 order by pttypenamethai"
        Return sql
    End Function
    'lib_location
    Friend Shared Function sql_location() As String
        Dim sql As String = "select * from lib_location where locationstatus = 1 And locationid <> 99 order by locationnamethai"
        Return sql
    End Function

    ''' <summary>
    ''' Looks up one location's Thai name through GetResult with the id bound as a Varchar2
    ''' parameter. A failure can be reported either through db.GetError or by an exception, so both
    ''' paths are checked and each shows a message. In either case result keeps whatever value it
    ''' had, which is the initial empty string when the call threw.
    ''' </summary>
    Friend Shared Function getlocationname(ByVal locationid As String) As String
        Dim sql As String = ""
        Dim result As String = ""
        Try
            sql = "select locationnamethai from lib_location where locationid = :locationid"
            Dim db As New BelsaVik.Database.DbExecute
            result = db.GetResult(sql, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)})
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "1", "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "1", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return result
    End Function


    ''' <summary>
    ''' Builds, but does not run, a query over lib_sendmail joined left to its mail type and
    ''' location, so mail rows without a matching type or location still appear with null names. The
    ''' bind array goes back through the ByRef param, and the caller must pass both the SQL and that
    ''' array to its own query call.
    ''' </summary>
    Friend Shared Function getEmail(Optional ByVal mailid As String = "", Optional ByVal locationid As String = "", Optional ByRef param() As BelsaVik.Database.SQLParam = Nothing) As String
        Dim sql As String = ""
        Try
            sql = "select s.*, t.mailtypeid, t.mailtypename, l.locationnamethai from lib_sendmail s "
            sql += " left join lib_sendmailtype t on s.mailtypeid = t.mailtypeid "
            sql += " left join lib_location l on s.locationid = l.locationid"
            ' There are four cases. When both ids are given, both filters apply. When only one is
            ' given, only that filter applies. When neither is given, no WHERE is added and param
            ' is left as the caller passed it, Nothing by default, so every mail row is returned.
            If mailid <> "" And locationid <> "" Then
                sql += " where s.mailid = :mailid"
                sql += " and s.locationid = :locationid"
                ' A new array replaces whatever the caller passed in param. The parameter names
                ' must stay equal to the placeholders appended just above.
                param = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":mailid", mailid, OracleDbType.Varchar2, 100),
                                         New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)}
            ElseIf mailid <> "" Then
                sql += " where mailid = :mailid"
                param = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":mailid", mailid, OracleDbType.Varchar2, 100)}
            ElseIf locationid <> "" Then
                sql += " where s.locationid = :locationid"
                param = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)}
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "2", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return sql
    End Function


    ''' <summary>
    ''' Builds a query that splits each active location's sendmailauth value into five columns, and
    ''' optionally limits it to one location. Like getEmail, it returns SQL text and hands the bind
    ''' array back through the ByRef param, which stays untouched when locationid is empty.
    ''' </summary>
    Friend Shared Function getSMTPsetting(Optional ByVal locationid As String = "", Optional ByRef param() As BelsaVik.Database.SQLParam = Nothing) As String
        Dim sql As String = ""
        Try
            sql = "select locationid, locationnamethai, smtp ,"
            ' '([^;]*)(;|$)' matches empty fields too, so each field keeps its position. For
            ' '25;True;;;False;' username and pwd come back NULL and ssl is 'False'. The
            ' field order here must match what both updateSMTPsetting overloads write:
            ' port;authen;username;password;ssl.
            sql += " regexp_substr(sendmailauth, '([^;]*)(;|$)', 1, 1, NULL, 1) as port,"
            sql += " regexp_substr(sendmailauth, '([^;]*)(;|$)', 1, 2, NULL, 1) as authen,"
            sql += " regexp_substr(sendmailauth, '([^;]*)(;|$)', 1, 3, NULL, 1) as username, "
            sql += " regexp_substr(sendmailauth, '([^;]*)(;|$)', 1, 4, NULL, 1) as pwd ,"
            sql += " regexp_substr(sendmailauth, '([^;]*)(;|$)', 1, 5, NULL, 1) as ssl "
            sql += " from lib_location where locationstatus = 1 And locationid <> 99 "
            ' The location filter is appended before ORDER BY, because the ORDER BY clause has to
            ' close the statement.
            If locationid <> "" Then
                sql += " And locationid = :locationid"
                param = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)}
            End If
            sql += " order by locationnamethai"
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, "3", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return sql
    End Function


    ''' <summary>
    ''' Writes the global mail settings into two lib_parameter rows, SENDMAILAUTH and SMTP, using a
    ''' raw OracleCommand instead of DbExecute.Execute so that both updates share one transaction.
    ''' Returns True only after the commit.
    ''' </summary>
    Friend Shared Function updateSMTPsetting(ByVal smtp As String, ByVal port As String, ByVal authen As Boolean, ByVal ssl As Boolean, ByVal username As String, ByVal password As String) As Boolean
        Dim sql As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        ' If the connection does not open, no command is created; the message shows db.GetError
        ' and the method returns False.
        If db.OpenConn Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            ' Both UPDATEs run in this transaction, so the port/auth string and the server name
            ' either change together or not at all.
            Dim tran As OracleTransaction = db.Conn.BeginTransaction()
            cmd.Transaction = tran
            Try
                sql = "update lib_parameter set"
                sql += " value = :value "
                ' upper(key) is compared with upper-case constants, so a stored key matches
                ' whatever its letter case.
                sql += " where upper(key) = :key"
                ' The same command and SQL text are reused for both rows, so the parameters are
                ' cleared first. An OracleCommand binds by position unless BindByName is set, so
                ' the Add calls must follow the order in which :value and :key appear in the SQL.
                cmd.Parameters.Clear()
                ' Boolean.ToString gives "True" or "False". For example, port "587", authen False,
                ' empty username and password, and ssl True produce "587;False;;;True;".
                cmd.Parameters.Add(":value", port & ";" & authen.ToString & ";" & username & ";" & password & ";" & ssl.ToString & ";")
                cmd.Parameters.Add(":key", "SENDMAILAUTH")
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

                ' The second row reuses the same UPDATE text; only the bound value and key change.
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":value", smtp)
                cmd.Parameters.Add(":key", "SMTP")
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

                ' The commit is reached only when both ExecuteNonQuery calls succeed. The result
                ' is set through the function name, and the connection is closed in Finally on
                ' every path.
                tran.Commit()
                updateSMTPsetting = True
            Catch ex As Exception
                updateSMTPsetting = False
                ' Rolling back undoes the SENDMAILAUTH update when the SMTP update fails after it.
                tran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "4", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                db.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "4", "3") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            updateSMTPsetting = False
        End If

    End Function

    ''' <summary>
    ''' Per-location form of the SMTP settings: a single UPDATE on lib_location sets smtp and the
    ''' packed sendmailauth string in the same port;authen;username;password;ssl; layout as the
    ''' global overload. Because it is one statement, no explicit transaction is used. An error
    ''' reported through GetError or an exception both give False.
    ''' </summary>
    Friend Shared Function updateSMTPsetting(ByVal locationid As String, ByVal smtp As String, ByVal port As String, ByVal authen As Boolean, ByVal ssl As Boolean, ByVal username As String, ByVal password As String) As Boolean
        Dim sql As String = ""
        Dim param() As BelsaVik.Database.SQLParam = Nothing
        Try
            sql = "update lib_location set"
            sql += " smtp = :smtp,"
            sql += " sendmailauth = :sendmailauth"
            sql += " where locationid = :locationid"
            ' The packed sendmailauth text is built inline in the same order getSMTPsetting reads
            ' back. All three values are bound as Varchar2 with size 100.
            param = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":smtp", smtp, OracleDbType.Varchar2, 100),
                                                   New BelsaVik.Database.SQLParam(":sendmailauth", port & ";" & authen.ToString & ";" & username & ";" & password & ";" & ssl.ToString & ";", OracleDbType.Varchar2, 100),
                                                   New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)}
            Dim db As New BelsaVik.Database.DbExecute
            db.Execute(sql, param)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "5", "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "5", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Returns every lib_nddtype row with the Thai name aliased as ddtypename, so callers read that
    ''' column name. DT1 starts as a new, empty DataTable, so on an exception the caller receives an
    ''' empty table instead of Nothing.
    ''' </summary>
    Friend Shared Function GetNDDType() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            ddtypeid,
                            ddtypenamethai AS ddtypename,
                            defaultcost,
                            statusid
                        FROM
                            lib_nddtype"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "6", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally closes the connection whether the query returned or threw.
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Updates the cost and status of one type. Every value is bound as Varchar2 text, including
    ''' the numeric ones, so the database has to convert them to the column types.
    ''' </summary>
    Friend Shared Function UpdateNDDTYPE(ByVal DDTYPEID As String, ByVal defaultcost As String, ByVal statusid As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "UPDATE LIB_NDDTYPE
                        SET
                            defaultcost = :defaultcost,
                            statusid = :statusid
                        WHERE
                            DDTYPEID = :ddtypeid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":defaultcost", defaultcost, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":statusid", statusid, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":ddtypeid", DDTYPEID, OracleDbType.Varchar2, 100)})

            ' When type 1 changes, the status of request type 3 is copied from it.
            ' UpdateNDDREQUESTTYPE does the reverse, so the two statuses stay in step whichever
            ' screen changes them. The two statements run as separate Execute calls on the same
            ' DbExecute.
            If DDTYPEID = "1" Then
                strSQL1 = "UPDATE LIB_NDDREQUESTTYPE
                        SET
                            statusid = :statusid
                        WHERE
                            DDREQTYPEID = 3 --File"

                db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":statusid", statusid, OracleDbType.Varchar2, 100)})
            End If

            ' Return inside Try still runs Finally, so the connection is closed before the caller
            ' sees True.
            Return True
        Catch ex As Exception
            ' Assigning the function name sets the value returned once Finally has run.
            UpdateNDDTYPE = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "7", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function

    ''' <summary>
    ''' Returns all columns of lib_nddrequesttype unsorted; an empty table comes back on error.
    ''' </summary>
    Friend Shared Function GetNDDREQUESTTYPE() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            *
                        FROM
                            lib_nddrequesttype"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "8", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function
    ''' <summary>
    ''' Updates one request type's agreement text, status, cost rate and maximum total cost. The
    ''' agreement is bound with size 4000, and the other values with size 100.
    ''' </summary>
    Friend Shared Function UpdateNDDREQUESTTYPE(ByVal DDREQTYPEID As String, ByVal ddagreement As String, ByVal statusid As String, ByVal costrate As String, ByVal maxtotalcost As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "UPDATE LIB_NDDREQUESTTYPE
                        SET
                            ddagreement = :ddagreement,
                            statusid = :statusid,
                            costrate = :costrate,
                            maxtotalcost = :maxtotalcost
                        WHERE
                            DDREQTYPEID = :ddreqtypeid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":ddagreement", ddagreement, OracleDbType.Varchar2, 4000),
                                                               New BelsaVik.Database.SQLParam(":statusid", statusid, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":costrate", costrate, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":maxtotalcost", maxtotalcost, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":ddreqtypeid", DDREQTYPEID, OracleDbType.Varchar2, 100)})

            ' The mirror of the rule in UpdateNDDTYPE: changing request type 3 copies its status
            ' onto type 1.
            If DDREQTYPEID = "3" Then

                strSQL1 = "UPDATE LIB_NDDTYPE
                        SET
                            statusid = :statusid
                        WHERE
                            DDTYPEID = 1 --File Delivery"

                db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":statusid", statusid, OracleDbType.Varchar2, 100)})
            End If

            Return True
        Catch ex As Exception
            UpdateNDDREQUESTTYPE = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "9", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Returns every logistics company ordered by name ascending.
    ''' </summary>
    Friend Shared Function GetNDDLOGISTICCOMP() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            *
                        FROM
                            lib_nddlogisticcomp
                        ORDER BY
                            logisticcompname ASC"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "10", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function
    ''' <summary>
    ''' Returns the raw MAX(logisticcompid) as text through GetResult without adding one, unlike
    ''' GetPointID and InsertNDDPOINTLINKID. Any next-id arithmetic is left to the caller.
    ''' </summary>
    Friend Shared Function GetMaxNDDLOGISTICCOMP() As String
        Dim strSQL1 As String = ""
        Dim RES1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "SELECT
                        MAX(logisticcompid) AS logisticcompid
                    FROM
                        lib_nddlogisticcomp"

            RES1 = db.GetResult(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "11", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return RES1
    End Function
    ''' <summary>
    ''' Renames a logistics company and changes its tracking link, keyed by id.
    ''' </summary>
    Friend Shared Function UpdateNDDLOGISTICCOMP(ByVal LOGISTICCOMPID As String, ByVal logisticcompname As String, ByVal trackinglink As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "UPDATE LIB_NDDLOGISTICCOMP
                            SET
                                logisticcompname = :logisticcompname,
                                trackinglink = :trackinglink
                            WHERE
                                LOGISTICCOMPID = :logisticcompid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":logisticcompname", logisticcompname, OracleDbType.Varchar2, 4000),
                                                               New BelsaVik.Database.SQLParam(":trackinglink", trackinglink, OracleDbType.Varchar2, 4000),
                                                               New BelsaVik.Database.SQLParam(":logisticcompid", LOGISTICCOMPID, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            UpdateNDDLOGISTICCOMP = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "12", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Inserts a logistics company with an id supplied by the caller; this method generates no id
    ''' itself.
    ''' </summary>
    Friend Shared Function InsertNDDLOGISTICCOMP(ByVal LOGISTICCOMPID As String, ByVal logisticcompname As String, ByVal trackinglink As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = " INSERT INTO LIB_NDDLOGISTICCOMP(
                            logisticcompid,
                            logisticcompname,
                            trackinglink
                        ) VALUES (
                            :logisticcompid,
                            :logisticcompname,
                            :trackinglink
                        )"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":logisticcompid", LOGISTICCOMPID, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":logisticcompname", logisticcompname, OracleDbType.Varchar2, 4000),
                                                               New BelsaVik.Database.SQLParam(":trackinglink", trackinglink, OracleDbType.Varchar2, 4000)})

            Return True
        Catch ex As Exception
            InsertNDDLOGISTICCOMP = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "13", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function

    ''' <summary>
    ''' The inner join keeps only item classes that exist in both tables. Each row carries the class
    ''' name and its three flags.
    ''' </summary>
    Friend Shared Function GetNDDITEMCLASS() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            nic.itemclassid,
                            ic.itemclassname,
                            nic.realitemflag,
                            nic.copyflag,
                            nic.fileflag
                        FROM
                            lib_ndditemclass   nic
                            INNER JOIN lib_itemclass      ic ON nic.itemclassid = ic.itemclassid
                        ORDER BY 
                            ic.itemclassname"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "14", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Returns the item classes not yet in lib_ndditemclass, which is the candidate list for
    ''' InsertNDDITEMCLASS. Because of the full outer join, a lib_ndditemclass row without a
    ''' matching lib_itemclass row also qualifies and comes back with null id and name, since both
    ''' selected columns come from ic.
    ''' </summary>
    Friend Shared Function GetITEMCLASS() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "SELECT
                            ic.itemclassid,
                            ic.itemclassname
                        FROM
                            lib_itemclass      ic
                            FULL OUTER JOIN lib_ndditemclass   nic ON ic.itemclassid = nic.itemclassid
                        WHERE
                            ic.itemclassid IS NULL
                            OR nic.itemclassid IS NULL
                        ORDER BY
                            ic.itemclassname ASC"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "15", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Adds an item class with all three flags set to 0. The flags are then changed one at a time
    ''' through UpdateNDDITEMCLASS.
    ''' </summary>
    Friend Shared Function InsertNDDITEMCLASS(ByVal ITEMCLASSID As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "INSERT INTO lib_ndditemclass (
                            itemclassid,
                            realitemflag,
                            copyflag,
                            fileflag
                        ) VALUES (
                            :itemclassid,
                            0,
                            0,
                            0
                        )"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":itemclassid", ITEMCLASSID, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            InsertNDDITEMCLASS = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "16", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Removes the item class from lib_ndditemclass only; lib_itemclass is untouched, so the class
    ''' reappears in GetITEMCLASS.
    ''' </summary>
    Friend Shared Function DelNDDITEMCLASS(ByVal ITEMCLASSID As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "DELETE FROM lib_ndditemclass
                        WHERE
                            itemclassid = :itemclassid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":itemclassid", ITEMCLASSID, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            DelNDDITEMCLASS = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "17", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Sets one flag column of lib_ndditemclass to ItemStatus. The column is picked from a fixed
    ''' set instead of being taken from the argument text.
    ''' </summary>
    Friend Shared Function UpdateNDDITEMCLASS(ByVal ITEMCLASSID As String, ByVal ItemType As String, ByVal ItemStatus As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim param As New List(Of BelsaVik.Database.SQLParam)
        Try
            strSQL1 = String.Format("UPDATE lib_ndditemclass
                        SET ")

            ' Only the three literal names are matched. Any other ItemType leaves the SET clause
            ' empty, and the statement that reaches the database is then not valid SQL.
            Select Case ItemType
                Case "realitemflag"
                    strSQL1 += " realitemflag = :itemstatus "
                    param.Add(New BelsaVik.Database.SQLParam(":itemstatus", ItemStatus, OracleDbType.Varchar2, 100))
                Case "copyflag"
                    strSQL1 += " copyflag = :itemstatus "
                    param.Add(New BelsaVik.Database.SQLParam(":itemstatus", ItemStatus, OracleDbType.Varchar2, 100))
                Case "fileflag"
                    strSQL1 += " fileflag = :itemstatus "
                    param.Add(New BelsaVik.Database.SQLParam(":itemstatus", ItemStatus, OracleDbType.Varchar2, 100))
            End Select

            ' An empty ITEMCLASSID adds no WHERE, so the chosen flag is set on every row of
            ' lib_ndditemclass. A Nothing ITEMCLASSID throws on .Length, which the catch turns
            ' into False.
            If ITEMCLASSID.Length <> 0 Then
                strSQL1 += " WHERE
                                itemclassid = :itemclassid"
                param.Add(New BelsaVik.Database.SQLParam(":itemclassid", ITEMCLASSID, OracleDbType.Varchar2, 100))
            End If

            db.Execute(strSQL1, param.ToArray)

            Return True
        Catch ex As Exception
            UpdateNDDITEMCLASS = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "18", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Maps each request type id to its status id, both as strings. For example, rows (1,1) and
    ''' (3,0) give keys "1" and "3" with values "1" and "0". Hashtable.Add throws on a repeated key,
    ''' and the catch then returns the table filled up to that row.
    ''' </summary>
    Friend Shared Function GetStatusNDDREQUESTTYPE() As Hashtable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim ht As New Hashtable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            ddreqtypeid,
                            statusid
                        FROM
                            lib_nddrequesttype
                        ORDER BY
                            ddreqtypeid ASC"
            DT1 = db.GetRows(strSQL1)

            For Each row1 As DataRow In DT1.Rows
                ht.Add(row1("ddreqtypeid").ToString, row1("statusid").ToString)
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "19", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return ht

    End Function

    ''' <summary>
    ''' Lists patron types not yet in lib_nddpatrontype. AND binds tighter than OR, so the filter
    ''' reads (pttypeid &lt;&gt; 0 AND patrontypeid IS NULL) OR pttypeid IS NULL. The second branch
    ''' lets lib_nddpatrontype rows without a matching lib_pttype row come back with null id and
    ''' name.
    ''' </summary>
    Friend Shared Function GetPTTYPE() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            pt.pttypeid,
                            pt.pttypenamethai
                        FROM
                            lib_pttype          pt
                            FULL OUTER JOIN lib_nddpatrontype   npt ON npt.patrontypeid = pt.pttypeid
                        WHERE
                            pt.pttypeid <> 0
                            AND npt.patrontypeid IS NULL
                            OR pt.pttypeid IS NULL
                        ORDER BY  
                            pt.pttypenamethai ASC"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "20", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Patron types already in lib_nddpatrontype, joined to lib_pttype for their Thai names. Rows
    ''' without a match are dropped.
    ''' </summary>
    Friend Shared Function GetNDDPATRONTYPE() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            npt.patrontypeid,
                            pt.pttypenamethai
                        FROM
                            lib_nddpatrontype   npt
                            INNER JOIN lib_pttype          pt ON npt.patrontypeid = pt.pttypeid
                        ORDER BY  
                            pt.pttypenamethai ASC"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "21", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Inserts only the id; the patron type's name stays in lib_pttype.
    ''' </summary>
    Friend Shared Function InsertNDDPATRONTYPE(ByVal PATRONTYPEID As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "INSERT INTO LIB_NDDPATRONTYPE 
                    ( PATRONTYPEID )
                    VALUES ( :patrontypeid )"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":patrontypeid", PATRONTYPEID, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            InsertNDDPATRONTYPE = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "22", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Deletes from lib_nddpatrontype only, which returns the type to the list that GetPTTYPE
    ''' produces.
    ''' </summary>
    Friend Shared Function DelNDDPATRONTYPE(ByVal PATRONTYPEID As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "DELETE FROM lib_nddpatrontype
                        WHERE
                            patrontypeid = :patrontypeid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":patrontypeid", PATRONTYPEID, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            DelNDDPATRONTYPE = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "23", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function

    ''' <summary>
    ''' Deletes one logistics company by id. Rows elsewhere that refer to it are not touched here.
    ''' </summary>
    Friend Shared Function DelNDDLOGISTICCOMP(ByVal LOGISTICCOMPID As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "DELETE FROM lib_nddlogisticcomp
                        WHERE
                            logisticcompid = :logisticcompid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":logisticcompid", LOGISTICCOMPID, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            DelNDDLOGISTICCOMP = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "24", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function

    ''' <summary>
    ''' Returns each location in lib_nddlocation with its cost and flags. Mduedate is 'Continue'
    ''' only when duedateflag is 0; any other value, including NULL, reads 'Restart'.
    ''' </summary>
    Friend Shared Function GetNDDLOCATION() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            nloc.locationid,
                            loc.locationnamethai,
                            nloc.shippingcost,
                            nloc.mainlibflag,
                            nloc.homedelflag,
                            nloc.pointdelflag,
                            nloc.filedelflag,
                            nloc.duedateflag,
                            (case
                                when nloc.duedateflag = 0 THEN
                                'Continue'
                                else 
                                'Restart'
                                END) as Mduedate
                        FROM
                            lib_nddlocation   nloc
                            INNER JOIN lib_location      loc ON nloc.locationid = loc.locationid
                        ORDER BY
                            loc.locationnamethai ASC"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "25", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Locations not yet in lib_nddlocation, the candidate list for InsertNDDLOCATION. Unlike
    ''' sql_location, there is no status or id 99 filter. lib_nddlocation rows without a
    ''' lib_location match come back with null id and name.
    ''' </summary>
    Friend Shared Function GetLOCATION() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "SELECT
                            loc.locationid,
                            loc.locationnamethai
                        FROM
                            lib_nddlocation   nloc
                            FULL OUTER JOIN lib_location      loc ON nloc.locationid = loc.locationid
                        WHERE
                            nloc.locationid IS NULL
                            OR loc.locationid IS NULL
                        ORDER BY
                            loc.locationnamethai ASC"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "26", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Same shape as GetStatusNDDREQUESTTYPE: maps ddtypeid to statusid as strings. A repeated key
    ''' ends the loop through the catch, and the partial table is returned.
    ''' </summary>
    Friend Shared Function GetStatusNDDTYPE() As Hashtable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim ht As New Hashtable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            ddtypeid,
                            statusid
                        FROM
                            lib_nddtype
                       ORDER By DDTYPEID ASC"
            DT1 = db.GetRows(strSQL1)

            For Each row1 As DataRow In DT1.Rows
                ht.Add(row1("ddtypeid").ToString, row1("statusid").ToString)
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "27", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return ht
    End Function
    ''' <summary>
    ''' Adds a location with shipping cost '0', the three delivery flags set to 0, and mainlibflag
    ''' from Mainloc. Mainloc is an Integer placed into the text with String.Format, so only its
    ''' digits and sign can reach the SQL. For example, Mainloc 1 gives "VALUES (:locationid, '0',
    ''' 1, 0, 0, 0)". duedateflag is not in the column list.
    ''' </summary>
    Friend Shared Function InsertNDDLOCATION(ByVal LOCATIONID As String, ByVal Mainloc As Integer) As Boolean
        Dim strSQL1 As String = ""

        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = String.Format("INSERT INTO LIB_NDDLOCATION (
                            locationid,
                            shippingcost,
                            mainlibflag,
                            homedelflag,
                            pointdelflag,
                            filedelflag
                        ) VALUES (
                            :locationid,
                            '0',
                            {0},
                            0,
                            0,
                            0
                        )", Mainloc)

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":locationid", LOCATIONID, OracleDbType.Varchar2, 100)})
            Return True
        Catch ex As Exception
            InsertNDDLOCATION = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "28", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Deletes from lib_nddlocation only. Point links for that location live in lib_nddpointlink,
    ''' which DelNDDPOINTLINK and DelNDDPOINTLINKbyLocation clear.
    ''' </summary>
    Friend Shared Function DelNDDLOCATION(ByVal LOCATIONID As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "DELETE FROM lib_nddlocation
                        WHERE
                            locationid = :locationid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":locationid", LOCATIONID, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            DelNDDLOCATION = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "29", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Sets one flag column chosen by LocationType, in the same pattern as UpdateNDDITEMCLASS.
    ''' Turning pointdelflag off also writes duedateflag. This is the only UpdateNDDLOCATION
    ''' overload whose return value also reflects db.GetError.
    ''' </summary>
    Friend Shared Function UpdateNDDLOCATION(ByVal LOCATIONID As String, ByVal LocationType As String, ByVal LocationStatus As String, Optional ByVal duedateflag As String = "") As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim param As New List(Of BelsaVik.Database.SQLParam)
        Try
            strSQL1 = String.Format("UPDATE lib_nddlocation
                        SET ")

            ' As in UpdateNDDITEMCLASS, an unmatched LocationType leaves the SET clause empty.
            Select Case LocationType
                Case "mainlibflag"
                    strSQL1 += " mainlibflag = :locationstatus "
                    param.Add(New BelsaVik.Database.SQLParam(":locationstatus", LocationStatus, OracleDbType.Varchar2, 100))
                Case "homedelflag"
                    strSQL1 += " homedelflag = :locationstatus "
                    param.Add(New BelsaVik.Database.SQLParam(":locationstatus", LocationStatus, OracleDbType.Varchar2, 100))
                Case "pointdelflag"
                    strSQL1 += " pointdelflag = :locationstatus "
                    param.Add(New BelsaVik.Database.SQLParam(":locationstatus", LocationStatus, OracleDbType.Varchar2, 100))
                    ' Only a status of exactly "0" adds duedateflag. If the caller omits it, "" is
                    ' bound, which Oracle stores as NULL, and GetNDDLOCATION then shows 'Restart'
                    ' for that row.
                    If LocationStatus = "0" Then
                        strSQL1 += ",duedateflag = :duedateflag"
                        param.Add(New BelsaVik.Database.SQLParam(":duedateflag", duedateflag, OracleDbType.Varchar2, 100))
                    End If
                Case "filedelflag"
                    strSQL1 += " filedelflag = :locationstatus "
                    param.Add(New BelsaVik.Database.SQLParam(":locationstatus", LocationStatus, OracleDbType.Varchar2, 100))
            End Select

            ' An empty LOCATIONID adds no WHERE, so the flag is written to every location row.
            If LOCATIONID.Length <> 0 Then
                strSQL1 += " WHERE
                                locationid = :locationid"
                param.Add(New BelsaVik.Database.SQLParam(":locationid", LOCATIONID, OracleDbType.Varchar2, 100))
            End If

            ' False comes back without a message box when Execute reports its error through
            ' GetError. An exception instead goes to the catch, which shows one.
            db.Execute(strSQL1, param.ToArray)
            If db.GetError <> "" Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            UpdateNDDLOCATION = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "30", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
    End Function
    ''' <summary>
    ''' Rewrites every editable column of one location in a single statement, including shippingcost
    ''' and duedateflag, all bound as Varchar2 text.
    ''' </summary>
    Friend Shared Function UpdateNDDLOCATION(ByVal LOCATIONID As String, ByVal shippingcost As String, ByVal mainlibflag As String, ByVal homedelflag As String, ByVal pointdelflag As String, ByVal filedelflag As String, ByVal duedateflag As String) As Boolean

        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "UPDATE lib_nddlocation
                        SET
                            shippingcost = :shippingcost,
                            mainlibflag = :mainlibflag,
                            homedelflag = :homedelflag,
                            pointdelflag = :pointdelflag,
                            filedelflag = :filedelflag,
                            duedateflag = :duedateflag
                        WHERE
                            LOCATIONID = :locationid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":shippingcost", shippingcost, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":mainlibflag", mainlibflag, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":homedelflag", homedelflag, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":pointdelflag", pointdelflag, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":filedelflag", filedelflag, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":duedateflag", duedateflag, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":locationid", LOCATIONID, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            UpdateNDDLOCATION = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "31", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function

    ''' <summary>
    ''' With exactly two string arguments the compiler picks this overload, because the flag-by-name
    ''' overload needs at least three. Only mainlibflag changes.
    ''' </summary>
    Friend Shared Function UpdateNDDLOCATION(ByVal LOCATIONID As String, ByVal mainlibflag As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "UPDATE lib_nddlocation
                        SET
                            mainlibflag = :mainlibflag
                        WHERE
                            LOCATIONID = :locationid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":mainlibflag", mainlibflag, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":locationid", LOCATIONID, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            UpdateNDDLOCATION = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "32", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
    End Function
    ''' <summary>
    ''' Counts companies whose name matches keySearch with LIKE, leaving out the row with id
    ''' LogCoID. The count comes back as text. Wildcards in keySearch are passed through as given,
    ''' so an exact-name check needs a key without % or _.
    ''' </summary>
    Friend Shared Function GetDupNDDLOGISTICCOMP(ByVal keySearch As String, ByVal LogCoID As String) As String
        Dim strSQL1 As String = ""
        Dim RES1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim param As New List(Of BelsaVik.Database.SQLParam)
        Try

            strSQL1 = "SELECT
                            COUNT(*) as LogCo
                        FROM
                            LIB_NDDLOGISTICCOMP
                        WHERE
                            logisticcompname LIKE :keysearch "
            param.Add(New BelsaVik.Database.SQLParam(":keysearch", keySearch, OracleDbType.Varchar2, 4000))

            ' Only Nothing skips the exclusion. Any other value, including an empty string, adds
            ' the <> condition.
            If Not LogCoID Is Nothing Then
                strSQL1 += " AND logisticcompid <> :logcoid"
                param.Add(New BelsaVik.Database.SQLParam(":logcoid", LogCoID, OracleDbType.Varchar2, 100))
            End If

            RES1 = db.GetResult(strSQL1, param.ToArray)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "33", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return RES1
    End Function
    ''' <summary>
    ''' Active points only (status 1). typename gives 'Put on site' for type 1, 'Delivery on time'
    ''' for type 2, and '' otherwise. Points removed by DelNDDPOINT drop out here because of the
    ''' status filter.
    ''' </summary>
    Friend Shared Function GetNDDPOINT() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            pointid,
                            pointname,
                            mappath,
                            pointtype,
                            CASE
                                WHEN pointtype = 1 THEN 'Put on site'
                                WHEN pointtype = 2 THEN 'Delivery on time'
                                ELSE ''
                            END AS typename,
                            status
                        FROM
                            lib_nddpoint
                        WHERE
                            status = 1
                        ORDER BY
                            pointname"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "34", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Locations in lib_nddlocation whose pointdelflag is 1, with Thai names, ordered by name.
    ''' </summary>
    Friend Shared Function GetNDDLOCATIONPOINT() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            nloc.locationid,
                            loc.locationnamethai
                        FROM
                            lib_nddlocation   nloc
                            INNER JOIN lib_location      loc ON nloc.locationid = loc.locationid
                        WHERE
                            nloc.pointdelflag = 1
                        ORDER BY
                            loc.locationnamethai ASC"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "35", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function
    ''' <summary>
    ''' True means no other active point already uses this name. POINTID leaves out the point being
    ''' edited, so renaming a point to its own current name still passes. Inactive points are not
    ''' counted, so their names can be reused.
    ''' </summary>
    Friend Shared Function GetDuplicatePointName(ByVal PointNAME As String, Optional ByVal POINTID As String = "") As Boolean
        Dim strSQL1 As String = ""
        Dim RES1 As Boolean
        Dim db As New BelsaVik.Database.DbExecute
        Dim param As New List(Of BelsaVik.Database.SQLParam)
        Try

            strSQL1 = "SELECT
                            COUNT(pointid) AS pointid
                        FROM
                            lib_nddpoint
                        WHERE
                            status = 1 "

            ' An empty POINTID, the default when adding, skips the exclusion. The pointname
            ' condition is appended after it, and the parameters are added in the same order.
            If POINTID.Length <> 0 Then
                strSQL1 += " AND pointid <> :pointid"
                param.Add(New BelsaVik.Database.SQLParam(":pointid", POINTID, OracleDbType.Varchar2, 100))
            End If

            strSQL1 += " AND pointname = :pointname"
            param.Add(New BelsaVik.Database.SQLParam(":pointname", PointNAME, OracleDbType.Varchar2, 4000))

            Dim ret As String = db.GetResult(strSQL1, param.ToArray)

            ' Only the text "0" counts as free; any other count, or an empty result, gives False.
            ' An exception also gives False, the same as a duplicate.
            If ret = "0" Then
                RES1 = True
            Else
                RES1 = False
            End If

        Catch ex As Exception
            RES1 = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "36", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return RES1

    End Function

    ''' <summary>
    ''' Computes the next point id as the highest existing id plus one. Inactive points are counted
    ''' too, so a soft-deleted id is never issued again. Nothing is reserved, so two callers running
    ''' at once can receive the same id.
    ''' </summary>
    Friend Shared Function GetPointID() As String
        Dim strSQL1 As String = ""
        Dim RES1 As String

        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "select max(pointid) pointid from LIB_NDDPOINT"

            Dim ret As String = db.GetResult(strSQL1)

            ' An empty result gives "1", which is the first id issued when GetResult returns an
            ' empty string for the NULL that MAX yields on an empty table.
            If ret = "" Then
                RES1 = "1"
            Else
                ' CInt parses the text, and the sum is converted back to String for RES1. For
                ' example, "41" becomes "42"; text that is not a number throws and ends in the
                ' catch.
                RES1 = CInt(ret) + 1
            End If

        Catch ex As Exception
            ' An empty string tells the caller no id could be produced.
            RES1 = ""
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "37", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return RES1

    End Function

    ''' <summary>
    ''' Inserts a point with an id supplied by the caller, typically the value from GetPointID. Name
    ''' and map path are bound with size 4000.
    ''' </summary>
    Friend Shared Function InsertNDDPOINT(ByVal pointid As String, ByVal pointname As String, ByVal MAPPATH As String, ByVal pointtype As String, ByVal status As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = " INSERT INTO lib_nddpoint (
                                pointid,
                                pointname,
                                MAPPATH,
                                pointtype,
                                status
                            ) VALUES (
                                :pointid,
                                :pointname,
                                :mappath,
                                :pointtype,
                                :status
                            )"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":pointid", pointid, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":pointname", pointname, OracleDbType.Varchar2, 4000),
                                                               New BelsaVik.Database.SQLParam(":mappath", MAPPATH, OracleDbType.Varchar2, 4000),
                                                               New BelsaVik.Database.SQLParam(":pointtype", pointtype, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":status", status, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            InsertNDDPOINT = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "38", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Rewrites every column of one point, keyed by pointid. Setting status to 0 here has the same
    ''' effect as DelNDDPOINT.
    ''' </summary>
    Friend Shared Function UpdateNDDPOINT(ByVal pointid As String, ByVal pointname As String, ByVal MAPPATH As String, ByVal pointtype As String, ByVal status As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = " UPDATE lib_nddpoint
                            SET
                                pointname = :pointname,
                                mappath = :mappath,
                                pointtype = :pointtype,
                                status = :status
                            WHERE
                                POINTID = :pointid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":pointname", pointname, OracleDbType.Varchar2, 4000),
                                                               New BelsaVik.Database.SQLParam(":mappath", MAPPATH, OracleDbType.Varchar2, 4000),
                                                               New BelsaVik.Database.SQLParam(":pointtype", pointtype, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":status", status, OracleDbType.Varchar2, 100),
                                                               New BelsaVik.Database.SQLParam(":pointid", pointid, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            UpdateNDDPOINT = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "39", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Soft delete: the row stays with status '0', so its point links in lib_nddpointlink remain.
    ''' GetNDDPOINT and the duplicate-name check skip it.
    ''' </summary>
    Friend Shared Function DelNDDPOINT(ByVal pointid As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "UPDATE lib_nddpoint
                        SET
                            status = '0'
                        WHERE
                            pointid = :pointid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":pointid", pointid, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            DelNDDPOINT = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "40", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function

    ''' <summary>
    ''' Lists a location's point links with point details. trunc(sysdate,'D') is the first day of
    ''' the current week under the session's territory settings; adding dayofweek days and
    ''' formatting as 'DY' in American gives an abbreviation such as MON. TIME shows the first four
    ''' stored characters as HH:MM, so "141500" reads "14:15". locationid is ByRef but is only read.
    ''' </summary>
    Friend Shared Function GetNDDPOINTLINK(ByRef locationid As String) As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "SELECT
                            npl.pointlinkid   pointlinkid,
                            npl.dayofweek     dayofweek,
                            to_char(npl.dayofweek+trunc(sysdate,'D'),'DY','NLS_DATE_LANGUAGE=AMERICAN') as day ,
                            npl.pointtime     pointtime,
                                    (CASE WHEN NPL.POINTTIME IS NULL THEN 
                                                '' 
                                       ELSE 
                                             SUBSTR(NPL.POINTTIME, 1, 2)||':'||SUBSTR(NPL.POINTTIME, 3, 2)

                                       END)     AS TIME,
                            npl.locationid    locationid,
                            npl.pointid       pointid,
                            np.pointname      pointname,
                            np.pointtype      pointtype,
                             CASE
                                WHEN pointtype = 1 THEN
                                    'Put on site'
                                WHEN pointtype = 2 THEN
                                    'Delivery on time'
                                ELSE
                                    ''
                            END AS typename
                        FROM
                            lib_nddpointlink   npl
                            INNER JOIN lib_nddpoint       np ON npl.pointid = np.pointid
                        WHERE
                            locationid = :locationid
                        ORDER BY
                            POINTID ASC,
                            dayofweek ASC,
                            pointtime ASC"

            DT1 = db.GetRows(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)})
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "41", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Adds one point link. Day and time are optional, and each is added to the column list and to
    ''' the value list only when non-empty, so omitted ones stay NULL.
    ''' </summary>
    Friend Shared Function InsertNDDPOINTLINK(ByVal POINTLINKID As String, ByVal pointid As String, ByVal location As String, Optional ByVal DayOfWeekID As String = "", Optional ByVal POINTTIME As String = "") As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim param As New List(Of BelsaVik.Database.SQLParam)
        Try

            strSQL1 = "INSERT INTO LIB_NDDPOINTLINK (
                            pointlinkid,
                            locationid,
                            pointid"

            ' The column names added here and the placeholders added below must stay in the same
            ' order: day first, then time.
            If DayOfWeekID <> "" Then
                strSQL1 += ",DAYOFWEEK "
            End If

            If POINTTIME <> "" Then
                strSQL1 += ",POINTTIME "
            End If


            strSQL1 += "            ) VALUES (
                            :pointlinkid,
                            :locationid,
                            :pointid "
            param.Add(New BelsaVik.Database.SQLParam(":pointlinkid", POINTLINKID, OracleDbType.Varchar2, 100))
            param.Add(New BelsaVik.Database.SQLParam(":locationid", location, OracleDbType.Varchar2, 100))
            param.Add(New BelsaVik.Database.SQLParam(":pointid", pointid, OracleDbType.Varchar2, 100))

            If DayOfWeekID <> "" Then
                strSQL1 += ",:dayofweek "
                param.Add(New BelsaVik.Database.SQLParam(":dayofweek", DayOfWeekID, OracleDbType.Varchar2, 100))
            End If

            If POINTTIME <> "" Then
                ' Pads the time on the right with zeros up to six characters. For example, "1415"
                ' becomes "141500", which GetNDDPOINTLINK shows as "14:15". A value already six
                ' characters or longer is left as it is.
                Do While POINTTIME.Length < 6
                    POINTTIME = String.Format("{0}0", POINTTIME)
                Loop
                strSQL1 += ",:pointtime "
                param.Add(New BelsaVik.Database.SQLParam(":pointtime", POINTTIME, OracleDbType.Varchar2, 100))
            End If

            ' The closing parenthesis is added only after every optional placeholder.
            strSQL1 = strSQL1 & " )"

            db.Execute(strSQL1, param.ToArray)

            Return True
        Catch ex As Exception
            InsertNDDPOINTLINK = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "42", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function

    ''' <summary>
    ''' Same max plus one rule as GetPointID, applied to lib_nddpointlink. It only reads; the insert
    ''' is done by InsertNDDPOINTLINK with the returned id. An empty result gives "1", and an
    ''' exception gives "".
    ''' </summary>
    Friend Shared Function InsertNDDPOINTLINKID() As String
        Dim strSQL1 As String = ""
        Dim RES1 As String

        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "select max(pointlinkid) pointlinkid from LIB_NDDPOINTLINK"

            Dim ret As String = db.GetResult(strSQL1)

            If ret = "" Then
                RES1 = "1"
            Else
                RES1 = CInt(ret) + 1
            End If

        Catch ex As Exception
            RES1 = ""
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "43", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return RES1

    End Function
    ''' <summary>
    ''' Removes every link of a point. When locationid is given, only the links at that location are
    ''' removed.
    ''' </summary>
    Friend Shared Function DelNDDPOINTLINK(ByVal pointid As String, Optional locationid As String = "") As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim param As New List(Of BelsaVik.Database.SQLParam)
        Try

            strSQL1 = "DELETE FROM lib_nddpointlink
                            WHERE
                                pointid = :pointid"
            param.Add(New BelsaVik.Database.SQLParam(":pointid", pointid, OracleDbType.Varchar2, 100))

            If locationid <> "" Then
                strSQL1 = strSQL1 & " AND locationid = :locationid"
                param.Add(New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100))
            End If

            db.Execute(strSQL1, param.ToArray)

            Return True
        Catch ex As Exception
            DelNDDPOINTLINK = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "44", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Deletes the point links of a comma-separated list of locations, the same shape
    ''' GetNDDLOCATIONIDLIST returns, binding each id as its own parameter instead of pasting the
    ''' list into the SQL.
    ''' </summary>
    Friend Shared Function DelNDDPOINTLINKbyLocation(ByVal locationid As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            ' Appending "" turns Nothing into an empty string, so Split still returns one element
            ' and the loop builds one parameter.
            Dim ids() As String = (locationid & "").Split(","c)
            Dim names(ids.Length - 1) As String
            Dim param(ids.Length - 1) As BelsaVik.Database.SQLParam
            For n As Integer = 0 To ids.Length - 1
                ' Each id gets a numbered name. For example, "3, 7" gives :locationid0 = "3" and
                ' :locationid1 = "7", with Trim removing the space.
                names(n) = ":locationid" & n
                param(n) = New BelsaVik.Database.SQLParam(names(n), ids(n).Trim, OracleDbType.Varchar2, 100)
            Next

            ' The names are joined into the IN list, so the example above reads "in
            ' (:locationid0,:locationid1)". The param array follows the same order.
            strSQL1 = String.Format("DELETE FROM lib_nddpointlink
                            WHERE locationid in ({0})", String.Join(",", names))

            db.Execute(strSQL1, param)

            Return True
        Catch ex As Exception
            DelNDDPOINTLINKbyLocation = False
            ' The message code repeats the one used by DelNDDPOINTLINK, so the text after the line
            ' break is what tells the two apart.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "44", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
    ''' <summary>
    ''' Returns the day and time rows of one point at one location, with the same day and TIME
    ''' formatting as GetNDDPOINTLINK, ordered by day and then time.
    ''' </summary>
    Friend Shared Function GetNDDPOINTLINKTime(ByVal pointid As String, ByVal locationid As String) As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "SELECT
                            dayofweek,
                            to_char(dayofweek + trunc(sysdate, 'D'), 'DY', 'NLS_DATE_LANGUAGE=AMERICAN') AS day,
                            pointtime,
                            (CASE WHEN POINTTIME IS NULL THEN 
                                        '' 
                               ELSE 
                                     SUBSTR(POINTTIME, 1, 2)||':'||SUBSTR(POINTTIME, 3, 2)

                               END)     AS TIME
                        FROM
                            lib_nddpointlink
                        WHERE
                            pointid = :pointid
                            AND locationid = :locationid
                        ORDER BY
                            pointid ASC,
                            dayofweek ASC,
                            pointtime ASC"

            DT1 = db.GetRows(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":pointid", pointid, OracleDbType.Varchar2, 100),
                                                                     New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)})
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "45", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function
    ''' <summary>
    ''' LISTAGG packs every id in lib_nddlocation into one comma-separated string in ascending
    ''' order. For example, ids 2, 5 and 9 give "2,5,9". LISTAGG fails once the joined text exceeds
    ''' the database's string length limit, and the catch then leaves RES1 as "".
    ''' </summary>
    Friend Shared Function GetNDDLOCATIONIDLIST() As String
        Dim strSQL1 As String = ""
        Dim RES1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "SELECT
                            LISTAGG(locationid, ',') WITHIN GROUP(
                                ORDER BY
                                    locationid
                            ) AS locationid
                        FROM
                            lib_nddlocation"

            RES1 = db.GetResult(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "46", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return RES1
    End Function

    ''' <summary>
    ''' Collections not yet in lib_nddcollection. As with the other full outer join lookups,
    ''' lib_nddcollection rows without a lib_collection match come back with null id and name.
    ''' </summary>
    Friend Shared Function GetCOLLECTION() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL1 = "SELECT
                            cl.collectionid,
                            cl.collectionname
                        FROM
                            lib_collection      cl
                            FULL OUTER JOIN lib_nddcollection   ncl ON cl.collectionid = ncl.collectionid
                        WHERE
                            cl.collectionid IS NULL
                            OR ncl.collectionid IS NULL
                        ORDER BY
                            cl.collectionname ASC"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "47", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Collections already in lib_nddcollection, joined to lib_collection for their names. Its
    ''' error code is the same as GetCOLLECTION's.
    ''' </summary>
    Friend Shared Function GetNDDCOLLECTION() As DataTable
        Dim strSQL1 As String = ""
        Dim DT1 As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "SELECT
                            ncl.collectionid,
                            cl.collectionname
                        FROM
                            lib_nddcollection   ncl
                            INNER JOIN lib_collection      cl ON ncl.collectionid = cl.collectionid
                        ORDER BY
                            cl.collectionname ASC"

            DT1 = db.GetRows(strSQL1)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "47", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try
        Return DT1
    End Function

    ''' <summary>
    ''' Adds one collection id. Its error code repeats one used elsewhere, so only the message text
    ''' tells the failures apart.
    ''' </summary>
    Friend Shared Function InsertNDDCOLLECTION(ByVal collectionid As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "INSERT INTO lib_nddcollection ( collectionid ) VALUES ( :collectionid )"
            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":collectionid", collectionid, OracleDbType.Varchar2, 100)})
            Return True
        Catch ex As Exception
            InsertNDDCOLLECTION = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "38", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function

    ''' <summary>
    ''' Removes the collection from lib_nddcollection only, so it shows up again in GetCOLLECTION.
    ''' </summary>
    Friend Shared Function DelNDDCOLLECTION(ByVal collectionid As String) As Boolean
        Dim strSQL1 As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try

            strSQL1 = "DELETE FROM LIB_NDDCOLLECTION WHERE COLLECTIONID = :collectionid"

            db.Execute(strSQL1, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":collectionid", collectionid, OracleDbType.Varchar2, 100)})

            Return True
        Catch ex As Exception
            DelNDDCOLLECTION = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 0, "38", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            db.CloseConn()
        End Try

    End Function
#End Region

End Class
