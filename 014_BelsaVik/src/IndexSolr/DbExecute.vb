' Wraps Oracle data access. Each query method opens a connection through OpenConn, binds SQLParam
' values by name, runs one command and closes the connection, both on the success path and again
' in Finally. Execute and ExecuteReturn work on the shared Conn field, which OpenConn replaces
' with a new connection on each call. The other query methods open a local connection of their own
' and leave Conn alone. No method lets an exception escape: each catches it, stores the message
' for GetError and returns a fallback value, so callers must check GetError after every call.
' Comm, Da and Dr are instance fields overwritten by every call, so one instance should run one
' call at a time.
Imports Oracle.ManagedDataAccess.Client
Namespace IndexSolr
Friend Class DbExecute
    ''' <summary>
    ''' Cleared by every successful open and every successful call, and overwritten by every
    ''' failure, so it only ever describes the most recent operation.
    ''' </summary>
    Private _error As String = ""
    Private strConn As String = ""
    ''' <summary>
    ''' Public and replaced whenever OpenConn receives Nothing, so a reference taken earlier may
    ''' point to an older, already closed connection.
    ''' </summary>
    Public Conn As New OracleConnection
    Private Comm As OracleCommand
    Private Da As OracleDataAdapter
    Private Dr As OracleDataReader
    Sub New()

    End Sub

    ''' <summary>
    ''' รับค่าความผิดพลาด ถ้ามี
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property GetError() As String
        Get
            ' An empty string means the last operation succeeded; the query methods' return values
            ' alone cannot tell a failure from an empty result.
            Return _error
        End Get
    End Property

    ''' <summary>
    ''' เปิดการเชื่อมต่อ ถ้าไม่ส่ง connection เข้ามา จะสร้าง OracleConnection เอง
    ''' </summary>
    ''' <param name="connection">Connection ของ Oracle (Optional)</param>
    ''' <returns>สถานะการเชื่อมต่อ</returns>
    ''' <remarks></remarks>
    Public Function OpenConn(Optional ByRef connection As OracleConnection = Nothing) As Boolean
        ' A caller passing Nothing receives the newly created connection through ByRef, and that
        ' connection also becomes Conn; a connection that is passed in is used as it is.
        ' DbConfig.Server and DbConfig.Service are read on every open, so changing them affects
        ' the next connection opened.
        Dim result As Boolean
        Try
            If connection Is Nothing Then
                'first time create connection object from call function
                Conn = New OracleConnection
                connection = Conn
            End If
            ' The connection string is set and Open is called only on a Closed connection, so an
            ' already open connection returns True without changes.
            If connection.State = ConnectionState.Closed Then
                ' Like with * wildcards is true when Service contains "privalor" anywhere; that
                ' choice picks the credentials.
                If DbConfig.Service Like "*privalor*" Then
                    connection.ConnectionString = "Data Source=(DESCRIPTION=(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" & DbConfig.Server & ")(PORT=1521)))(CONNECT_DATA=(SERVER=SHARE)(SERVICE_NAME=" & DbConfig.Service & ")));User Id=dbalib;Password=YOUR_PASSWORD_1;"
                Else
                    connection.ConnectionString = "Data Source=(DESCRIPTION=(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" & DbConfig.Server & ")(PORT=1521)))(CONNECT_DATA=(SERVER=SHARE)(SERVICE_NAME=" & DbConfig.Service & ")));User Id=dbalib;Password=YOUR_PASSWORD_2;"
                End If
                connection.Open()
                strConn = connection.ConnectionString
            End If
            result = True
            _error = ""
        Catch ex As Exception
            result = False
            ' On failure it returns False; callers then replace this message with their own fixed
            ' text.
            _error = ex.Message()

        End Try
        Return result
    End Function

    ''' <summary>
    ''' ปิดการเชื่อมต่อ
    ''' </summary>
    ''' <returns>สถานะการเชื่อมต่อ</returns>
    ''' <remarks></remarks>
    Public Function CloseConn(Optional ByRef connection As OracleConnection = Nothing) As Boolean
        ' With Nothing it closes Conn. Only an Open connection is closed, so the second close that
        ' every query method makes in Finally does nothing. A failed close sets _error, but a
        ' successful close does not clear it.
        Dim result As Boolean
        Try
            If connection Is Nothing Then
                connection = Conn
            End If
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
            result = True
        Catch ex As Exception
            result = False
            _error = ex.Message()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' ใช้สำหรับ insert, update, delete ข้อมูล
    ''' </summary>
    ''' <param name="sql">string คำสั่ง SQL</param>
    ''' <param name="params">Parameters สำหรับ binding ค่าใน SQL </param>
    ''' <returns>จำนวน row ที่ affect</returns>
    ''' <remarks></remarks>
    Public Function Execute(ByVal sql As String, ByVal ParamArray params() As SQLParam) As Integer
        ' Returns the affected-row count, or 0 on any failure, which looks the same as zero rows
        ' affected unless GetError is checked.
        Dim numOfRowAffect As Integer = 0
        Dim connection As OracleConnection
        Try
            connection = Nothing
            ' Passing Nothing makes OpenConn build a new Conn; the command is then bound to Conn,
            ' which is the same object.
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, Conn)
                Comm.Parameters.Clear()
                If Not params Is Nothing Then
                    Dim parameter As OracleParameter
                    ' Nothing entries are skipped; a call with no extra arguments gives an empty
                    ' array, so the loop does nothing.
                    For Each p In params
                        If p Is Nothing Then
                            Continue For
                        End If
                        parameter = New OracleParameter
                        parameter.ParameterName = p.getName
                        parameter.Value = p.getValue
                        parameter.OracleDbType = p.getDbType
                        Comm.Parameters.Add(parameter)
                    Next
                End If
                numOfRowAffect = Comm.ExecuteNonQuery()
                ' Resetting to Nothing makes CloseConn fall back to Conn, the connection this
                ' command used.
                connection = Nothing
                CloseConn(connection)
                _error = ""
            Else
                ' Replaces the exception text stored by OpenConn with a fixed connection-failure
                ' message.
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message()
        Finally
            connection = Nothing
            CloseConn(connection)
        End Try
        Return numOfRowAffect
    End Function


    ''' <summary>
    ''' ใช้สำหรับการ execute แล้วมีการ return ค่าจาก procedure store
    ''' </summary>
    ''' <param name="sql">string คำสั่ง SQL</param>
    ''' <param name="inParams">ParameterInput SQLParam</param>
    ''' <param name="outParams">ParameterOutput SQLParam</param>
    ''' <returns>Dictionary ของ Output parameter</returns>
    ''' <remarks>ParameterOutput ต้องระบุ Name, DbType และ Size (ถ้าเป็น varchar ใส่ 100)</remarks>
    Public Function ExecuteReturn(sql As String, inParams() As SQLParam, outParams() As SQLParam) As Dictionary(Of String, String)
        ' Output values come back as strings keyed by parameter name; after a failure the
        ' dictionary may be empty or only partly filled.
        Dim result As New Dictionary(Of String, String)
        Dim connection As OracleConnection
        Try
            connection = Nothing
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, Conn)
                Comm.Parameters.Clear()
                Dim parameter As OracleParameter
                If Not inParams Is Nothing Then
                    For Each p In inParams
                        If p Is Nothing Then
                            Continue For
                        End If
                        parameter = New OracleParameter
                        parameter.ParameterName = p.getName
                        parameter.Value = p.getValue
                        parameter.OracleDbType = p.getDbType
                        Comm.Parameters.Add(parameter)
                    Next
                End If
                If Not outParams Is Nothing Then
                    For Each p In outParams
                        If p Is Nothing Then
                            Continue For
                        End If
                        parameter = New OracleParameter
                        parameter.ParameterName = p.getName
                        parameter.OracleDbType = p.getDbType
                        ' Size is applied only to Varchar2 outputs, where SQLParam defaults it to
                        ' 100; other types ignore getSize.
                        If parameter.OracleDbType = OracleDbType.Varchar2 Then
                            parameter.Size = p.getSize
                        End If
                        ' Each output is registered with ReturnValue direction and is read back by
                        ' name after the command runs.
                        parameter.Direction = Data.ParameterDirection.ReturnValue
                        Comm.Parameters.Add(parameter)
                    Next
                End If
                Comm.ExecuteNonQuery()
                If Not outParams Is Nothing Then
                    For Each p In outParams
                        If p Is Nothing Then
                            Continue For
                        End If
                        ' Dictionary.Add throws on a repeated name, which jumps to Catch with the
                        ' earlier entries already added.
                        result.Add(p.getName, Comm.Parameters(p.getName).Value.ToString())
                    Next
                End If
                connection = Nothing
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message()
        Finally
            connection = Nothing
            CloseConn(connection)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' ใช้สำหรับ query เพื่อรับค่าที่ response กลับมาแค่ค่าเดียว
    ''' </summary>
    ''' <param name="sql">string คำสั่ง SQL</param>
    ''' <param name="params">Parameters สำหรับ binding ค่าใน SQL </param>
    ''' <returns>response</returns>
    ''' <remarks>ใช้ count(*)</remarks>
    Public Function ExecuteScalar(ByVal sql As String, ByVal ParamArray params() As SQLParam) As Integer
        ' Returns the first value of the result set converted by CInt, e.g. from COUNT(*). A NULL
        ' or non-numeric value makes CInt throw, which is caught, leaving 0 and setting _error.
        Dim result As Integer = 0
        Dim connection As New OracleConnection
        Try
            ' A non-Nothing connection is passed, so OpenConn opens it in place and Conn is not
            ' touched.
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, connection)
                Comm.Parameters.Clear()
                If Not params Is Nothing Then
                    Dim parameter As OracleParameter
                    For Each p In params
                        If p Is Nothing Then
                            Continue For
                        End If
                        parameter = New OracleParameter
                        parameter.ParameterName = p.getName
                        parameter.Value = p.getValue
                        parameter.OracleDbType = p.getDbType
                        Comm.Parameters.Add(parameter)
                    Next
                End If
                result = CInt(Comm.ExecuteScalar())
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message()
        Finally
            CloseConn(connection)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' ใช้เพื่อ query ค่าออกมา 1 ค่า
    ''' </summary>
    ''' <param name="sql">string คำสั่ง SQL</param>
    ''' <param name="params">Parameters สำหรับ binding ค่าใน SQL </param>
    ''' <returns>ค่า ที่ใช้ [0] ของ DataReader</returns>
    ''' <remarks></remarks>
    Public Function GetResult(ByVal sql As String, ByVal ParamArray params() As SQLParam) As String
        ' Returns column 0 of the first row as text; further rows and columns are ignored. It
        ' returns an empty string when there are no rows or on failure, and only GetError tells
        ' these apart.
        Dim result As String = ""
        Dim connection As New OracleConnection
        Try
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, connection)
                Comm.Parameters.Clear()
                If Not params Is Nothing Then
                    Dim parameter As OracleParameter
                    For Each p In params
                        If p Is Nothing Then
                            Continue For
                        End If
                        parameter = New OracleParameter
                        parameter.ParameterName = p.getName
                        parameter.Value = p.getValue
                        parameter.OracleDbType = p.getDbType
                        Comm.Parameters.Add(parameter)
                    Next
                End If
                Dr = Comm.ExecuteReader()
                If Dr.HasRows Then
                    Dr.Read()
                    result = Dr(0).ToString()
                End If
                ' The reader is closed before the connection.
                Dr.Close()
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message()
        Finally
            CloseConn(connection)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' ใช้เพื่อ query ค่าออกมา
    ''' </summary>
    ''' <param name="sql">string คำสั่ง SQL</param>
    ''' <param name="params">Parameters สำหรับ binding ค่าใน SQL </param>
    ''' <returns><see cref="DataTable"/></returns>
    ''' <remarks></remarks>
    Public Function GetRows(ByVal sql As String, ByVal ParamArray params() As SQLParam) As DataTable
        ' Returns Nothing on failure but a table, possibly with no rows, on success, so callers
        ' must test for Nothing before reading Rows.
        Dim table As DataTable = Nothing
        Dim connection As New OracleConnection
        Try
            If OpenConn(connection) Then
                Comm = New OracleCommand(sql, connection)
                Comm.Parameters.Clear()
                If Not params Is Nothing Then
                    Dim parameter As OracleParameter
                    For Each p In params
                        If p Is Nothing Then
                            Continue For
                        End If
                        parameter = New OracleParameter
                        parameter.ParameterName = p.getName
                        parameter.OracleDbType = p.getDbType
                        parameter.Value = p.getValue
                        Comm.Parameters.Add(parameter)
                    Next
                End If
                Da = New OracleDataAdapter(Comm)
                Dim ds As New DataSet
                ' The adapter fills a table named Result, and the same name is used to read it
                ' back.
                Da.Fill(ds, "Result")
                table = ds.Tables("Result")
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message()
        Finally
            CloseConn(connection)
        End Try
        Return table
    End Function

    ''' <summary>
    ''' ใช้สำหรับเรียก Sp ที่ไม่ return ค่าใดๆ (ถ้าต้อง return ค่าใช้ <see cref="ExecuteReturn"/>)
    ''' </summary>
    ''' <param name="procedure">ชื่อ Procedure ที่ต้องเรียก</param>
    ''' <param name="params">ParameterInput SQLParam</param>
    ''' <returns>Boolean สถานะผลการเรียก Procedure</returns>
    ''' <remarks></remarks>
    Public Function executeProcedure(ByVal procedure As String, ByVal ParamArray params() As SQLParam) As Boolean
        ' procedure is a stored procedure name, not SQL text, because CommandType is
        ' StoredProcedure; parameters bind by name, and any output values are not read back.
        Dim connection As New OracleConnection
        Try
            If OpenConn(connection) Then
                Comm = New OracleCommand(procedure, connection)
                Comm.CommandType = CommandType.StoredProcedure
                Comm.Parameters.Clear()
                If Not params Is Nothing Then
                    Dim parameter As OracleParameter
                    For Each p In params
                        If p Is Nothing Then
                            Continue For
                        End If
                        parameter = New OracleParameter
                        parameter.ParameterName = p.getName
                        parameter.OracleDbType = p.getDbType
                        parameter.Value = p.getValue
                        Comm.Parameters.Add(parameter)
                    Next
                End If
                Comm.ExecuteNonQuery()
                CloseConn(connection)
                _error = ""
            Else
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้"
            End If
        Catch ex As Exception
            _error = ex.Message()
        Finally
            CloseConn(connection)
        End Try
        ' True only when _error is empty at the end; a failed close in Finally sets _error and
        ' turns an otherwise successful run into False.
        Return _error = ""
    End Function

End Class

End Namespace
