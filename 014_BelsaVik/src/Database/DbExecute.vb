' Runs SQL and stored procedures against an Oracle database, and recovers from lost connections
' through a retry dialog. DbExecute builds a connect string from DbConfig and opens a connection
' for each call. It copies SQLParam objects into OracleParameters, runs the command, and closes
' the connection in Finally. Failures are recorded in _error, so callers get 0, "", Nothing or an
' empty dictionary and check GetError. When the open fails, or ORA-12570 is raised, the call is
' routed through InvokeDelegate or InvokeIODelegate. These show FrmConLost once, guarded by
' PublicVar.CurConnect.Isshowed, and can re-run the same method with the same arguments.
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Runtime.InteropServices


Namespace Database

    ''' <summary>
    ''' No method throws to the caller except when the retry dialog chooses to exit. The outcome of
    ''' the last call is read from GetError, which is "" after a success.
    ''' </summary>
    Public Class DbExecute

        ''' <summary>
        ''' Holds the last failure message. Successful calls reset it to "", and executeProcedure
        ''' derives its Boolean from it. CloseConn can overwrite it from inside a Finally block.
        ''' </summary>
        Private _error As String = ""
        ''' <summary>
        ''' Set to the connect string after each successful open.
        ''' </summary>
        Private strConn As String = ""

        ' Delegate function for run ExecuteSQL EXCEPTION IO
        Public Delegate Function executeIOparam(ByVal sql As String, ByVal params() As SQLParam, ByVal outparams() As SQLParam) As Object
        ''' <summary>
        ''' Matches the ParamArray methods (Execute, ExecuteScalar, GetResult, GetRows,
        ''' executeProcedure). Relaxed delegate conversion widens their Integer, String, DataTable
        ''' or Boolean results to Object.
        ''' </summary>
        Public Delegate Function executeInparam(ByVal sql As String, ByVal params() As SQLParam) As Object


        ''' <summary>
        ''' Gives Conn an instance so CloseConn with no argument has something to check. OpenConn
        ''' may replace it later.
        ''' </summary>
        Public Sub New()
            Conn = New OracleConnection
        End Sub

        ''' <summary>
        ''' Read this after any call. An empty string means the last operation succeeded.
        ''' </summary>
        Public ReadOnly Property GetError As String
            Get
                Return _error
            End Get
        End Property

        ''' <summary>
        ''' Public, and replaced by a new connection whenever OpenConn is called with Nothing.
        ''' Execute and ExecuteReturn rely on this so their later parameterless CloseConn closes the
        ''' same connection they opened.
        ''' </summary>
        Public Conn As OracleConnection
        ''' <summary>
        ''' Comm, Da and Dr are instance fields reused by every method, so one DbExecute should not
        ''' run two commands at once.
        ''' </summary>
        Private Comm As OracleCommand
        Private Da As OracleDataAdapter
        Private Dr As OracleDataReader


        ''' <summary>
        ''' Returns True when the connection is already open or opens now, and False with _error set
        ''' otherwise. ByRef lets a caller pass Nothing and get back the new Conn.
        ''' </summary>
        Function OpenConn(Optional ByRef connection As OracleConnection = Nothing) As Boolean
            Try
                ' With no connection given, a fresh connection is created and stored in both Conn
                ' and the ByRef argument, so the caller's variable and Conn are the same object.
                If connection Is Nothing Then
                    Conn = New OracleConnection
                    connection = Conn
                End If
                ' An already open connection is neither reconfigured nor reopened. Only a closed
                ' one gets the connect string, built from DbConfig's server, service and
                ' credentials on TCP port 1521.
                If connection.State = ConnectionState.Closed Then
                    connection.ConnectionString = "Data Source=(DESCRIPTION=" +
                    "(ADDRESS_LIST=" +
                      "(ADDRESS=(PROTOCOL=TCP)(HOST=" & DbConfig.Server & ")(PORT=1521)))" +
                    "(CONNECT_DATA=(SERVER=SHARE)(SERVICE_NAME=" & DbConfig.Service & ")));User Id=" & DbConfig.DbUser & ";Password=" & DbConfig.DBPwd & ";"
                    ' Any failure here, such as a bad host or credentials, lands in the Catch,
                    ' which returns False with the provider's message.
                    connection.Open()
                    strConn = connection.ConnectionString
                End If
                ' Cleared so the caller's success path starts from no error.
                _error = ""
                Return True
            Catch ex As Exception
                _error = ex.Message
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Closing a connection that is already closed or never opened is a no-op that returns
        ''' True. A Nothing argument falls back to Conn.
        ''' </summary>
        Function CloseConn(Optional ByRef connection As OracleConnection = Nothing) As Boolean
            Try

                If connection Is Nothing Then
                    connection = Conn
                End If

                ' Only the Open state triggers Close, so the Finally blocks can call this again
                ' after the success path without throwing.
                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
                Return True
            Catch ex As Exception
                _error = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Runs a non-query and returns the affected row count. It returns 0 on failure, or the
        ''' retried result if the dialog's Retry succeeds.
        ''' </summary>
        Public Function Execute(ByVal sql As String, ByVal ParamArray params() As SQLParam) As Integer
            Dim result As Integer = 0

            Dim conn_ As OracleConnection = Nothing
            Try
                conn_ = Nothing
                ' conn_ is Nothing, so OpenConn creates a new Conn and hands it back. That is why
                ' the command below can use Me.Conn.
                If Me.OpenConn(conn_) Then

                    ' A new command is built per call, so parameters from an earlier call never
                    ' carry over.
                    Me.Comm = New OracleCommand(sql, Me.Conn)

                    Comm.Parameters.Clear()
                    If Not params Is Nothing Then
                        Dim p As OracleParameter
                        For Each i As SQLParam In params
                            ' Nothing entries in the ParamArray are skipped, so optional
                            ' parameters can be passed as Nothing.
                            If i Is Nothing Then Continue For
                            p = New OracleParameter
                            p.ParameterName = i.getName
                            p.Value = i.getValue
                            p.OracleDbType = i.getDbType
                            Comm.Parameters.Add(p)
                        Next
                    End If

                    ' ExecuteNonQuery returns rows affected, for example 3 for an update that hits
                    ' three rows. For statements such as DDL the provider reports -1.
                    result = Comm.ExecuteNonQuery
                    ' Resetting to Nothing makes CloseConn close Conn, which is the connection
                    ' opened above.
                    conn_ = Nothing
                    Me.CloseConn(conn_)
                    Me._error = ""
                Else
                    ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                    _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & _error
                    ' The dialog only appears when no other lost-connection prompt is pending.
                    ' Otherwise the call just returns 0 with _error set.
                    If PublicVar.CurConnect.Isshowed = False Then
                        result = CInt(InvokeDelegate(AddressOf Execute, sql, params))
                    End If
                End If
            Catch ex As OracleException When ex.Message.Contains("ORA-12570")
                ' Closes the dropped connection before the dialog, so the retry reopens from a
                ' closed state.
                Me.CloseConn(conn_)
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & ex.Message

                ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                If PublicVar.CurConnect.Isshowed = False Then
                    ' If the dialog is dismissed without Retry, InvokeDelegate returns a plain
                    ' Object. The TypeOf check then keeps result at 0 instead of failing a cast.
                    Dim retried As Object = InvokeDelegate(AddressOf Execute, sql, params)
                    If TypeOf retried Is Integer Then result = CInt(retried)
                End If
            Catch ex As Exception
                _error = ex.Message
            Finally
                ' Runs even after an exception, so Conn never stays open past the call.
                conn_ = Nothing
                Me.CloseConn(conn_)
            End Try

            Execute = result
        End Function

        ''' <summary>
        ''' Runs a statement whose outputs are bound as return-value parameters. It returns a
        ''' dictionary keyed by each output's name, holding the value as a string. For example,
        ''' outParams {SQLParam("ret")} binds "ret" as Varchar2 of size 100 and yields {"ret" →
        ''' value}.
        ''' </summary>
        Public Function ExecuteReturn(ByVal sql As String, ByVal inParams() As SQLParam, ByVal outParams() As SQLParam) As Dictionary(Of String, String)
            Dim result As New Dictionary(Of String, String)
            Dim conn_ As OracleConnection
            Try
                conn_ = Nothing
                If Me.OpenConn(conn_) Then

                    Me.Comm = New OracleCommand(sql, Me.Conn)

                    Dim p As OracleParameter

                    Comm.Parameters.Clear()

                    If Not inParams Is Nothing Then

                        For Each i As SQLParam In inParams
                            If i Is Nothing Then Continue For
                            p = New OracleParameter
                            p.ParameterName = i.getName
                            p.Value = i.getValue
                            p.OracleDbType = i.getDbType
                            Comm.Parameters.Add(p)
                        Next
                    End If

                    If Not outParams Is Nothing Then

                        For Each i As SQLParam In outParams
                            If i Is Nothing Then Continue For
                            p = New OracleParameter
                            p.ParameterName = i.getName
                            p.OracleDbType = i.getDbType
                            ' Only Varchar2 outputs get an explicit buffer size, taken from
                            ' SQLParam's size, which defaults to 100. Other types use the
                            ' provider's default sizing.
                            If p.OracleDbType = OracleDbType.Varchar2 Then
                                p.Size = i.getSize
                            End If
                            ' Every output is bound as ReturnValue rather than Output, so the SQL
                            ' is expected to fill it as a function return.
                            p.Direction = ParameterDirection.ReturnValue
                            Comm.Parameters.Add(p)
                        Next
                    End If

                    ' Inputs and outputs share one Parameters collection, added in the order
                    ' inputs then outputs.
                    Comm.ExecuteNonQuery()

                    If Not outParams Is Nothing Then

                        For Each i As SQLParam In outParams
                            If i Is Nothing Then Continue For
                            ' Values are read back by name. Two outputs with the same name make
                            ' Dictionary.Add throw, which is caught below with _error set and the
                            ' partial dictionary returned.
                            result.Add(key:=i.getName, value:=Comm.Parameters(i.getName).Value.ToString)
                        Next
                    End If
                    conn_ = Nothing
                    Me.CloseConn(conn_)
                    Me._error = ""
                Else
                    ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                    _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & _error
                    If PublicVar.CurConnect.Isshowed = False Then
                        ' Retries go through InvokeIODelegate because this method takes two
                        ' parameter arrays and cannot match executeInparam.
                        result = CType(InvokeIODelegate(AddressOf ExecuteReturn, sql, inParams, outParams), Dictionary(Of String, String))
                    End If
                End If
            Catch ex As OracleException When ex.Message.Contains("ORA-12570")
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & ex.Message

                ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                If PublicVar.CurConnect.Isshowed = False Then
                    Dim retried As Object = InvokeIODelegate(AddressOf ExecuteReturn, sql, inParams, outParams)
                    ' When the dialog is dismissed without Retry, the original empty dictionary is
                    ' kept.
                    If TypeOf retried Is Dictionary(Of String, String) Then result = CType(retried, Dictionary(Of String, String))
                End If
            Catch ex As Exception
                _error = ex.Message
            Finally
                conn_ = Nothing
                Me.CloseConn(conn_)
            End Try

            ExecuteReturn = result
        End Function

        ''' <summary>
        ''' Returns the first column of the first row as an Integer, or 0 on failure.
        ''' </summary>
        Public Function ExecuteScalar(ByVal sql As String, ByVal ParamArray params() As SQLParam) As Integer
            Dim result As Integer = 0
            ' Uses its own connection, not Conn. OpenConn applies the connect string to it because
            ' it is Closed, and Conn stays untouched.
            Dim conn_ As New OracleConnection
            Try
                If Me.OpenConn(conn_) Then

                    ' The command is bound to conn_, the connection just opened, rather than
                    ' Me.Conn.
                    Me.Comm = New OracleCommand(sql, conn_)

                    Comm.Parameters.Clear()

                    If Not params Is Nothing Then
                        Dim p As OracleParameter
                        For Each i As SQLParam In params
                            If i Is Nothing Then Continue For
                            p = New OracleParameter
                            p.ParameterName = i.getName
                            p.Value = i.getValue
                            p.OracleDbType = i.getDbType
                            Comm.Parameters.Add(p)
                        Next
                    End If
                    ' A NULL or empty result cannot convert to Integer. It falls into the general
                    ' Catch, leaving result 0 with _error set.
                    result = CType(Comm.ExecuteScalar(), Integer)
                    Me.CloseConn(conn_)
                    Me._error = ""
                Else
                    ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                    _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & _error
                    If PublicVar.CurConnect.Isshowed = False Then
                        ' On Retry, the same SQL and parameters are re-run through ExecuteScalar
                        ' itself.
                        result = CInt(InvokeDelegate(AddressOf ExecuteScalar, sql, params))
                    End If
                End If
            Catch ex As OracleException When ex.Message.Contains("ORA-12570")
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & ex.Message

                ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                If PublicVar.CurConnect.Isshowed = False Then
                    Dim retried As Object = InvokeDelegate(AddressOf ExecuteScalar, sql, params)
                    If TypeOf retried Is Integer Then result = CInt(retried)
                End If
            Catch ex As Exception
                _error = ex.Message
            Finally

                Me.CloseConn(conn_)
            End Try

            ExecuteScalar = result

        End Function

        ''' <summary>
        ''' Returns the first column of the first row as text. A query with no rows gives "", the
        ''' same value as a failure, so GetError tells them apart.
        ''' </summary>
        Public Function GetResult(ByVal sql As String, ByVal ParamArray params() As SQLParam) As String
            Dim result As String = ""
            Dim conn_ As New OracleConnection

            Try
                If Me.OpenConn(conn_) Then

                    Me.Comm = New OracleCommand(sql, conn_)

                    Comm.Parameters.Clear()

                    If Not params Is Nothing Then
                        Dim p As OracleParameter
                        For Each i As SQLParam In params
                            If i Is Nothing Then Continue For
                            p = New OracleParameter
                            p.ParameterName = i.getName
                            p.Value = i.getValue
                            p.OracleDbType = i.getDbType
                            Comm.Parameters.Add(p)
                        Next
                    End If
                    Me.Dr = Comm.ExecuteReader

                    ' Only the first row is read. Later rows and columns are ignored.
                    If Dr.HasRows Then
                        Dr.Read()

                        result = Dr.Item(0).ToString
                    End If
                    ' The reader is closed before the connection, which the provider requires
                    ' before the connection can close cleanly.
                    Me.Dr.Close()

                    Me.CloseConn(conn_)
                    Me._error = ""
                Else
                    ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                    _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & _error
                    If PublicVar.CurConnect.Isshowed = False Then
                        result = CStr(InvokeDelegate(AddressOf GetResult, sql, params))
                    End If
                End If
            Catch ex As OracleException When ex.Message.Contains("ORA-12570")
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & ex.Message

                ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                If PublicVar.CurConnect.Isshowed = False Then
                    Dim retried As Object = InvokeDelegate(AddressOf GetResult, sql, params)
                    If TypeOf retried Is String Then result = CStr(retried)
                End If
            Catch ex As Exception
                _error = ex.Message
            Finally

                Me.CloseConn(conn_)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Fills a DataTable with the query result. It returns Nothing on failure or a cancelled
        ''' retry, and an empty table (not Nothing) when the query matches no rows.
        ''' </summary>
        Public Function GetRows(ByVal sql As String, ByVal ParamArray params() As SQLParam) As DataTable
            Dim result As DataTable = Nothing
            Dim conn_ As New OracleConnection
            Try
                If Me.OpenConn(conn_) Then

                    Me.Comm = New OracleCommand(sql, conn_)

                    Comm.Parameters.Clear()

                    If Not params Is Nothing Then
                        Dim p As OracleParameter
                        For Each i As SQLParam In params
                            If i Is Nothing Then Continue For
                            p = New OracleParameter
                            p.ParameterName = i.getName
                            p.OracleDbType = i.getDbType
                            p.Value = i.getValue
                            Comm.Parameters.Add(p)
                        Next
                    End If

                    ' The adapter opens and closes nothing here because conn_ is already open. It
                    ' reuses that state.
                    Me.Da = New OracleDataAdapter(Comm)

                    ' set command timeout
                    Me.Da.SelectCommand.CommandTimeout = PublicVar.DBTimeout
                    Dim ds As New DataSet

                    ' The table is named "Result" inside a throwaway DataSet, and only that table
                    ' is returned.
                    Da.Fill(ds, "Result")
                    result = ds.Tables("Result")

                    Me.CloseConn(conn_)
                    Me._error = ""
                Else
                    ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                    _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & _error
                    If PublicVar.CurConnect.Isshowed = False Then
                        result = CType(InvokeDelegate(AddressOf GetRows, sql, params), DataTable)
                    End If
                End If
            Catch ex As OracleException When ex.Message.Contains("ORA-12570")
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & ex.Message

                ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                If PublicVar.CurConnect.Isshowed = False Then
                    ' TryCast turns a cancelled dialog's plain Object into Nothing, matching the
                    ' failure value.
                    result = TryCast(InvokeDelegate(AddressOf GetRows, sql, params), DataTable)
                End If
            Catch ex As Exception
                _error = ex.Message
            Finally
                Me.CloseConn(conn_)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Calls a stored procedure by name. Only input values are bound, so nothing comes back
        ''' except success. It returns True exactly when _error is "" at the end, which includes
        ''' after a successful retry.
        ''' </summary>
        Public Function executeProcedure(ByVal [procedure] As String, ByVal ParamArray params() As SQLParam) As Boolean
            Dim connection As New OracleConnection
            Try
                If Me.OpenConn(connection) Then
                    Me.Comm = New OracleCommand([procedure], connection)
                    ' With CommandType.StoredProcedure, the procedure text is just the procedure
                    ' name. Parameters bind by the names in SQLParam.
                    Comm.CommandType = CommandType.StoredProcedure
                    Comm.Parameters.Clear()

                    If Not params Is Nothing Then
                        Dim p As OracleParameter
                        For Each i As SQLParam In params
                            If i Is Nothing Then Continue For
                            p = New OracleParameter
                            p.ParameterName = i.getName
                            p.OracleDbType = i.getDbType
                            p.Value = i.getValue
                            Comm.Parameters.Add(p)
                        Next
                    End If

                    Comm.ExecuteNonQuery()

                    Me.CloseConn(connection)
                    Me._error = ""
                Else
                    ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                    _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & _error
                    If PublicVar.CurConnect.Isshowed = False Then
                        ' The retry's Boolean result is discarded, because the return value below
                        ' is taken from _error, which the retried call has already reset or set.
                        InvokeDelegate(AddressOf executeProcedure, [procedure], params)
                    End If
                End If
            Catch ex As OracleException When ex.Message.Contains("ORA-12570")
                _error = "ไม่สามารถเชื่อมต่อฐานข้อมูลได้: " & ex.Message

                ' ให้เข้าสู่ระบบการเรียกใหม่ here'
                If PublicVar.CurConnect.Isshowed = False Then
                    InvokeDelegate(AddressOf executeProcedure, [procedure], params)
                End If
            Catch ex As Exception
                _error = ex.Message
            Finally
                Me.CloseConn(connection)
            End Try

            ' If the connection's close inside the Finally block fails, _error is set and the
            ' method reports False even after the procedure ran.
            Return If(_error = "", True, False)


        End Function

        ''' <summary>
        ''' Records the failed call in PublicVar.CurConnect and shows FrmConLost. Retry re-invokes
        ''' the method with the same arguments, and Yes exits the application. args must be {sql,
        ''' SQLParam()}, because args(0) and args(1) are read directly.
        ''' </summary>
        Private Function InvokeDelegate(ByVal method As executeInparam, ParamArray args() As Object) As Object
            ' A plain Object is the marker for "no retry result", which callers filter with TypeOf
            ' or TryCast.
            Dim result As New Object
            Try

                ' The failed SQL and its parameters are kept in CurConnect so other code can see
                ' what was pending.
                PublicVar.CurConnect.LstSQL = args(0).ToString
                PublicVar.CurConnect.params = CType(args(1), SQLParam())
                ' Setting Isshowed before the dialog means a retry that fails again does not open
                ' a second dialog. It returns a default and leaves _error set instead.
                PublicVar.CurConnect.Isshowed = True

                Dim frmConLost As New FrmConLost
                frmConLost.ErrorMsg = Me._error

                ' ShowDialog blocks the caller until the user chooses, so the original Execute or
                ' GetRows call does not return before then.
                Select Case frmConLost.ShowDialog
                    Case DialogResult.Retry
                        ' DynamicInvoke spreads args into the delegate's parameters. For example,
                        ' {sql, {p1}} becomes Execute(sql, {p1}), which goes through the full
                        ' open, run and close cycle again.
                        result = method.DynamicInvoke(args)
                        ' Only a successful retry replaces CurConnect with a fresh ConnectionLost
                        ' and clears Isshowed. After a failed retry Isshowed stays True.
                        If _error = "" Then ' เมื่อเชื่อมต่อติดให้ทำการ clear ค่าเก่าทิ้งก่อน
                            PublicVar.CurConnect = New ConnectionLost
                            PublicVar.CurConnect.Isshowed = False
                        End If
                    Case DialogResult.Yes
                        ' Exit is requested, but the method still returns the plain Object to its
                        ' caller.
                        Application.Exit()
                End Select
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Same flow as InvokeDelegate for ExecuteReturn's three-argument signature: args(1) holds
        ''' the input parameters and args(2) the outputs. Unlike InvokeDelegate, it checks Isshowed
        ''' itself and has no Try, so a failure while showing the dialog reaches the caller's Catch.
        ''' </summary>
        Private Function InvokeIODelegate(ByVal method As executeIOparam, ParamArray args() As Object) As Object
            Dim result As New Object

            ' If a prompt is already pending, nothing is shown, and the plain Object makes
            ' ExecuteReturn keep its empty dictionary.
            If Not PublicVar.CurConnect.Isshowed Then
                PublicVar.CurConnect.LstSQL = args(0).ToString
                PublicVar.CurConnect.params = CType(args(1), SQLParam())
                PublicVar.CurConnect.Isshowed = True

                Dim frmConLost As New FrmConLost
                frmConLost.ErrorMsg = Me._error

                Select Case frmConLost.ShowDialog
                    Case DialogResult.Retry
                        result = method.DynamicInvoke(args)

                        If _error = "" Then ' เมื่อเชื่อมต่อติดให้ทำการ clear ค่าเก่าทิ้งก่อน
                            PublicVar.CurConnect = New ConnectionLost
                            PublicVar.CurConnect.Isshowed = False
                        End If
                    Case DialogResult.Yes
                        Application.Exit()
                End Select
            End If
            Return result
        End Function

    End Class

    ''' <summary>
    ''' Describes one bind parameter. Every value is carried as a String and converted by the
    ''' provider according to the OracleDbType.
    ''' </summary>
    Public Class SQLParam
        Private _name As String = ""
        Private _value As String = ""
        Private _type As OracleDbType = OracleDbType.Varchar2
        ''' <summary>
        ''' Used only for Varchar2 outputs in ExecuteReturn. It sets the buffer length the returned
        ''' string can fill.
        ''' </summary>
        Private _size As Integer = 100   ' เพิ่มขนาดของ วาริเอเบิ้ล

        ''' <summary>
        ''' Builds a parameter with an empty value, suited to outputs whose value is filled by the
        ''' database.
        ''' </summary>
        Public Sub New(ByVal name As String, Optional ByVal type As OracleDbType = OracleDbType.Varchar2, Optional ByVal varcharSize As Integer = 100)
            _name = name
            _value = ""
            _type = type
            _size = varcharSize

        End Sub

        ''' <summary>
        ''' Builds an input parameter. Callers such as GetServerDateTime pass the bind name without
        ''' a colon, for example SQLParam("fmt", format) for :fmt.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal value As String, Optional ByVal type As OracleDbType = OracleDbType.Varchar2, Optional ByVal varcharSize As Integer = 100)
            _name = name
            _value = value
            _type = type
            _size = varcharSize
        End Sub

        Public ReadOnly Property getName() As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property getValue() As String
            Get
                Return _value
            End Get
        End Property

        Public ReadOnly Property getDbType() As OracleDbType
            Get
                Return _type
            End Get
        End Property

        ''' <summary>
        ''' Friend-level access, since no modifier is given, unlike the other getters.
        ''' </summary>
        ReadOnly Property getSize() As Integer
            Get
                Return _size
            End Get
        End Property
    End Class
End Namespace
