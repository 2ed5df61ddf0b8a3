Namespace Database
    ''' <summary>
    ''' The database the program connects to: set by the login from the chosen connection, read by
    ''' DbExecute.OpenConn and handed on to the index services.
    ''' </summary>
    Public Class DbConfig
        Public Shared Server As String = ""
        Public Shared Service As String = ""
        Public Shared DbUser As String = ""
        Public Shared DBPwd As String = ""
    End Class
End Namespace
