' Loads, adds, edits and soft-deletes rows of the lib_prefix table through DbExecute, and holds
' one row's columns in public fields. GetPrefix fills the fields from the database. SetPrefix
' inserts them as a new row. UpdatePrefix writes them back to the row whose id GetPrefix loaded,
' so an instance must be loaded before it is updated. Deleting only sets prefixstatus to "0",
' either for one id or for a list inside a single transaction. Each failure is shown in a message
' box whose code joins "01", FormID, a per-method number and "1" for an error from GetError or "2"
' for a caught exception; the method then returns Nothing or False.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class Prefix
    ''' <summary>
    ''' Second part of every message code shown by this class; each method puts its own number, 1 to
    ''' 6, in the third part.
    ''' </summary>
    Private Const FormID As Integer = 119
    ''' <summary>
    ''' Key of the loaded row. It stays 0 until GetPrefix finds a row and is only exposed as text
    ''' through prefixid.
    ''' </summary>
    Private PREFIXID_ As Integer
    Public NameTH As String
    Public NameEN As String
    Public ABBNAMETH As String
    Public ABBNAMEEN As String
    ''' <summary>
    ''' Holds the raw prefixstatus text. SetPrefix ignores it and always inserts "1", and
    ''' UpdatePrefix does not write it.
    ''' </summary>
    Public statusid As String

    ''' <summary>
    ''' Shared by the instance methods. Each one rebuilds it from scratch before running, so no SQL
    ''' text carries over between calls.
    ''' </summary>
    Dim strSQL As String = ""

    Sub New()

    End Sub

    ''' <summary>
    ''' Loads the row for keyid straight away. The Boolean result is dropped, so a missing row or a
    ''' failure leaves the fields at their defaults and prefixid reads "0".
    ''' </summary>
    Sub New(keyid As String)
        GetPrefix(keyid)
    End Sub

    ReadOnly Property prefixid As String
        Get
            Return PREFIXID_.ToString
        End Get
    End Property

    ''' <summary>
    ''' Feeds list displays with every row except prefixid 0, sorted by Thai name. Rows with status
    ''' "0" are still included, because the filter is on id, not status.
    ''' </summary>
    Shared Function GetAllPrefix() As DataTable
        Dim dt As DataTable
        Dim param() As SQLParam = Nothing
        Dim Executer As DbExecute
        Dim strSQL As String
        Try
            strSQL = "select prefixid, prefixnamethai, prefixnameeng, prefixabbnamethai, prefixabbnameeng, prefixstatus " &
                     "from lib_prefix " &
                     "where prefixid <> 0 " &
                     "order by prefixnamethai"

            Executer = New DbExecute
            dt = Executer.GetRows(strSQL)
            ' DbExecute reports query errors through GetError instead of throwing, so an empty
            ' string is the success test here.
            If Executer.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & Executer.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Reads the row for val into the fields. With val empty the query has no where clause, and the
    ''' first row the database returns is used. Finding no row still returns True and leaves the
    ''' fields unchanged, so the result alone does not tell a missing key from a hit.
    ''' </summary>
    Function GetPrefix(Optional val As String = "") As Boolean
        Dim dt As DataTable
        Dim param() As SQLParam = Nothing
        Dim Executer As New DbExecute

        Try
            strSQL = "select prefixid, prefixnamethai, prefixnameeng, prefixabbnamethai, prefixabbnameeng, prefixstatus " &
                     "from lib_prefix"
            If val <> "" Then
                strSQL &= " where prefixid = :prefixid"
                ' The id is bound as Varchar2 text and compared with prefixid by the database, so
                ' callers pass it as a string, e.g. "5".
                param = {New SQLParam(":prefixid", val, OracleDbType.Varchar2, 100)}
                dt = Executer.GetRows(strSQL, param)
            Else
                dt = Executer.GetRows(strSQL)
            End If
            If Executer.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & Executer.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If dt.Rows.Count > 0 Then
                ' CInt throws if prefixid is null or not numeric; the Catch then shows code 2.2
                ' and returns False.
                PREFIXID_ = CInt(dt.Rows(0).Item("prefixid"))
                NameTH = dt.Rows(0).Item("prefixnamethai").ToString
                NameEN = dt.Rows(0).Item("prefixnameeng").ToString
                ABBNAMETH = dt.Rows(0).Item("prefixabbnamethai").ToString
                ABBNAMEEN = dt.Rows(0).Item("prefixabbnameeng").ToString
                statusid = dt.Rows(0).Item("prefixstatus").ToString
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Inserts the fields as a new row with its key taken from lib_prefix_seq.nextval. PREFIXID_ is
    ''' not set from the new key, so prefixid still reads whatever was loaded before, e.g. "0" on a
    ''' fresh instance.
    ''' </summary>
    Function SetPrefix() As Boolean
        Dim param() As SQLParam = Nothing
        Dim Executer As DbExecute
        Try
            strSQL = " insert into lib_prefix("
            strSQL &= " prefixid, prefixnamethai, prefixnameeng,"
            strSQL &= " prefixabbnamethai, prefixabbnameeng, prefixstatus)"
            strSQL &= " values(  lib_prefix_seq.nextval , :prefixnamethai, :prefixnameeng,"
            strSQL &= " :prefixabbnamethai, :prefixabbnameeng, :prefixstatus)"
            ' Status is fixed at "1" whatever statusid holds, so each inserted prefix starts with
            ' the opposite of the "0" written by DeletePrefix.
            param = {New SQLParam(":prefixnamethai", NameTH, OracleDbType.Varchar2, 100),
                     New SQLParam(":prefixnameeng", NameEN, OracleDbType.Varchar2, 100),
                     New SQLParam(":prefixabbnamethai", ABBNAMETH, OracleDbType.Varchar2, 100),
                     New SQLParam(":prefixabbnameeng", ABBNAMEEN, OracleDbType.Varchar2, 100),
                     New SQLParam(":prefixstatus", "1", OracleDbType.Varchar2, 100)}

            Executer = New DbExecute
            Executer.Execute(strSQL, param)
            If Executer.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbCrLf & Executer.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes the four name fields back to the row keyed by prefixid. prefixstatus is left as
    ''' stored, so in this class only DeletePrefix changes status.
    ''' </summary>
    Function UpdatePrefix() As Boolean
        Dim param() As SQLParam = Nothing
        Dim Executer As DbExecute
        Try

            strSQL = "update lib_prefix set"
            strSQL &= " prefixnamethai = :prefixnamethai,"
            strSQL &= " prefixnameeng = :prefixnameeng,"
            strSQL &= " prefixabbnamethai = :prefixabbnamethai,"
            strSQL &= " prefixabbnameeng = :prefixabbnameeng"
            strSQL &= " where prefixid = :prefixid"
            ' The key comes from the loaded PREFIXID_, so GetPrefix or New(keyid) must have run
            ' first for the update to reach the intended row.
            param = {New SQLParam(":prefixnamethai", NameTH, OracleDbType.Varchar2, 100),
                     New SQLParam(":prefixnameeng", NameEN, OracleDbType.Varchar2, 100),
                     New SQLParam(":prefixabbnamethai", ABBNAMETH, OracleDbType.Varchar2, 100),
                     New SQLParam(":prefixabbnameeng", ABBNAMEEN, OracleDbType.Varchar2, 100),
                     New SQLParam(":prefixid", prefixid.ToString, OracleDbType.Varchar2, 100)}

            Executer = New DbExecute
            Executer.Execute(strSQL, param)
            If Executer.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbCrLf & Executer.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Soft-deletes one prefix by setting its status to "0". The row stays in the table, and an id
    ''' with no row updates nothing and still returns True.
    ''' </summary>
    Shared Function DeletePrefix(val As String) As Boolean
        Dim param() As SQLParam = Nothing
        Try
            Dim cmd As String = "update lib_prefix set prefixstatus = :status"
            cmd &= " where prefixid = :prefixid"
            param = {New SQLParam(":status", "0", OracleDbType.Varchar2, 100),
                     New SQLParam(":prefixid", val, OracleDbType.Varchar2, 100)}
            Dim Executer As New DbExecute
            Executer.Execute(cmd, param)
            If Executer.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & vbCrLf & Executer.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Soft-deletes many prefixes on one connection and one transaction, so either all updates
    ''' commit or a failure on any id rolls back those already run. An empty list runs no update,
    ''' commits and returns True.
    ''' </summary>
    Shared Function DeletePrefix(lstval As List(Of String)) As Boolean
        Dim param() As SQLParam = Nothing
        Dim pass As Boolean = False
        Dim cmd As String
        Dim dbExec As New DbExecute
        With dbExec
            ' When no connection could be opened, the message shows the reason from GetError and
            ' nothing is executed.
            If .OpenConn = True Then
                Dim Command As OracleCommand = .Conn.CreateCommand
                Dim Transtition As OracleTransaction = .Conn.BeginTransaction
                Command.Transaction = Transtition
                Try
                    cmd = "update lib_prefix set prefixstatus = :status"
                    cmd &= " where prefixid = :prefixid"
                    For Each val As String In lstval
                        ' Parameters are cleared and added again for each id. ODP.NET binds by
                        ' position unless BindByName is set, so they are added in the same order
                        ' as :status and :prefixid appear in the text.
                        Command.Parameters.Clear()
                        Command.Parameters.Add(":status", CObj("0"))
                        Command.Parameters.Add(":prefixid", CObj(val))
                        Command.CommandText = cmd
                        ' An id that matches no row updates zero rows without raising, so it does
                        ' not cause a rollback.
                        Command.ExecuteNonQuery()
                    Next
                    Transtition.Commit()
                    pass = True
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    pass = False
                    Transtition.Rollback()
                Finally
                    ' Runs after both commit and rollback, so the connection opened above is
                    ' closed on every path through the Try.
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "2") & vbCrLf & dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                pass = False
            End If
        End With
        Return pass
    End Function
End Class
