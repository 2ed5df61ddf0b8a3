' Form that shows MARC records as tab-separated text, each in a new closable tab. AddBib reads the
' leader and fields from Oracle tables. AddRecord parses a raw record string with getBibRecord.
' AddUC first probes a configured service URL, then downloads the record bytes over SOAP and
' parses them with the same getBibRecord. Every entry point ends in Display, and a result that is
' blank after trimming opens no tab.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client

Public NotInheritable Class FrmViewMarc
    Public Sub New()
        InitializeComponent()
        ' The designer's tab pages are removed so that only tabs for opened records remain.
        ClosableTabControl1.TabPages.Clear()
    End Sub

    Public Sub AddBib(bibid As String)
        Dim marc$ = getBibData(bibid)
        ' getBibData can return partial text when one of its queries fails, so a tab may open
        ' without the leader or without the fields.
        If marc.Trim <> "" Then Display(bibid, marc)
    End Sub

    Public Sub AddRecord(marc As String)
        Dim record$ = getBibRecord(marc)
        ' Every record added this way gets the same tab title, "temp".
        If record.Trim <> "" Then Display("temp", record)
    End Sub

    Public Sub AddUC(bibid As String)
        Dim marc$ = getBibUC(bibid)
        If marc.Trim <> "" Then Display(bibid, marc)
    End Sub

    ''' <summary>
    ''' Each call adds a new page, so opening the same bibid twice gives two tabs.
    ''' </summary>
    Private Sub Display(title As String, displayText As String)
        Dim txt As New RichTextBox
        txt.BorderStyle = BorderStyle.None
        txt.Dock = DockStyle.Fill
        txt.ReadOnly = True
        txt.Text = displayText
        Dim page As TabPage = New TabPage(title)
        page.Padding = New Padding(0)
        page.BorderStyle = BorderStyle.FixedSingle
        page.Controls.Add(txt)
        ClosableTabControl1.TabPages.Add(page)
        ClosableTabControl1.SelectedTab = page
    End Sub

    Private Function getBibData(bibid As String) As String
        Dim marc As New StringBuilder
        Dim Query As String, Result As String
        Dim db As New BelsaVik.Database.DbExecute

        Dim dsBig As DataTable
        Query = "select leader from lib_bibleader where bibid=:BibID"
        Dim ldr As String = db.GetResult(Query, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100)})
        ' GetError is checked after each query. On an error the message is shown, that section is
        ' skipped and the method carries on.
        Result = db.GetError
        If Result <> "" Then
            MessageBox.Show(Result, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Two tabs put the leader in the same column as field data, after the tag and
            ' indicator columns.
            marc.AppendLine("LDR" & vbTab & vbTab & ldr)
        End If


        Query = "select tagid, indicator1, indicator2, subfield from lib_bibdirdf where bibid=:BibID order by linenumber"
        dsBig = db.GetRows(Query, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100)})
        Result = db.GetError
        If Result <> "" Then
            MessageBox.Show(Result, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            For Each r As DataRow In dsBig.Rows
                marc.AppendLine()
                marc.Append(r("tagid").ToString & vbTab)
                marc.Append(r("indicator1").ToString & r("indicator2").ToString & vbTab)
                ' The field terminator Chr(30) is dropped, and each subfield delimiter Chr(31)
                ' becomes LibConfig.SubfieldCode. For example, Chr(31)&"aTitle" becomes
                ' SubfieldCode&"aTitle".
                marc.Append(r("subfield").ToString.Replace(Chr(30), "").Replace(Chr(31), BelsaVik.Library.LibConfig.SubfieldCode))
            Next
        End If
        Return marc.ToString
    End Function

    Private Function getBibRecord(marc As String) As String
        Dim marcToDisplay As New StringBuilder
        Dim fieldDict As MatchCollection = Nothing
        Dim fieldName As String() = New String() {}
        Dim currentField As String = ""
        Try
            ' The layout assumed is a 24-character leader, then a directory up to the first
            ' Chr(30), then fields separated by Chr(30). Record terminators Chr(29) are removed.
            Dim ldr As String = marc.Substring(0, 24)
            marc = marc.Remove(0, 24)
            Dim ed As String = marc.Substring(0, marc.IndexOf(Chr(30)))
            marc = marc.Remove(0, marc.IndexOf(Chr(30)) + 1).Replace(Chr(29), "")
            ' Each 12-character directory entry starts with its 3-character tag. A 36-character
            ' directory yields three entries. The length and offset parts of each entry are
            ' ignored, and data is paired with a tag by position only.
            fieldDict = Regex.Matches(ed, ".{12}")
            fieldName = marc.Trim(Chr(30)).Split(Chr(30))
            Dim count% = fieldDict.Count
            ' The loop runs to the longer of the two lists. Data fields with no directory entry
            ' are labelled "999", and entries with no data get blank indicators.
            If count < fieldName.Length Then count = fieldName.Length
            marcToDisplay.AppendLine("LDR" & vbTab & vbTab & ldr)
            For i As Integer = 0 To count - 1
                If i < fieldDict.Count Then
                    currentField = fieldDict(i).Value.Substring(0, 3)
                Else
                    currentField = "999"
                End If
                marcToDisplay.AppendLine()
                marcToDisplay.Append(currentField & vbTab)
                ' This is a string comparison, so tags "000" to "009" are treated as control
                ' fields. They have no indicators, so an extra tab keeps their data in the data
                ' column.
                If currentField <= "009" Then
                    marcToDisplay.Append(vbTab)
                    If i < fieldName.Length Then marcToDisplay.Append(fieldName(i).Replace(Chr(30), ""))
                Else
                    If i < fieldName.Length Then
                        ' The first two characters of a data field are its indicators, and the
                        ' rest is the subfield text.
                        marcToDisplay.Append(Mid(fieldName(i), 1, 2) & vbTab)
                        marcToDisplay.Append(Mid(fieldName(i), 3).Replace(Chr(30), "").Replace(Chr(31), BelsaVik.Library.LibConfig.SubfieldCode))
                    Else
                        marcToDisplay.Append("  " & vbTab)
                        marcToDisplay.Append(" ")
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        ' Any exception, such as input shorter than 24 characters or missing a Chr(30), is
        ' swallowed. Whatever was built so far is returned, possibly empty, which opens no tab.
        Return marcToDisplay.ToString
    End Function

    Private Function getBibUC(bibid As String) As String
        Dim u = BelsaVik.Parameters.getParam("UnionCatalog")
        Dim e As System.ServiceModel.EndpointAddress
        Try
            e = New System.ServiceModel.EndpointAddress(u)
            ' This plain request only tests that the endpoint is reachable. Any failure shows the
            ' message and returns "", so no tab opens.
            Dim myWebRequest As System.Net.WebRequest = System.Net.WebRequest.Create(e.ToString) ' url is the string address of the web site
            If BelsaVik.LocalSettings.Default.ProxyUsed Then
                Dim myProxyNet As New Net.NetworkCredential(BelsaVik.LocalSettings.Default.ProxyUsername, BelsaVik.LocalSettings.Default.ProxyPassword)
                Dim myProxy As New Net.WebProxy(BelsaVik.LocalSettings.Default.ProxyAddress, BelsaVik.LocalSettings.Default.ProxyPort)
                myProxy.Credentials = myProxyNet
                myWebRequest.Proxy = myProxy
            End If
            Dim myWebResponse As System.Net.WebResponse = myWebRequest.GetResponse()
            ' The response body is not read; the request exists only to confirm the connection.
            myWebResponse.Close()
            myWebRequest = Nothing
        Catch webEx As Exception
            MessageBox.Show(webEx.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return ""
        End Try
        Dim ss As New lmsservice.ServiceSoapClient
        ' The SOAP client is pointed at the same address that was just probed.
        ss.Endpoint.Address = e
        Try
            Dim marc = ss.downloadMarc(bibid)
            ss.Close()
            ' The downloaded bytes are decoded as UTF-8 and then parsed like a raw record.
            Dim marcString = Encoding.UTF8.GetString(marc)
            Return getBibRecord(marcString)
        Finally
            ' If downloadMarc or decoding throws before the channel is closed, it is aborted here,
            ' and the exception still reaches the caller of AddUC.
            If ss.State <> System.ServiceModel.CommunicationState.Closed Then ss.Abort()
        End Try
    End Function

End Class
