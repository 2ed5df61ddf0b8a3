' Fetches a daily average exchange rate for one currency from a JSON web service and pulls fields
' out of the raw reply by plain string splitting. Callers set Date_Per and Currency before calling
' GetRatePrice. GetRatePrice downloads the reply into DataResult, and GetDataJ then reads values
' from that shared text, so GetDataJ only has data after a download. GetRatePrice returns the
' selling rate as text and leaves the currency name and per-unit count in NameCurrency and
' Perunit.
Imports System.Net
Imports System.Text

Public Class CellServiceAPI
    Inherits BelsaVik._inheritForm
    Private formId As Integer = 181
    Public Property Date_Per As String
    Public Property Currency As String
    Public Property NameCurrency As String
    Public Property Perunit As Integer
    Private Property DataResult As String

    Dim WebClient As New WebClient
    Dim result() As String
    Dim rate As String = ""
    Dim parts() As String

    Public Function GetRatePrice() As String
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        WebClient.Proxy.Credentials = CredentialCache.DefaultCredentials

        ' The client is a field reused across calls, so the query and headers are cleared first;
        ' otherwise values from an earlier call would be sent again.
        WebClient.QueryString.Clear()
        WebClient.Headers.Clear()
        ' Start and end period are both set to Date_Per, so the request covers a single day.
        WebClient.QueryString.Add("start_period", String.Format("{0}", Date_Per))
        WebClient.QueryString.Add("end_period", String.Format("{0}", Date_Per))
        WebClient.QueryString.Add("currency", String.Format("{0}", Currency))
        WebClient.Headers.Add("Accept", "application/json")
        WebClient.Headers.Add("x-ibm-client-id", "YOUR_CLIENT_ID")
        WebClient.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.0.3705;)")
        Try
            Dim databuf As Byte() = WebClient.DownloadData("https://apigw1.bot.or.th/bot/public/Stat-ExchangeRate/v2/DAILY_AVG_EXG_RATE/")
            DataResult = Encoding.UTF8.GetString(databuf)

            rate = GetDataJ("selling")
            NameCurrency = GetDataJ("currency_name_th")
            Try

                ' The per-unit count is the first space-separated token inside the parentheses of
                ' the name, so a name like "X (100 Y)" gives Perunit 100. A name without that
                ' shape, including an empty one, fails an index and falls to the catch, which sets
                ' Perunit to 1.
                parts = NameCurrency.Split(New String() {" ("}, StringSplitOptions.RemoveEmptyEntries)
                parts = parts(1).Split(New String() {")"}, StringSplitOptions.RemoveEmptyEntries)
                parts = parts(0).Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)
                Perunit = CInt(parts(0))
            Catch ex As Exception
                Perunit = 1
            End Try

        Catch ex As Exception
            ' A 400 reply shows a localized currency message, and other errors show the raw
            ' message. In either case the stored rate field is returned unchanged, which is an
            ' empty string on a first call.
            If ex.Message = "The remote server returned an error: (400) Bad Request." Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & getMessage("โปรดตรวจสอบสกุลเงินใหม่อีกครั้ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
        Return rate
    End Function

    Private Function GetDataJ(ByVal keywords As String) As String
        Dim value As String = ""
        Try
            ' The reply is split on key":" and the text up to the next double quote is kept, so
            ' only the first occurrence is read and only quoted values are found. For example,
            ' {"selling":"33.5"} yields 33.5. If the key is missing, the index fails, a message is
            ' shown and an empty string is returned.
            Dim parts() As String = DataResult.Split(New String() {String.Format("{0}"":""", keywords)}, StringSplitOptions.RemoveEmptyEntries)
            result = parts(1).Split(New String() {""""}, StringSplitOptions.RemoveEmptyEntries)
            value = result(0)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return value
    End Function

End Class
