' Holds the shared database host and service name that DbExecute builds its connection strings
' from.
Namespace IndexApp
Class DbConfig

    Public Shared Server As String = "127.0.0.1"
    Public Shared Service As String = "wulibph4"


End Class
End Namespace
