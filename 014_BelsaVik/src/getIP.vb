''' <summary>
''' The name the parts use for Client, whose IP it reads: getIP.IP() is Client.IP().
''' </summary>
Public Class getIP
    Inherits Client
End Class
