' Holds process-wide default database server and service name settings.
Namespace IndexZ39
    Public Class DbConfig
        Public Shared Server As String = "127.0.0.1"
        Public Shared Service As String = "wulibph4"

        Public Sub New()

        End Sub
    End Class
End Namespace
