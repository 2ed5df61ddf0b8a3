' Connects to the union catalog SOAP service and wraps the calls this program makes on it.
' OpenConnection reads the service address from the program's parameters and probes it with a
' plain web request, optionally through the configured proxy. Only after that probe succeeds does
' it point a new client at the address. The other methods all call through the same client field,
' so they reach the probed address only after a successful OpenConnection.
Imports System.ServiceModel
Imports System.Net
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Public Class UnionCatalog
#Region "ucatlib-source"
	''' <summary>
	''' Created with the client's default configuration and replaced by OpenConnection.
	''' </summary>
	Dim uc As New lmsservice.ServiceSoapClient

#End Region

    <DllImport("wininet", SetLastError:=True, CallingConvention:=CallingConvention.StdCall)>
    Private Shared Function InternetSetOption(ByVal hInternet As Integer, ByVal dmOption As Integer, ByVal lpBuffer As IntPtr, ByVal dwBufferLength As Integer) As Boolean
    End Function
    Dim INTERNET_OPTION_SETTINGS_CHANGED As Integer = 39
    Dim INTERNET_OPTION_REFRESH As Integer = 37

	Function OpenConnection() As Boolean
		' open connection to UnionCatalog web service
		Dim ucuri As String = ""
		Dim ProxyRegPath As String
		Dim proxyStr As String = ""

		ucuri = BelsaVik.Parameters.getParam("UnionCatalog")
		' An unset address returns False without showing any message.
		If ucuri = "" Then Return False
		Dim endpoint As EndpointAddress
		Dim request As WebRequest
		Try
			endpoint = New EndpointAddress(ucuri)
			request = WebRequest.Create(endpoint.ToString())
			If BelsaVik.LocalSettings.Default.ProxyUsed Then 'ใช้ Proxy หรือเปล่า
				Dim RegKey As Microsoft.Win32.RegistryKey
				ProxyRegPath = "Software\Microsoft\Windows\CurrentVersion\Internet Settings"
				RegKey = Registry.CurrentUser.OpenSubKey(ProxyRegPath, RegistryKeyPermissionCheck.ReadWriteSubTree)
				If RegKey Is Nothing Then
					RegKey = Registry.CurrentUser.CreateSubKey(ProxyRegPath, RegistryKeyPermissionCheck.ReadWriteSubTree)
				Else
					ProxyStr = CStr(RegKey.GetValue("ProxyOverride", ""))
				End If
				' The host is appended to the current user's ProxyOverride list so the system
				' bypasses the proxy for it. "A;B" becomes "A;B;host", and an empty list gives
				' ";host", which is trimmed to "host".
				Dim bypasslist As String() = ProxyStr.Split(";")
				If Not bypasslist.Contains(endpoint.Uri.Host) Then
					RegKey.SetValue("ProxyOverride", (ProxyStr & ";" & endpoint.Uri.Host).Trim(";"c), RegistryValueKind.String)
				End If
				RegKey.Close()
				' Sent with no buffer, these WinINet options make the system pick up the changed
				' proxy settings.
				InternetSetOption(0, INTERNET_OPTION_SETTINGS_CHANGED, IntPtr.Zero, 0)
				InternetSetOption(0, INTERNET_OPTION_REFRESH, IntPtr.Zero, 0)
				Dim netCre As New System.Net.NetworkCredential(BelsaVik.LocalSettings.Default.ProxyUsername, BelsaVik.LocalSettings.Default.ProxyPassword)
				Dim webproxy As New System.Net.WebProxy(BelsaVik.LocalSettings.Default.ProxyAddress, BelsaVik.LocalSettings.Default.ProxyPort)
				webproxy.Credentials = netCre
                request.Proxy = webproxy
            End If
            ' GetResponse throws when the service cannot be reached, so the client is replaced
            ' only after a successful probe; on failure the previous client stays in place.
            Dim response As WebResponse = request.GetResponse
            response.Close()
            request = Nothing
            uc = New lmsservice.ServiceSoapClient
            uc.Endpoint.Address = endpoint
        Catch ex As Exception
            MessageBox.Show("ไม่สามารเชื่อมต่อระบบสหบรรณานุกรมได้" & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        Return True

    End Function
    Public Function getLogon(ByVal username As String, ByVal password As String) As lmsservice.LibrarianInfo
        Dim [lib] As lmsservice.LibrarianInfo = uc.logOn(username, password)
        ' In Visual Basic a Nothing message compares equal to an empty string, so it counts as a
        ' successful logon.
        If [lib].ErrMessage <> "" Then
            MessageBox.Show("Login : " & [lib].ErrMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
		Else
			BelsaVik.LocalSettings.Default.UcUsername = username
			BelsaVik.LocalSettings.Default.Save()
			Return [lib]
		End If
    End Function
    Public Function save2UC(ByVal sessionid As String, ByVal locationid As String, ByVal marcRecord() As Byte, ByRef recType As lmsservice.RecordType, ByRef err As String, ByRef repeat As String) As Boolean
        Return Me.uc.saveMarc(sessionid, locationid, marcRecord, recType, err, repeat)

    End Function
    Public Function load2Local(ByVal localbibid As String, ByVal locationid As String) As String
        Dim b() As Byte = Me.uc.downloadMarcByLocal(localbibid, locationid)
        ' A Nothing reply and an empty reply both give an empty string; otherwise the bytes are
        ' decoded as UTF-8.
        If b Is Nothing Then
            Return ""
        End If
        If b.Length = 0 Then
            Return ""
        Else
            Return System.Text.Encoding.UTF8.GetString(b)
        End If
    End Function
    Public Function checkExistBib(ByVal bibid As String) As Boolean
        Dim rc As Integer = 0
        ' Only the count the service writes back into rc decides the answer; the returned records
        ' are not used.
        Dim uc_bibs() As lmsservice.BibData = uc.getUCBib(lmsservice.SearchType.LocalBibID, bibid, BelsaVik.Library.LibConfig.OrgCode, lmsservice.RecordType.None, 1, 1, rc)
        Return (rc > 0)
    End Function


End Class
