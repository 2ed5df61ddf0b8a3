''' <summary>
''' Reads and writes rows of the lib_ptfaculty table and holds one faculty record in public fields.
''' GetFaculty fills those fields, and SetFaculty and UpdateFaculty send them back as bind
''' parameters. The shared members need no instance: GetAllFaculty returns a whole DataTable, and
''' both DeleteFaculty overloads mark rows inactive by writing status 0 instead of removing them.
''' Every method shows its own failure in a message box and returns Nothing or False rather than
''' throwing. UpdateFaculty keys on the id that GetFaculty loaded, so an instance must be loaded
''' before it is updated.
''' </summary>
Public Class Faculty
    Const FormID As Integer = 121
    'Database Variables
    Private FACULTYID_ As Integer
    Public InitialTH As String
    Public InitialEN As String
    Public NameTH As String
    Public NameEN As String
    ''' <summary>
    ''' Stored as an integer here but bound as a Varchar2 string on insert and update. The delete
    ''' methods write 0 to this column, and GetAllFaculty treats 1 as the active value.
    ''' </summary>
    Public Statusid As Integer
    ''' <summary>
    ''' Instance field reused by GetFaculty, SetFaculty and UpdateFaculty, each of which overwrites
    ''' it completely before use. The shared methods declare their own local strSQL instead, because
    ''' they cannot reach this field.
    ''' </summary>
    Private strSQL As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the record for keyid straight away. The Boolean result of GetFaculty is discarded, so
    ''' a failed or empty lookup still yields an object, with id 0 and empty fields.
    ''' </summary>
    Public Sub New(ByVal keyid As String)
        GetFaculty(keyid)
    End Sub

    ''' <summary>
    ''' Exposes the numeric key as text, so an unloaded instance reports "0".
    ''' </summary>
    ReadOnly Property facultyid As String
        Get
            Return FACULTYID_.ToString
        End Get
    End Property

    ''' <summary>
    ''' Returns all faculties ordered by Thai name, or only those whose status is 1 when onlyActive
    ''' is True. On a database error or an exception it shows the message and returns Nothing, so
    ''' callers must check for Nothing before binding the result.
    ''' </summary>
    Public Shared Function GetAllFaculty(Optional ByVal onlyActive As Boolean = False) As DataTable
        Dim dtout As DataTable, dtresult As DataTable
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Try
            Dim strSQL As String = "select facultyid, facultyinitialthai, facultyinitialeng, "
            strSQL += " facultynamethai, facultynameeng, facultystatus from lib_ptfaculty "
            ' The filter is appended before the order by clause, because SQL requires the where
            ' clause to come first.
            If onlyActive Then
                strSQL += " where facultystatus = 1"
            End If
            strSQL += " order by facultynamethai"
            Dim dblib As New BelsaVik.Database.DbExecute
            dtresult = dblib.GetRows(strSQL)
            If dblib.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & dblib.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
        Catch ex As Exception
            ' Exceptions use case "2" and a warning icon, while errors reported by the helper use
            ' case "1" and an error icon.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try

        dtout = dtresult
        Return dtout
    End Function

    ''' <summary>
    ''' Queries by id when val is given, otherwise without a where clause, and copies only the first
    ''' returned row into the fields. With an empty val this loads whichever row the database
    ''' returns first. It returns True even when no row matches, and then the fields keep their
    ''' earlier values.
    ''' </summary>
    Public Function GetFaculty(Optional ByVal val As String = "") As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Dim dtsel As DataTable
        Dim dblib As New BelsaVik.Database.DbExecute
        Try
            strSQL = "select facultyid, facultyinitialthai, facultyinitialeng, facultynamethai, facultynameeng, facultystatus from lib_ptfaculty"
            ' The id is passed as a bind parameter rather than joined into the SQL text.
            If val <> "" Then
                strSQL += " where facultyid = :facultyid"
                lstP = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":facultyid", val)}
                dtsel = dblib.GetRows(strSQL, lstP)
            Else
                dtsel = dblib.GetRows(strSQL)
            End If
            If dblib.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbNewLine & dblib.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' A row with a null facultyid or facultystatus cannot be converted to Integer. The
            ' resulting exception is caught below, and the method returns False with code "2.2".
            If dtsel.Rows.Count > 0 Then
                FACULTYID_ = dtsel.Rows(0).Item("facultyid")
                InitialTH = dtsel.Rows(0).Item("facultyinitialthai").ToString
                InitialEN = dtsel.Rows(0).Item("facultyinitialeng").ToString
                NameTH = dtsel.Rows(0).Item("facultynamethai").ToString
                NameEN = dtsel.Rows(0).Item("facultynameeng").ToString
                Statusid = dtsel.Rows(0).Item("facultystatus")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Inserts the current field values as a new row. The key comes from lib_ptfaculty_seq.nextval
    ''' inside the statement, so any id held by this instance is ignored.
    ''' </summary>
    Public Function SetFaculty() As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Dim dblib As BelsaVik.Database.DbExecute
        Try
            strSQL = "insert into lib_ptfaculty("
            strSQL += " facultyid, facultyinitialthai, facultyinitialeng,"
            strSQL += " facultynamethai, facultynameeng, facultystatus)"
            strSQL += " values( lib_ptfaculty_seq.nextval, :facultyinitialthai, :facultyinitialeng,"
            strSQL += " :facultynamethai, :facultynameeng, :facultystatus)"

            ' Every value, including the numeric status, is bound as Varchar2 with size 100, and
            ' the database is left to convert the status string.
            lstP = New BelsaVik.Database.SQLParam() {
                New BelsaVik.Database.SQLParam(":facultyinitialthai", InitialTH, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":facultyinitialeng", InitialEN, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":facultynamethai", NameTH, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":facultynameeng", NameEN, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":facultystatus", Statusid.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}

            dblib = New BelsaVik.Database.DbExecute
            dblib.Execute(strSQL, lstP)
            If dblib.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbNewLine & dblib.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes all five fields back to the row whose id is in FACULTYID_. Call GetFaculty first; on
    ''' an unloaded instance the where clause matches facultyid 0.
    ''' </summary>
    Public Function UpdateFaculty() As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Dim dblib As BelsaVik.Database.DbExecute

        Try
            strSQL = "update lib_ptfaculty set"
            strSQL += " facultyinitialthai = :facultyinitialthai"
            strSQL += " ,facultyinitialeng = :facultyinitialeng"
            strSQL += " ,facultynamethai = :facultynamethai"
            strSQL += " ,facultynameeng = :facultynameeng"
            strSQL += " ,facultystatus = :facultystatus"
            strSQL += " where facultyid = :facultyid"

            ' The bind names match the placeholders in strSQL, and facultyid supplies the key for
            ' the where clause.
            lstP = New BelsaVik.Database.SQLParam() {
                New BelsaVik.Database.SQLParam(":facultyinitialthai", InitialTH, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":facultyinitialeng", InitialEN, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":facultynamethai", NameTH, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":facultynameeng", NameEN, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":facultystatus", Statusid.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":facultyid", facultyid.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)
            }


            dblib = New BelsaVik.Database.DbExecute
            dblib.Execute(strSQL, lstP)
            If dblib.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbNewLine & dblib.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Soft delete of one faculty: sets its status to 0 and leaves the row in place, so
    ''' GetAllFaculty(True) no longer lists it.
    ''' </summary>
    Public Shared Function DeleteFaculty(ByVal val As String) As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing

        Try
            Dim strSQL As String = "update lib_ptfaculty set facultystatus = :status"
            strSQL += " where facultyid = :facultyid"

            lstP = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":status", "0"),
                New BelsaVik.Database.SQLParam(":facultyid", val)}

            Dim dblib As New BelsaVik.Database.DbExecute
            dblib.Execute(strSQL, lstP)
            If dblib.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & vbNewLine & dblib.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Soft deletes several faculties in one transaction, so either every listed id gets status 0
    ''' or none does. An empty list commits nothing and returns True.
    ''' </summary>
    Public Shared Function DeleteFaculty(ByVal lstval As List(Of String)) As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Dim blnResult As Boolean = False
        Dim strSQL As String

        Dim dblib As New BelsaVik.Database.DbExecute
        With dblib
            ' Opens the connection itself, because the command and transaction below must share
            ' one open connection.
            If .OpenConn Then
                Dim objCmd As Oracle.ManagedDataAccess.Client.OracleCommand = .Conn.CreateCommand
                Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction = .Conn.BeginTransaction
                objCmd.Transaction = trans
                Try
                    strSQL = "update lib_ptfaculty set facultystatus = :status"
                    strSQL += " where facultyid = :facultyid"

                    ' Parameters are cleared on each pass so the command never carries the
                    ' previous id's bindings. A duplicate id just updates the same row twice.
                    For Each strval As String In lstval
                        objCmd.Parameters.Clear()
                        objCmd.Parameters.Add(":status", "0")
                        objCmd.Parameters.Add(":facultyid", strval)
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                    Next
                    trans.Commit()
                    blnResult = True
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    blnResult = False
                    ' Rollback undoes any updates already run for earlier ids in the list.
                    trans.Rollback()
                Finally
                    ' Closes the connection whether the batch committed or was rolled back.
                    .CloseConn()
                End Try
            Else
                ' Reached when the connection could not be opened. No transaction exists on this
                ' path, so there is nothing to roll back.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "2") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                blnResult = False
            End If
        End With

        Return blnResult
    End Function
End Class
