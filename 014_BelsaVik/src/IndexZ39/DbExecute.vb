' Runs SQL against an Oracle database for the indexing code, opening a connection for each call
' and closing it before returning. Each query method builds an OracleCommand, copies each non-null
' SQLParam into an OracleParameter, runs the command, and on failure leaves a default result and
' stores the message in _error, which GetError exposes. Every call overwrites _error, so a caller
' must read GetError right after the call it is checking. The query methods call CloseConn both on
' success and in Finally; the second call finds the connection closed and does nothing.
Imports System.Data
Imports Oracle.ManagedDataAccess.Client

Namespace IndexZ39
Public Class DbExecute
    Private _error As String = ""
    Private strConn As String = ""
    ''' <summary>
    ''' OpenConn creates this connection when called without one, and Execute and ExecuteReturn run
    ''' their commands on it.
    ''' </summary>
    Public Conn As New OracleConnection
    Private Comm As OracleCommand
    Private Da As OracleDataAdapter
    Private Dr As OracleDataReader

    Public ReadOnly Property GetError As String
        Get
            Return _error
        End Get
    End Property

    ''' <summary>
    ''' When the argument is Nothing, a new connection is stored in Conn and handed back through the
    ''' ByRef argument so the caller can close it later. Only a closed connection is given a
    ''' connection string and opened. An already open connection is left as it is and still counts
    ''' as success.
    ''' </summary>
    Public Function OpenConn(Optional ByRef connection As OracleConnection = Nothing) As Boolean
        Try
            If connection Is Nothing Then
                Conn = New OracleConnection
                connection = Conn
            End If
            If connection.State = ConnectionState.Closed Then
                ' The connection string takes its host from DbConfig.Server and its service name
                ' from DbConfig.Service, on port 1521, so both must be set before the first call.
                If DbConfig.Service Like "*tsu*" Then
                    connection.ConnectionString = "Data Source=(DESCRIPTION=(ADDRESS_LIST=(ADDRESS=" &
                            "(PROTOCOL=TCP)(HOST=" & DbConfig.Server & ")(PORT=1521)))(CONNECT_DATA=" &
                            "(SERVER=SHARE)(SERVICE_NAME=" & DbConfig.Service & ")));User Id=dbalib;Password=<password>;"
                Else
                    connection.ConnectionString = "Data Source=(DESCRIPTION=(ADDRESS_LIST=(ADDRESS=" &
                            "(PROTOCOL=TCP)(HOST=" & DbConfig.Server & ")(PORT=1521)))(CONNECT_DATA=" &
                            "(SERVER=SHARE)(SERVICE_NAME=" & DbConfig.Service & ")));User Id=dbalib;Password=<password>;"
                End If
                connection.Open()
                strConn = connection.ConnectionString
            End If
            OpenConn = True
            _error = ""
        Catch ex As Exception
            OpenConn = False
            ' The query methods replace this exception text with their fixed connection-failure
            ' message.
            _error = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Without an argument it closes Conn. A connection that is not Open is left alone, so repeated
    ''' calls do nothing. A successful close does not clear _error.
    ''' </summary>
    Public Function CloseConn(Optional ByRef connection As OracleConnection = Nothing) As Boolean
        Try
            If connection Is Nothing Then
                connection = Conn
            End If
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
            CloseConn = True
        Catch ex As Exception
            CloseConn = False
            _error = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the affected row count from ExecuteNonQuery, or 0 when the connection or the
    ''' statement fails. connection starts as Nothing, so OpenConn creates Conn and returns that
    ''' same object here, which is why the command can run on Conn.
    ''' </summary>
    Public Function Execute(sql As String, ParamArray params As SQLParam()) As Integer
        Execute = 0
        Dim connection As OracleConnection = Nothing
        Try
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, Conn)
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim v As SQLParam
                    Dim p As OracleParameter
                    ' ODP.NET binds parameters by position unless BindByName is set, so params
                    ' must follow the order of the placeholders in sql.
                    For Each v In params
                        If v Is Nothing Then Continue For
                        p = New OracleParameter
                        p.ParameterName = v.getName
                        p.Value = v.getValue
                        p.OracleDbType = v.getDbType
                        Comm.Parameters.Add(p)
                    Next
                End If
                Execute = Comm.ExecuteNonQuery()
                CloseConn(connection)
                _error = ""
            Else
                ' This fixed message replaces the one OpenConn stored.
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message
        Finally
            CloseConn(connection)
        End Try
    End Function

    ''' <summary>
    ''' Runs sql with inParams as inputs and outParams as return-value parameters, then maps each
    ''' output name to its value as text. On failure the dictionary comes back empty or partly
    ''' filled, and _error holds the message. A duplicate output name makes Add throw, which lands
    ''' in the Catch.
    ''' </summary>
    Public Function ExecuteReturn(sql As String, inParams As SQLParam(), outParams As SQLParam()) As Dictionary(Of String, String)
        ExecuteReturn = New Dictionary(Of String, String)
        Dim connection As OracleConnection = Nothing
        Try
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, Conn)
                Comm.Parameters.Clear()
                Dim p As OracleParameter
                If inParams IsNot Nothing Then
                    Dim v As SQLParam
                    For Each v In inParams
                        If v Is Nothing Then Continue For
                        p = New OracleParameter
                        p.ParameterName = v.getName
                        p.Value = v.getValue
                        p.OracleDbType = v.getDbType
                        Comm.Parameters.Add(p)
                    Next
                End If
                ' Outputs are added after all inputs, so with positional binding their
                ' placeholders must follow the input placeholders in sql.
                If outParams IsNot Nothing Then
                    Dim v As SQLParam
                    For Each v In outParams
                        If v Is Nothing Then Continue For
                        p = New OracleParameter
                        p.ParameterName = v.getName
                        p.OracleDbType = v.getDbType
                        ' A Varchar2 output needs a buffer size, which is taken from getSize (100
                        ' by default in SQLParam). Other types are added without one.
                        If p.OracleDbType = OracleDbType.Varchar2 Then
                            p.Size = v.getSize
                        End If
                        p.Direction = ParameterDirection.ReturnValue
                        Comm.Parameters.Add(p)
                    Next
                End If
                Comm.ExecuteNonQuery()
                If outParams IsNot Nothing Then
                    Dim v As SQLParam
                    For Each v In outParams
                        If v Is Nothing Then Continue For
                        ' Each output value is read back by name from the command's parameter
                        ' collection after execution.
                        ExecuteReturn.Add(v.getName, Comm.Parameters(v.getName).Value.ToString)
                    Next
                End If
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message
        Finally
            CloseConn(connection)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row converted with CInt. No result (Nothing) gives 0.
    ''' A value CInt cannot convert throws into the Catch, leaving 0 and an error message. This
    ''' method passes its own new connection, so OpenConn opens that one and leaves Conn untouched.
    ''' </summary>
    Public Function ExecuteScalar(sql As String, ParamArray params As SQLParam()) As Integer
        ExecuteScalar = 0
        Dim connection As New OracleConnection
        Try
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, connection)
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim v As SQLParam
                    Dim p As OracleParameter
                    For Each v In params
                        If v Is Nothing Then Continue For
                        p = New OracleParameter
                        p.ParameterName = v.getName
                        p.Value = v.getValue
                        p.OracleDbType = v.getDbType
                        Comm.Parameters.Add(p)
                    Next
                End If
                ExecuteScalar = CInt(Comm.ExecuteScalar())
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message
        Finally
            CloseConn(connection)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as text. It returns "" when there are no rows or
    ''' when the call fails, and callers tell these apart with GetError, as getRecord does. For
    ''' example, a successful select count(*) yields "0", not "".
    ''' </summary>
    Public Function GetResult(sql As String, ParamArray params As SQLParam()) As String
        GetResult = ""
        Dim connection As New OracleConnection
        Try
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, connection)
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim v As SQLParam
                    Dim p As OracleParameter
                    For Each v In params
                        If v Is Nothing Then Continue For
                        p = New OracleParameter
                        p.ParameterName = v.getName
                        p.Value = v.getValue
                        p.OracleDbType = v.getDbType
                        Comm.Parameters.Add(p)
                    Next
                End If
                Dr = Comm.ExecuteReader
                If Dr.HasRows Then
                    Dr.Read()
                    GetResult = Dr(0).ToString
                End If
                Dr.Close()
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message
        Finally
            CloseConn(connection)
        End Try
    End Function

    ''' <summary>
    ''' Fills a DataSet through an OracleDataAdapter and returns its table named Result, which has
    ''' zero rows when nothing matches. Nothing means the call failed, and GetError holds the
    ''' reason.
    ''' </summary>
    Public Function GetRows(sql As String, ParamArray params As SQLParam()) As DataTable
        GetRows = Nothing
        Dim connection As New OracleConnection
        Try
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, connection)
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim v As SQLParam
                    Dim p As OracleParameter
                    For Each v In params
                        If v Is Nothing Then Continue For
                        p = New OracleParameter
                        p.ParameterName = v.getName
                        p.OracleDbType = v.getDbType
                        p.Value = v.getValue
                        Comm.Parameters.Add(p)
                    Next
                End If
                Da = New OracleDataAdapter(Comm)
                Dim ds As New DataSet
                Da.Fill(ds, "Result")
                GetRows = ds.Tables("Result")
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message
        Finally
            CloseConn(connection)
        End Try
    End Function

    ''' <summary>
    ''' procedure is the name of a stored procedure because CommandType is StoredProcedure, and
    ''' every parameter is an input. The result is True only when neither the connection, the call
    ''' nor the close in Finally set _error.
    ''' </summary>
    Public Function executeProcedure(procedure As String, ParamArray params As SQLParam()) As Boolean
        Dim connection As New OracleConnection
        Try
            If OpenConn(connection) Then
                Comm = New OracleCommand(procedure, connection)
                Comm.CommandType = CommandType.StoredProcedure
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim v As SQLParam
                    Dim p As OracleParameter
                    For Each v In params
                        If v Is Nothing Then Continue For
                        p = New OracleParameter
                        p.ParameterName = v.getName
                        p.OracleDbType = v.getDbType
                        p.Value = v.getValue
                        Comm.Parameters.Add(p)
                    Next
                End If
                Comm.ExecuteNonQuery()
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message
        Finally
            CloseConn(connection)
        End Try
        Return _error = ""
    End Function

End Class
End Namespace
