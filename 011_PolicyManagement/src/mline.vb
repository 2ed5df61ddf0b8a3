''' <summary>
''' Reads and writes rows of the lib_ptline table, keeping one line record in public fields that
''' GetLine fills and that SetLine and UpdateLine write back as bind parameters. GetAllLine returns
''' every row as a DataTable without a status filter. The two DeleteLine overloads soft delete by
''' setting linestatus to 0, one row at a time or as a single transaction. Each method shows
''' failures in a message box with a code built from FormID and returns Nothing or False. UpdateLine
''' keys on the id loaded by GetLine, so load before updating.
''' </summary>
Public Class mline
    Const FormID As Integer = 122
    'Database Variables
    Private LINEID_ As Integer
    Public NAMETH As String
    Public NAMEEN As String
    Public Statusid As Integer
    Private strSQL As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Calls GetLine and ignores its result, so a failed lookup leaves an instance with id 0 and no
    ''' names.
    ''' </summary>
    Public Sub New(ByVal keyid As String)
        GetLine(keyid)
    End Sub

    ReadOnly Property lineid As String
        Get
            Return LINEID_.ToString
        End Get
    End Property

    ''' <summary>
    ''' Returns every line row, including inactive rows and any row with lineid 0, ordered by Thai
    ''' name. It returns Nothing on any failure.
    ''' </summary>
    Public Shared Function GetAllLine() As DataTable
        Dim dtout As DataTable, dtresult As DataTable
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Try
            Dim strSQL As String = "select lineid, linenamethai, linenameeng, linestatus from lib_ptline order by linenamethai"
            Dim dblib As New BelsaVik.Database.DbExecute
            dtresult = dblib.GetRows(strSQL)
            If dblib.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & dblib.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try

        dtout = dtresult
        Return dtout
    End Function

    ''' <summary>
    ''' Always excludes lineid 0. With an empty val this loads the first remaining row returned;
    ''' with a val it loads that id. It returns True even when nothing matches, and the fields are
    ''' then left unchanged.
    ''' </summary>
    Public Function GetLine(Optional ByVal val As String = "") As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Dim dtsel As DataTable
        Dim dblib As New BelsaVik.Database.DbExecute
        Try
            ' The trailing condition lets the optional id filter be appended with "and" in every
            ' case.
            strSQL = "select lineid, linenamethai, linenameeng, linestatus from lib_ptline where lineid <> 0 "
            If val <> "" Then
                strSQL += " and lineid = :lineid"
                lstP = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":lineid", val)}
                dtsel = dblib.GetRows(strSQL, lstP)
            Else
                dtsel = dblib.GetRows(strSQL)
            End If
            If dblib.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbNewLine & dblib.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' Null lineid or linestatus values fail the Integer conversion here, which is caught
            ' and reported as code "2.2".
            If dtsel.Rows.Count > 0 Then
                LINEID_ = dtsel.Rows(0).Item("lineid")
                NAMETH = dtsel.Rows(0).Item("linenamethai").ToString
                NAMEEN = dtsel.Rows(0).Item("linenameeng").ToString
                Statusid = dtsel.Rows(0).Item("linestatus")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Inserts a new row keyed by lib_ptline_seq.nextval. The new id is not read back into LINEID_.
    ''' </summary>
    Public Function SetLine() As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Dim dblib As BelsaVik.Database.DbExecute
        Try
            strSQL = "insert into lib_ptline("
            strSQL += " lineid, linenamethai,"
            strSQL += " linenameeng, linestatus)"
            strSQL += " values( lib_ptline_seq.nextval, :linenamethai,"
            strSQL += " :linenameeng, :linestatus)"

            lstP = New BelsaVik.Database.SQLParam() {
                New BelsaVik.Database.SQLParam(":linenamethai", NAMETH, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":linenameeng", NAMEEN, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":linestatus", Statusid.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)}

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
    ''' Overwrites both names and the status of the row whose id this instance holds.
    ''' </summary>
    Public Function UpdateLine() As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Dim dblib As BelsaVik.Database.DbExecute

        Try
            strSQL = "update lib_ptline set"
            strSQL += " linenamethai = :linenamethai,"
            strSQL += " linenameeng = :linenameeng,"
            strSQL += " linestatus = :linestatus"
            strSQL += " where lineid = :lineid"

            ' The status and id are both bound as Varchar2 strings of size 100, as in SetLine.
            lstP = New BelsaVik.Database.SQLParam() {
                New BelsaVik.Database.SQLParam(":linenamethai", NAMETH, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":linenameeng", NAMEEN, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":linestatus", Statusid.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                New BelsaVik.Database.SQLParam(":lineid", lineid.ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)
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
    ''' Marks one line inactive by setting linestatus to 0. The row is kept, and GetAllLine still
    ''' returns it.
    ''' </summary>
    Public Shared Function DeleteLine(ByVal val As String) As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing

        Try
            Dim strSQL As String = "update lib_ptline set linestatus = :status"
            strSQL += " where lineid = :lineid"

            lstP = New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":status", "0"),
                New BelsaVik.Database.SQLParam(":lineid", val)}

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
    ''' Sets status 0 for each listed id inside one transaction on one open connection. An exception
    ''' on any id rolls back the whole batch and returns False.
    ''' </summary>
    Public Shared Function DeleteLine(ByVal lstval As List(Of String)) As Boolean
        Dim lstP As BelsaVik.Database.SQLParam() = Nothing
        Dim blnResult As Boolean = False
        Dim strSQL As String

        Dim dblib As New BelsaVik.Database.DbExecute
        With dblib
            If .OpenConn Then
                Dim objCmd As Oracle.ManagedDataAccess.Client.OracleCommand = .Conn.CreateCommand
                Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction = .Conn.BeginTransaction
                objCmd.Transaction = trans
                Try
                    strSQL = "update lib_ptline set linestatus = :status"
                    strSQL += " where lineid = :lineid"

                    ' The command text and a fresh pair of parameters are set on each pass, and
                    ' each id runs as its own update within the shared transaction.
                    For Each strval As String In lstval
                        objCmd.Parameters.Clear()
                        objCmd.Parameters.Add(":status", "0")
                        objCmd.Parameters.Add(":lineid", strval)
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                    Next
                    trans.Commit()
                    blnResult = True
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    blnResult = False
                    ' Undoes the updates already run for earlier ids, so a partly processed list
                    ' leaves no rows changed.
                    trans.Rollback()
                Finally
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "2") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                blnResult = False
            End If
        End With

        Return blnResult
    End Function
End Class
