''' <summary>
''' Loads translation tables from XML files into an in-memory list and returns formatted messages in
''' the configured language. setLanguageDict must run before getMessage can translate anything;
''' until then getMessage formats the key text itself. Each entry is matched by its dataset and
''' table names joined with a dot, compared against a form type's full name, together with a
''' normalized key. vbcrlf markers in the chosen text become real line breaks before String.Format
''' applies the arguments.
''' </summary>
Public Module MessageLanguage
    Private langDict As List(Of Language)

    Private Class Language
        Public fullName As String
        Public wordKey As String
        Public wordTH As String
        Public wordEN As String
    End Class

    Public Sub setLanguageDict()
        ' Each call replaces the whole dictionary rather than adding to it.
        langDict = New List(Of Language)

        ' Reads every .xml file in the Dictionary folder under the application directory. Each
        ' table must have key, th and en columns, and keys are stored without spaces and in
        ' lowercase.
        Dim _xmlFiles() As String = IO.Directory.GetFiles(My.Application.Info.DirectoryPath & "/Dictionary", "*.xml")
        Dim _ds As DataSet

        For Each _file As String In _xmlFiles
            _ds = New DataSet
            _ds.ReadXml(_file)

            If _ds Is Nothing OrElse _ds.Tables.Count = 0 Then Continue For

            For Each _dt As DataTable In _ds.Tables
                langDict.AddRange(
                    From r As DataRow In _dt.AsEnumerable
                    Select New Language With
                        {
                            .fullName = _ds.DataSetName & "." & _dt.TableName,
                            .wordKey = CStr(r("key")).Replace(" ", "").ToLower,
                            .wordTH = CStr(r("th")),
                            .wordEN = CStr(r("en"))
                        }
                    )
            Next

        Next
    End Sub

    Public Function getMessage(formType As Type, key As String, ParamArray args() As Object) As String
        If langDict Is Nothing Then
            Return String.Format(Text.RegularExpressions.Regex.Replace(key, "(vbcrlf)", vbCrLf, Text.RegularExpressions.RegexOptions.IgnoreCase), args)
        End If
        ' A Nothing argument array becomes a single empty string for the lookup path.
        If args Is Nothing Then args = New String() {""}

        ' Normalizes the key the same way as stored keys. Spaces are removed, CRLF and "vbCrLf" in
        ' any case become "vbcrlf", runs of two or more double quotes collapse to one, and the
        ' result is lowercased, e.g. "Row {0} vbCrLf saved" becomes "row{0}vbcrlfsaved".
        Dim searchKey As String = key.Replace(" ", "").Replace(vbCrLf, "vbcrlf")
        searchKey = Text.RegularExpressions.Regex.Replace(searchKey, "(vbCrLf)", "vbcrlf", Text.RegularExpressions.RegexOptions.IgnoreCase)
        searchKey = Text.RegularExpressions.Regex.Replace(searchKey, "\x22{2,}", Chr(34)).ToLower

        Dim l As Language = langDict.FirstOrDefault(Function(o) o.fullName = formType.FullName AndAlso o.wordKey = searchKey)

        If l Is Nothing Then
            ' With no match the key text itself is used as the message.
            Return String.Format(Text.RegularExpressions.Regex.Replace(key, "(vbcrlf)", vbCrLf, Text.RegularExpressions.RegexOptions.IgnoreCase), args)
        Else
            ' A SysCulture of "en" selects the en column. Any other value selects the th column.
            If LocalSettings.Default.SysCulture = "en" Then
                Return String.Format(Text.RegularExpressions.Regex.Replace(l.wordEN, "(vbcrlf)", vbCrLf, Text.RegularExpressions.RegexOptions.IgnoreCase), args)
            Else
                Return String.Format(Text.RegularExpressions.Regex.Replace(l.wordTH, "(vbcrlf)", vbCrLf, Text.RegularExpressions.RegexOptions.IgnoreCase), args)
            End If
        End If

    End Function
End Module
