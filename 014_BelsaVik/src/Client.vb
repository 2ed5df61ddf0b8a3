' Reads identity details of the local machine: the first IPv4 address of its host entry, the
' physical address of an active wired or wireless adapter, and its host name. IP and MacAddress
' catch every exception and return an empty string, so callers get an empty string both on failure
' and when nothing qualifies. HOSTNAME does not catch exceptions, so errors from the DNS call
' reach the caller.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

Public Class Client

    ''' <summary>
    ''' Obtain IP address from host name
    ''' </summary>
    ''' <returns>System.String</returns>
    ''' <remarks></remarks>
    Public Shared Function IP() As String
        Dim strIP4 As String = String.Empty
        Dim ValidIpAddressRegex As String = "\b(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\b"

        Try
            Dim heserver As Net.IPHostEntry = Dns.GetHostEntry(Dns.GetHostName)

            For Each myIP As System.Net.IPAddress In heserver.AddressList
                ' IPv6 entries in the address list are skipped, and the loop stops at the first
                ' IPv4 address that matches the pattern.
                If myIP.AddressFamily = AddressFamily.InterNetwork Then
                    If Regex.IsMatch(myIP.ToString(), ValidIpAddressRegex) Then
                        strIP4 = myIP.ToString()
                        Exit For
                    End If
                End If
            Next
            ' Still empty when the host entry holds no matching IPv4 address.
            Return strIP4
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Obtain Client Mac Address from host
    ''' </summary>
    ''' <returns>System.String</returns>
    ''' <remarks></remarks>
    Public Shared Function MacAddress() As String
        Try
            Dim netWorkInterfaces As Net.NetworkInformation.NetworkInterface() = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            Dim adapter As Net.NetworkInformation.NetworkInterface
            Dim macAdder As String = String.Empty
            For Each adapter In netWorkInterfaces
                ' An adapter qualifies only if it is up and is Ethernet or Wi-Fi. The first one
                ' whose address is neither empty nor the one excluded value is taken.
                If adapter.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                    If adapter.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Ethernet OrElse adapter.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Wireless80211 Then
                        If adapter.GetPhysicalAddress().ToString() <> String.Empty And adapter.GetPhysicalAddress().ToString() <> "00000000000000E0" Then
                            macAdder = adapter.GetPhysicalAddress().ToString()
                            Exit For
                        End If
                    End If
                End If
            Next

            ' Empty when no adapter qualified.
            Return macAdder
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Obtain Host Name
    ''' </summary>
    ''' <returns>System.String</returns>
    ''' <remarks></remarks>
    Public Shared Function HOSTNAME() As String
        ' Assigning to the function name sets the return value.
        HOSTNAME = System.Net.Dns.GetHostName
    End Function
End Class
