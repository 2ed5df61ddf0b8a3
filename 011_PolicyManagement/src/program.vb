' Loads, adds, edits and soft-deletes rows of the lib_ptprogram table through DbExecute, and holds
' one row's columns in public fields. GetProgram copies a row into the fields. SetProgram inserts
' them under a new sequence key. UpdateProgram writes every field, status included, back to the
' row whose id was loaded, so loading must come first. Deleting sets programstatus to "0" for one
' id or for a list in a single transaction. Each failure shows a message box coded "01", FormID, a
' per-method number and "1" for a GetError report or "2" for an exception, then returns Nothing or
' False.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class Program
    ''' <summary>
    ''' Second part of every message code shown by this class; each method puts its own number, 1 to
    ''' 6, in the third part.
    ''' </summary>
    Private Const FormID As Integer = 120
    ''' <summary>
    ''' Key of the loaded row. It stays 0 until GetProgram finds a row and is only exposed as text
    ''' through programid.
    ''' </summary>
    Private PROGRAMID_ As Integer
    Public InitialTH As String
    Public InitialEN As String
    Public NameTH As String
    Public NameEN As String
    ''' <summary>
    ''' Read with CInt and bound back as text, e.g. 3 becomes "3".
    ''' </summary>
    Public FACULTYID As Integer
    ''' <summary>
    ''' Integer copy of programstatus. On a new instance it is 0, the same value DeleteProgram
    ''' writes.
    ''' </summary>
    Public Statusid As Integer

    ''' <summary>
    ''' Shared by the instance methods. Each one rebuilds it before running, so no SQL text carries
    ''' over between calls.
    ''' </summary>
    Dim strSQL As String = ""

    Sub New()

    End Sub

    ''' <summary>
    ''' Loads the row for keyid straight away. The Boolean result is dropped, so a missing row or a
    ''' failure leaves the fields at their defaults and programid reads "0".
    ''' </summary>
    Sub New(keyid As String)
        GetProgram(keyid)
    End Sub

    ReadOnly Property programid As String
        Get
            Return PROGRAMID_.ToString
        End Get
    End Property

    ''' <summary>
    ''' Returns all rows of lib_ptprogram sorted by Thai name, with no filter on id or status, so
    ''' programs soft-deleted by DeleteProgram are included.
    ''' </summary>
    Shared Function GetAllProgram() As DataTable
        Dim dt As DataTable
        Dim param() As SQLParam = Nothing
        Dim Executer As DbExecute
        Dim strSQL As String
        Try
            strSQL = "select programid, programinitialthai, programinitialeng, programnamethai, programnameeng, facultyid, programstatus " &
                     "from lib_ptprogram " &
                     "order by programnamethai"

            Executer = New DbExecute
            dt = Executer.GetRows(strSQL)
            ' DbExecute reports query errors through GetError instead of throwing, so an empty
            ' string is the success test.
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
    ''' Reads the row for val into the fields. With val empty the query is unfiltered and the first
    ''' row returned is used. Finding no row still returns True and leaves the fields unchanged.
    ''' </summary>
    Function GetProgram(Optional val As String = "") As Boolean
        Dim dt As DataTable
        Dim param() As SQLParam = Nothing
        Dim Executer As New DbExecute

        Try
            strSQL = "select programid, programinitialthai, programinitialeng, programnamethai, programnameeng, facultyid, programstatus " &
                     "from lib_ptprogram"
            If val <> "" Then
                strSQL &= " where programid = :programid"
                param = {New SQLParam(":programid", val, OracleDbType.Varchar2, 100)}
                dt = Executer.GetRows(strSQL, param)
            Else
                dt = Executer.GetRows(strSQL)
            End If
            If Executer.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & Executer.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If dt.Rows.Count > 0 Then
                PROGRAMID_ = CInt(dt.Rows(0).Item("programid"))
                InitialTH = dt.Rows(0).Item("programinitialthai").ToString
                InitialEN = dt.Rows(0).Item("programinitialeng").ToString
                NameTH = dt.Rows(0).Item("programnamethai").ToString
                NameEN = dt.Rows(0).Item("programnameeng").ToString
                ' CInt on a null column throws InvalidCastException. If facultyid or programstatus
                ' is null, the Catch returns False after the earlier fields were already assigned.
                FACULTYID = CInt(dt.Rows(0).Item("facultyid"))
                Statusid = CInt(dt.Rows(0).Item("programstatus"))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Inserts the fields as a new row keyed by lib_ptprogram_seq.nextval. Unlike prefixes, the
    ''' stored status is the Statusid field, so a caller who never sets it inserts 0. PROGRAMID_ is
    ''' not updated with the new key.
    ''' </summary>
    Function SetProgram() As Boolean
        Dim param() As SQLParam = Nothing
        Dim Executer As DbExecute
        Try
            strSQL = " insert into lib_ptprogram("
            strSQL &= " programid, programinitialthai, programinitialeng,"
            strSQL &= " programnamethai, programnameeng, facultyid,programstatus)"
            strSQL &= " values( lib_ptprogram_seq.nextval, :programinitialthai, :programinitialeng,"
            strSQL &= " :programnamethai, :programnameeng, :facultyid, :programstatus)"
            ' Integer fields are turned into text so they bind as Varchar2 like the names, e.g.
            ' FACULTYID 12 is sent as "12".
            param = {New SQLParam(":programinitialthai", InitialTH, OracleDbType.Varchar2, 100),
                     New SQLParam(":programinitialeng", InitialEN, OracleDbType.Varchar2, 100),
                     New SQLParam(":programnamethai", NameTH, OracleDbType.Varchar2, 100),
                     New SQLParam(":programnameeng", NameEN, OracleDbType.Varchar2, 100),
                     New SQLParam(":facultyid", FACULTYID.ToString, OracleDbType.Varchar2, 100),
                     New SQLParam(":programstatus", Statusid.ToString, OracleDbType.Varchar2, 100)}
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
    ''' Writes all six data columns, status and faculty included, back to the row keyed by
    ''' programid. An instance that was never loaded targets id "0".
    ''' </summary>
    Function UpdateProgram() As Boolean
        Dim param() As SQLParam = Nothing
        Dim Executer As DbExecute
        Try

            strSQL = "update lib_ptprogram set "
            strSQL &= " programinitialthai = :programinitialthai,"
            strSQL &= " programinitialeng = :programinitialeng,"
            strSQL &= " programnamethai = :programnamethai,"
            strSQL &= " programnameeng = :programnameeng,"
            strSQL &= " facultyid = :facultyid,"
            strSQL &= " programstatus = :programstatus"
            strSQL &= " where programid = :programid"
            param = {New SQLParam(":programinitialthai", InitialTH, OracleDbType.Varchar2, 100),
                     New SQLParam(":programinitialeng", InitialEN, OracleDbType.Varchar2, 100),
                     New SQLParam(":programnamethai", NameTH, OracleDbType.Varchar2, 100),
                     New SQLParam(":programnameeng", NameEN, OracleDbType.Varchar2, 100),
                     New SQLParam(":facultyid", FACULTYID.ToString, OracleDbType.Varchar2, 100),
                     New SQLParam(":programstatus", Statusid.ToString, OracleDbType.Varchar2, 100),
                     New SQLParam(":programid", programid.ToString, OracleDbType.Varchar2, 100)}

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
    ''' Soft-deletes one program by setting its status to "0". The row stays in the table, and an
    ''' unmatched id still returns True.
    ''' </summary>
    Shared Function DeleteProgram(val As String) As Boolean
        Dim param() As SQLParam = Nothing
        Try
            Dim cmd As String = "update lib_ptprogram set programstatus = :status"
            cmd &= " where programid = :programid"
            param = {New SQLParam(":status", "0", OracleDbType.Varchar2, 100),
                     New SQLParam(":programid", val, OracleDbType.Varchar2, 100)}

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
    ''' Soft-deletes many programs on one connection and one transaction, so any failing id rolls
    ''' back every update already run. An empty list commits nothing and returns True.
    ''' </summary>
    Shared Function DeleteProgram(lstval As List(Of String)) As Boolean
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
                    cmd = "update lib_ptprogram set programstatus = :status"
                    cmd &= " where programid = :programid"
                    For Each val As String In lstval
                        ' Parameters are rebuilt for each id in the order the placeholders appear,
                        ' because ODP.NET binds by position unless BindByName is set.
                        Command.Parameters.Clear()
                        Command.Parameters.Add(":status", CObj("0"))
                        Command.Parameters.Add(":programid", CObj(val))
                        Command.CommandText = cmd
                        Command.ExecuteNonQuery()
                    Next
                    ' Commit is reached only after every id in the list has been updated without
                    ' an exception.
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
