Imports HttpWebAdapters
Imports System.Net

Public Class mySolrWebRequestFactory : Implements IHttpWebRequestFactory

    Public Function Create(url As System.Uri) As HttpWebAdapters.IHttpWebRequest Implements HttpWebAdapters.IHttpWebRequestFactory.Create
        Dim ServerIP As String = LocalSettings.Default.ProxyAddress
        Dim PortNo As Integer = LocalSettings.Default.ProxyPort
        Dim username As String = LocalSettings.Default.ProxyUsername
        Dim userPass As String = LocalSettings.Default.ProxyPassword

        'Send the HTTP request to the proxy, not to the web server.
        Dim proxy As New WebProxy(ServerIP, PortNo)

        ' Nothing compares equal to "", so only a complete user name and password pair is sent;
        ' otherwise the proxy gets the signed-in Windows account.
        If username <> "" And userPass <> "" Then
            Dim cred As New NetworkCredential(username, userPass)
            proxy.Credentials = cred
        Else
            proxy.UseDefaultCredentials = True
        End If

        ' The cast fails for schemes other than http or https.
        Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
        request.Proxy = proxy
        Dim reqAdapter As IHttpWebRequest = New Adapters.HttpWebRequestAdapter(request)
        Return reqAdapter
    End Function
End Class
