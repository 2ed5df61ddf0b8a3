' Wraps Oracle access: each query method opens a connection through OpenConn, builds an
' OracleCommand from SQL text and a list of SQLParam values, runs it, and closes the connection
' both in the main path and in Finally. Execute and ExecuteReturn work on the shared Conn field,
' which OpenConn replaces with a new connection on each of those calls; ExecuteScalar, GetResult,
' GetRows and executeProcedure each open their own local connection instead. Exceptions raised
' while connecting or running a command are caught rather than passed on. The method then returns
' a default (0, an empty string, Nothing, an empty or partial dictionary, or False) and leaves the
' message for GetError.
Option Strict Off
Imports Oracle.ManagedDataAccess.Client

Namespace IndexApp
Class DbExecute
    ''' <summary>
    ''' Holds the last failure message; the query methods clear it on success, so read GetError
    ''' right after the call it should describe.
    ''' </summary>
    Private _error As String = ""
    Private strConn As String = ""
    ''' <summary>
    ''' Used by Execute and ExecuteReturn and as the default for CloseConn; OpenConn replaces it
    ''' whenever it is called without a connection.
    ''' </summary>
    Public Conn As New OracleConnection

    ''' <summary>
    ''' Comm, Da and Dr are overwritten by every call, so they only hold objects from the latest
    ''' command.
    ''' </summary>
    Private Comm As OracleCommand
    Private Da As OracleDataAdapter
    Private Dr As OracleDataReader

    ReadOnly Property GetError() As String
        Get
            Return _error
        End Get
    End Property

    ''' <summary>
    ''' Opens the given connection, or creates a new one, stores it in Conn and hands it back
    ''' through the ByRef argument when none is passed. Returns True also when the connection is in
    ''' any state other than Closed, without reopening it; returns False and sets _error if opening
    ''' fails.
    ''' </summary>
    Function OpenConn(Optional ByRef connection As OracleConnection = Nothing) As Boolean
        Try
            ' open if has closed
            If connection Is Nothing Then
                Conn = New OracleConnection()
                connection = Conn
            End If

            If connection.State = ConnectionState.Closed Then
                ' The Like pattern picks the credential set: a service name containing "tsu"
                ' anywhere uses the first password, any other name the second; both target
                ' DbConfig.Server on port 1521.
                If DbConfig.Service Like "*tsu*" Then
                    connection.ConnectionString =
                                         "Data Source=(DESCRIPTION=" _
                                       & "(ADDRESS_LIST=" _
                                       & "(ADDRESS=(PROTOCOL=TCP)(HOST=" & DbConfig.Server & ")(PORT=1521))" _
                                       & ")" _
                                       & "(CONNECT_DATA=(SERVER=SHARE)(SERVICE_NAME=" & DbConfig.Service & ")));" _
                                       & "User Id=dbalib;Password=<db-password-alt>;"
                Else
                    connection.ConnectionString =
                                        "Data Source=(DESCRIPTION=" _
                                      & "(ADDRESS_LIST=" _
                                      & "(ADDRESS=(PROTOCOL=TCP)(HOST=" & DbConfig.Server & ")(PORT=1521))" _
                                      & ")" _
                                      & "(CONNECT_DATA=(SERVER=SHARE)(SERVICE_NAME=" & DbConfig.Service & ")));" _
                                      & "User Id=dbalib;Password=<db-password>;"
                End If
                connection.Open()
                ' Keeps a copy of the string last used to open a connection.
                strConn = connection.ConnectionString
            End If
            OpenConn = True
            _error = ""
        Catch ex As Exception
            OpenConn = False
            _error = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Defaults to Conn and closes only an Open connection, so the double call each query method
    ''' makes (body and Finally) is harmless. Success here does not clear _error.
    ''' </summary>
    Function CloseConn(Optional ByRef connection As OracleConnection = Nothing) As Boolean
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
    ''' Returns the affected row count, or 0 on any failure; since 0 is also a valid count, check
    ''' GetError to tell them apart.
    ''' </summary>
    Function Execute(sql As String, ParamArray params As SQLParam()) As Integer

        Execute = 0
        Try
            ' Passing Nothing makes OpenConn create a new connection and assign it to Conn, which
            ' is why the command below is built on Conn rather than con.
            Dim con As OracleConnection = Nothing
            If OpenConn(con) Then

                ' OracleCommand binds parameters by position by default, so params must follow the
                ' order of the placeholders in sql, whatever their names.
                Comm = New OracleCommand(sql, Conn)
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim param As OracleParameter

                    For Each p In params
                        ' Nothing entries are skipped and take no position, so later parameters
                        ' shift up by one.
                        If p Is Nothing Then Continue For
                        param = New OracleParameter
                        param.ParameterName = p.getName
                        param.Value = p.getValue
                        param.OracleDbType = p.getDbType
                        Comm.Parameters.Add(param)
                    Next
                End If

                Execute = Comm.ExecuteNonQuery()

                CloseConn()
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
                Return Execute
            End If


        Catch ex As Exception
            _error = ex.Message
            Return Execute
        Finally
            CloseConn()
        End Try
    End Function

    ''' <summary>
    ''' Runs sql with input parameters and predefined output parameters, then returns each output
    ''' value keyed by its parameter name; on failure the dictionary is empty or holds only the
    ''' outputs read before the error.
    ''' </summary>
    Function ExecuteReturn(sql As String, inParams As SQLParam(), outParams As SQLParam()) As Dictionary(Of String, String)
        ExecuteReturn = New Dictionary(Of String, String)
        Try
            Dim con As OracleConnection = Nothing
            If OpenConn(con) Then

                Comm = New OracleCommand(sql, Conn)
                Comm.Parameters.Clear()
                Dim param As OracleParameter
                If inParams IsNot Nothing Then

                    For Each p In inParams
                        If p Is Nothing Then Continue For
                        param = New OracleParameter
                        param.ParameterName = p.getName
                        param.Value = p.getValue
                        param.OracleDbType = p.getDbType
                        Comm.Parameters.Add(param)
                    Next
                End If

                ' Outputs are added after all inputs, so they take the positions following the
                ' input ones.
                If outParams IsNot Nothing Then
                    ' out parameter (predefine)

                    For Each p In outParams
                        If p Is Nothing Then Continue For
                        param = New OracleParameter
                        param.ParameterName = p.getName

                        param.OracleDbType = p.getDbType
                        ' Only Varchar2 outputs get a buffer size, taken from SQLParam (100 unless
                        ' given); other types keep the provider default.
                        If param.OracleDbType = OracleDbType.Varchar2 Then
                            param.Size = p.getSize
                        End If
                        param.Direction = ParameterDirection.ReturnValue
                        Comm.Parameters.Add(param)
                    Next
                End If
                Comm.ExecuteNonQuery()
                If outParams IsNot Nothing Then
                    For Each p In outParams
                        If p Is Nothing Then Continue For
                        ' A DBNull output becomes an empty string through ToString. A duplicate
                        ' name in outParams makes Dictionary.Add throw, and the catch then returns
                        ' the outputs added so far.
                        ExecuteReturn.Add(p.getName, Comm.Parameters(p.getName).Value.ToString())
                    Next
                End If


                CloseConn()
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
                Return ExecuteReturn
            End If


        Catch ex As Exception
            _error = ex.Message
            Return ExecuteReturn
        Finally
            CloseConn()
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row converted with CInt, using a local connection
    ''' rather than Conn.
    ''' </summary>
    Function ExecuteScalar(sql As String, ParamArray params As SQLParam()) As Integer

        ExecuteScalar = 0
        Dim connection = New OracleConnection
        Try
            If OpenConn(connection) Then

                Comm = New OracleCommand(sql, connection)
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim param As OracleParameter

                    For Each p In params
                        If p Is Nothing Then Continue For
                        param = New OracleParameter
                        param.ParameterName = p.getName
                        param.Value = p.getValue
                        param.OracleDbType = p.getDbType
                        Comm.Parameters.Add(param)
                    Next
                End If

                ' No row yields Nothing, which CInt turns into 0; a NULL (DBNull) or non-numeric
                ' value throws and is caught, also returning 0. Fractions round to even, e.g. 2.5
                ' gives 2 and 3.5 gives 4.
                ExecuteScalar = CInt(Comm.ExecuteScalar())
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
                Return ExecuteScalar
            End If
            Return ExecuteScalar
        Catch ex As Exception
            _error = ex.Message
            Return ExecuteScalar
        Finally
            CloseConn(connection)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a string, or an empty string when there are no
    ''' rows, the value is NULL, or anything fails.
    ''' </summary>
    Function GetResult(sql As String, ParamArray params As SQLParam()) As String
        Dim result As String = ""
        Dim connection = New OracleConnection
        Try

            If OpenConn(connection) Then

                Comm = New OracleCommand(sql, connection)
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim param As OracleParameter

                    For Each p In params
                        If p Is Nothing Then Continue For
                        param = New OracleParameter
                        param.ParameterName = p.getName
                        param.Value = p.getValue
                        param.OracleDbType = p.getDbType
                        Comm.Parameters.Add(param)
                    Next
                End If
                Dr = Comm.ExecuteReader()

                If Dr.HasRows = True Then
                    ' Only the first row is read; any further rows are ignored.
                    Dr.Read()
                    result = Dr(0).ToString()
                End If

                Dr.Close()

                CloseConn(connection)
                _error = ""

            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
                Return result
            End If
            Return result
        Catch ex As Exception
            _error = ex.Message
            Return result
        Finally
            CloseConn(connection)
        End Try
    End Function

    ''' <summary>
    ''' Returns the filled table named "Result", or Nothing when the connection cannot be opened or
    ''' the query fails, so callers must check for Nothing.
    ''' </summary>
    Function GetRows(sql As String, ParamArray params As SQLParam()) As DataTable
        GetRows = Nothing
        Dim connection = New OracleConnection
        Try
            If OpenConn(connection) Then

                Comm = New OracleCommand(sql, connection)
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim param As OracleParameter

                    For Each p In params
                        If p Is Nothing Then Continue For
                        param = New OracleParameter
                        param.ParameterName = p.getName
                        param.OracleDbType = p.getDbType
                        param.Value = p.getValue
                        Comm.Parameters.Add(param)
                    Next
                End If

                ' The adapter runs Comm on the already opened connection, and Fill leaves an open
                ' connection open, so CloseConn still has to close it.
                Da = New OracleDataAdapter(Comm)
                Dim Ds As New DataSet

                Da.Fill(Ds, "Result")
                ' A query matching no rows still returns a table with its columns and zero rows.
                GetRows = Ds.Tables("Result")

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
    ''' Calls a stored procedure by name with input parameters only and reports True when no error
    ''' was recorded.
    ''' </summary>
    Function executeProcedure(procedure As String, ParamArray params As SQLParam()) As Boolean

        Dim connection = New OracleConnection
        Try
            If OpenConn(connection) Then

                Comm = New OracleCommand(procedure, connection)
                ' With StoredProcedure the text is taken as a procedure name, and the provider
                ' builds the call from the parameters in array order.
                Comm.CommandType = CommandType.StoredProcedure
                Comm.Parameters.Clear()
                If params IsNot Nothing Then
                    Dim param As OracleParameter

                    For Each p In params
                        If p Is Nothing Then Continue For
                        param = New OracleParameter
                        param.ParameterName = p.getName
                        param.OracleDbType = p.getDbType
                        param.Value = p.getValue
                        Comm.Parameters.Add(param)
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

        ' The result reflects only _error, so any failure caught above, including a failed
        ' connect, yields False; no output values are read back.
        Return _error = ""
    End Function

End Class

''' <summary>
''' Carries one parameter's name, string value, OracleDbType and Varchar2 size, defaulting to
''' Varchar2 and size 100.
''' </summary>
Class SQLParam
    Private _name As String = ""
    Private _value As String = ""
    Private _type As OracleDbType = OracleDbType.Varchar2
    Private _size As Integer = 100


    ''' <summary>
    ''' Constructor without a value, suited to ExecuteReturn outputs, whose value is never assigned.
    ''' </summary>
    Sub New(name As String, Optional type As OracleDbType = OracleDbType.Varchar2, Optional varcharSize As Integer = 100)
        _name = name
        _value = ""
        _type = type
        _size = varcharSize
    End Sub

    ''' <summary>
    ''' Constructor for input parameters; the value is always a String and is assigned as such to
    ''' OracleParameter.Value alongside the chosen OracleDbType.
    ''' </summary>
    Sub New(name As String, value As String, Optional type As OracleDbType = OracleDbType.Varchar2, Optional varcharSize As Integer = 100)
        _name = name
        _value = value
        _type = type
        _size = varcharSize
    End Sub

    ReadOnly Property getName() As String
        Get
            getName = _name
        End Get
    End Property
    ReadOnly Property getValue() As String
        Get
            getValue = _value
        End Get
    End Property
    ReadOnly Property getDbType() As OracleDbType
        Get
            getDbType = _type
        End Get
    End Property

    ''' <summary>
    ''' Read only by ExecuteReturn, and only for Varchar2 outputs.
    ''' </summary>
    ReadOnly Property getSize() As Integer
        Get
            getSize = _size
        End Get
    End Property
End Class
End Namespace
