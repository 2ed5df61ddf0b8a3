Imports HttpWebAdapters
Imports System.Net

Public Class mySolrWebRequestFactory : Implements IHttpWebRequestFactory

    Public Function Create(url As System.Uri) As HttpWebAdapters.IHttpWebRequest Implements HttpWebAdapters.IHttpWebRequestFactory.Create
        ' The cast fails for schemes other than http or https.
        Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
        request.Proxy = CreateProxy()
        Dim reqAdapter As IHttpWebRequest = New Adapters.HttpWebRequestAdapter(request)
        Return reqAdapter
    End Function

    ''' <summary>
    ''' The LocalSettings proxy, also given to the plain commit requests that do not go through
    ''' SolrNet.
    ''' </summary>
    Friend Shared Function CreateProxy() As WebProxy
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
        Return proxy
    End Function
End Class
