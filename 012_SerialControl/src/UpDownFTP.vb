Imports System.Net
''' <summary>Copies one file from the file server (FTP or HTTP address) to a local path with the given account.</summary>
Public Module UpDownFTP
    Public Sub DownloadFile(ByVal address As String, ByVal localFile As String, ByVal username As String, ByVal password As String)
        Using client As New WebClient
            If username <> "" Then client.Credentials = New NetworkCredential(username, password)
            client.DownloadFile(address, localFile)
        End Using
    End Sub
End Module
