' Builds and runs an Oracle advanced search over bibliographic records from a list of criteria
' plus chosen facets, and pages the results. Callers queue criteria with AddCommand and facet
' filters with AddFacet, then call Search with a page number. Search has GenerateSQL produce three
' statements that share one FROM/WHERE body: a distinct count, a paged row query and a bibid-only
' facet query. It runs the first two through DbExecute, then hands the statements to
' SearchFacetIndex, whose completion comes back through the facetLoadCompleted event wired in the
' constructor.
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports BelsaVik.Database

Public Class SearchAdvanceIndex
    Const formID As Integer = 16
    Dim strSQL As String

    ''' <summary>
    ''' Lookup tables that turn display names from criteria and facets into the LocationID and
    ''' LangCode values stored in the database.
    ''' </summary>
    Dim listLocation As List(Of FrmMainJindxSearch.Locations)
    Dim listLanguage As List(Of FrmMainJindxSearch.Languages)
    ''' <summary>
    ''' Owns the chosen facets (existFacet), which GenerateSQL reads, and runs the facet query after
    ''' each Search.
    ''' </summary>
    Dim searchFacet As SearchFacetIndex
    Public Event facetLoadCompleted(facet As Dictionary(Of SearchFacetIndex.FacetType, List(Of String)))


    Public Property perpage As Integer
    Public Property totalRecord As Integer
    Public Property searchResult As List(Of FrmMainJindxSearch.SearchResult)
    ''' <summary>
    ''' One search criterion. Parts sharing a group string are parenthesised together in
    ''' GenerateSQL, and andOr is the connector text placed before the part; a group's first
    ''' connector decides how the whole group joins the others.
    ''' </summary>
    Public Structure CommandPart
        Dim andOr As String
        Dim negative As Boolean
        Dim [field] As String
        Dim fieldtype As BelsaVik.AdvSearchFrom
        Dim operation As String
        Dim value As String
        Dim group As String
    End Structure

    Public Property searchPart As New List(Of CommandPart)

    Sub New(listLocation As List(Of FrmMainJindxSearch.Locations), listLanguage As List(Of FrmMainJindxSearch.Languages), perpage As Integer)
        Me.listLocation = listLocation
        Me.listLanguage = listLanguage
        Me.perpage = perpage
        searchFacet = New SearchFacetIndex
        ' Relays the facet helper's completion, so callers only need to subscribe to this class.
        AddHandler searchFacet.facetCompleted, Sub(value As Dictionary(Of SearchFacetIndex.FacetType, List(Of String)))
                                                   RaiseEvent facetLoadCompleted(value)
                                               End Sub
    End Sub


    ''' <summary>
    ''' Only queues the criterion; nothing is checked until GenerateSQL turns it into SQL.
    ''' </summary>
    Sub AddCommand(andOr As String, negative As Boolean, ByVal field As String, fieldtype As BelsaVik.AdvSearchFrom, operation As String, value As String, group As String)
        searchPart.Add(New CommandPart() With {.andOr = andOr,
                                               .negative = negative,
                                               .field = field,
                                               .fieldtype = fieldtype,
                                               .operation = operation,
                                               .value = value,
                                               .group = group
                                           })
    End Sub

    ''' <summary>
    ''' Returns False and changes nothing when the same type/value pair is already selected;
    ''' otherwise the filter joins existFacet and applies to the next Search.
    ''' </summary>
    Function AddFacet(facet As KeyValuePair(Of SearchFacetIndex.FacetType, String)) As Boolean
        If Not searchFacet.existFacet.Contains(facet) Then
            searchFacet.existFacet.Add(facet.Key, facet.Value)
            Return True
        Else
            Return False
        End If
    End Function

    Sub Search(pageNo As Integer)
        Dim listSQL As FrmMainJindxSearch.ListSQL = GenerateSQL(pageNo, perpage)

        ' When no count statement was produced, nothing runs and the previous results stay.
        If listSQL.Total <> "" Then
            Dim db As DbExecute = New DbExecute
            totalRecord = db.ExecuteScalar(listSQL.Total)
            ' A failed count stops here, before searchResult or the facets are touched.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The row query runs only when the count is positive; a zero count yields an empty
            ' list but still runs the facet query below.
            If totalRecord > 0 Then
                Dim dt As DataTable = db.GetRows(listSQL.Search)
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "2") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If


                searchResult = New List(Of FrmMainJindxSearch.SearchResult)
                ' jmarcid falls back to an empty string when the result table has no such column.
                searchResult = (From r In dt Select New FrmMainJindxSearch.SearchResult() With {.bibid = r("bibid").ToString,
                                                                                                .jmarcid = If(dt.Columns.Contains("jmarcid"), r("jmarcid").ToString, ""),
                                                                                                .title = r("title").ToString,
                                                                                                .bibstatusid = r("bibstatusid").ToString
                                                                                                }).ToList

            Else
                searchResult = New List(Of FrmMainJindxSearch.SearchResult)
            End If

            ' Runs after the results are loaded, with the same statements, so the facets reflect
            ' the same filters.
            searchFacet.Search(listSQL)
        End If


    End Sub


    Private Function GenerateSQL(pageNo As Integer, perPage As Integer) As FrmMainJindxSearch.ListSQL
        Dim ret As FrmMainJindxSearch.ListSQL
        ' Each distinct field type in the criteria decides which tables and joins are added, once
        ' per type.
        Dim listOracleType As List(Of BelsaVik.AdvSearchFrom) = (From itm In _searchPart Select itm.fieldtype).Distinct.ToList

        Dim strSelectTotal As String = "select count(distinct lib_bibinfo.bibid) "
        Dim strSelect As String = "select distinct lib_bibinfo.bibid, lib_bibinfo.title, lib_bibinfo.bibstatusid "
        Dim strSelectFacet As String = "select distinct lib_bibinfo.bibid "
        Dim strFrom As New List(Of String)
        strFrom.Add("lib_bibinfo")
        ' Always-true seed, so each added condition can start with "and"; the opened parenthesis
        ' is closed when the FROM/WHERE body is appended to the three selects.
        Dim strWhere As String = "where ('a'='a' "

        'init string
        For Each type As BelsaVik.AdvSearchFrom In listOracleType
            Select Case type
                ' Keyword, Author and PubName use index tables named after the enum member
                ' (Keyword gives lib_iKeyword and lib_pKeyword), joined through indexid to the
                ' record's bibid. Holdings whose leader has 'd' as its sixth character are
                ' excluded.
                Case BelsaVik.AdvSearchFrom.Keyword, BelsaVik.AdvSearchFrom.Author, BelsaVik.AdvSearchFrom.PubName
                    If Not strFrom.Contains("lib_i" + type.ToString) Then strFrom.Add("lib_i" + type.ToString)
                    If Not strFrom.Contains("lib_p" + type.ToString) Then strFrom.Add("lib_p" + type.ToString)
                    If Not strFrom.Contains("lib_srlmarcholding") Then strFrom.Add("lib_srlmarcholding")
                    ' strFrom.Contains stops duplicate tables, but the holding join text is
                    ' appended once per type, so it can repeat in the WHERE as redundant
                    ' conditions.
                    strWhere += "and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1)<>'d' and lib_i" + type.ToString + ".indexid=lib_p" + type.ToString + ".indexid and lib_p" + type.ToString + ".bibid=lib_bibinfo.bibid "
                Case BelsaVik.AdvSearchFrom.Title
                    If Not strFrom.Contains("lib_ititle") Then strFrom.Add("lib_ititle")
                    If Not strFrom.Contains("lib_ptitle") Then strFrom.Add("lib_ptitle")
                    If Not strFrom.Contains("lib_srlmarcholding") Then strFrom.Add("lib_srlmarcholding")
                    ' Title searches are also limited to mattypeid '2'.
                    strWhere += "and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1)<>'d' and lib_ititle.indexid=lib_ptitle.indexid and lib_ptitle.bibid=lib_bibinfo.bibid and lib_bibinfo.mattypeid='2' "
                Case BelsaVik.AdvSearchFrom.ID, BelsaVik.AdvSearchFrom.Language, BelsaVik.AdvSearchFrom.Location
                    If Not strFrom.Contains("lib_srlmarcholding") Then strFrom.Add("lib_srlmarcholding")
                    strWhere += "and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1)<>'d' "
                Case BelsaVik.AdvSearchFrom.Isn
                    If Not strFrom.Contains("lib_bibisbn") Then strFrom.Add("lib_bibisbn")
                    If Not strFrom.Contains("lib_srlmarcholding") Then strFrom.Add("lib_srlmarcholding")
                    strWhere += " and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1)<>'d' and lib_bibisbn.bibid=lib_bibinfo.bibid "
                ' Barcode and CallNumber add no tables or joins.
                Case BelsaVik.AdvSearchFrom.Barcode
                Case BelsaVik.AdvSearchFrom.CallNumber
            End Select
        Next


        'add facet
        If searchFacet.existFacet IsNot Nothing AndAlso searchFacet.existFacet.Count > 0 Then
            For Each facet As KeyValuePair(Of SearchFacetIndex.FacetType, String) In searchFacet.existFacet
                Select Case facet.Key
                    Case SearchFacetIndex.FacetType.Location
                        If Not strFrom.Contains("lib_srlmarcholding") Then strFrom.Add("lib_srlmarcholding")
                        strWhere += "and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1) <> 'd' "
                        ' Facet values are display names; the trimmed location name is mapped to
                        ' its LocationID before being quoted.
                        Dim locationid As String = listLocation.FirstOrDefault(Function(o) o.LocationName = facet.Value.Trim).LocationID
                        strWhere += "and lib_srlmarcholding.locationid='" + Replace(locationid, "'", "''") + "' "

                    Case SearchFacetIndex.FacetType.Subject
                        If Not strFrom.Contains("lib_isubject") Then strFrom.Add("lib_isubject")
                        If Not strFrom.Contains("lib_psubject") Then strFrom.Add("lib_psubject")
                        strWhere += "and lib_isubject.indexid=lib_psubject.indexid and lib_psubject.bibid=lib_bibinfo.bibid "
                        ' Quotes are doubled so the value stays a single SQL literal.
                        strWhere += "and lib_isubject.phrasedisplay='" + Replace(facet.Value.Trim, "'", "''") + "' "
                    Case SearchFacetIndex.FacetType.Language
                        Dim langCode As String = listLanguage.FirstOrDefault(Function(o) o.LangName = facet.Value.Trim).LangCode
                        strWhere += "and lib_bibinfo.lang='" + Replace(langCode, "'", "''") + "' "
                    Case SearchFacetIndex.FacetType.Pubyear
                        ' Compares the first run of three or more digits in pubbeyear, so a stored
                        ' "c1998." matches the facet value "1998".
                        strWhere += "and regexp_substr(lib_bibinfo.pubbeyear, '[0-9]{3,}')='" + Replace(facet.Value.Trim, "'", "''") + "' "
                End Select
            Next
        End If

        ' All three statements share the same FROM list and the parenthesised base WHERE; the
        ' criteria text is appended after the closing parenthesis later.
        strSelectTotal += "from " + String.Join(", ", strFrom.ToArray) + " " + strWhere + ") "
        strSelect += "from " + String.Join(", ", strFrom.ToArray) + " " + strWhere + ") "
        strSelectFacet += "from " + String.Join(", ", strFrom.ToArray) + " " + strWhere + ") "

        'awk add
        Dim listAwk As New Dictionary(Of String, String)
        Dim locationcodeCommand As String = ""

        ' Builds one condition string per group, each part in the form connector, optional Not,
        ' lower-cased column, then operation.
        For Each itm As CommandPart In _searchPart
            If Not listAwk.ContainsKey(itm.group) Then
                listAwk.Add(itm.group, "")
            End If

            listAwk(itm.group) += " " + itm.andOr
            listAwk(itm.group) += " " + If(itm.negative, "Not", "")
            Select Case itm.fieldtype
                Case BelsaVik.AdvSearchFrom.ID
                    listAwk(itm.group) += " lower(lib_bibinfo.bibid)"
                Case BelsaVik.AdvSearchFrom.Isn
                    listAwk(itm.group) += " lower(lib_bibisbn.normalisbnissn)"
                Case BelsaVik.AdvSearchFrom.Title
                    listAwk(itm.group) += " lower(lib_ititle.keyword)"
                Case BelsaVik.AdvSearchFrom.Language
                    listAwk(itm.group) += " lower(lib_bibinfo.lang)"
                Case BelsaVik.AdvSearchFrom.Location
                    listAwk(itm.group) += " lower(lib_srlmarcholding.locationid)"
                Case BelsaVik.AdvSearchFrom.PubName, BelsaVik.AdvSearchFrom.Keyword
                    listAwk(itm.group) += " lower(lib_i" + itm.fieldtype.ToString + ".keyword)"
                Case BelsaVik.AdvSearchFrom.Author, BelsaVik.AdvSearchFrom.Barcode, BelsaVik.AdvSearchFrom.CallNumber

            End Select

            'for value
            Dim vl As String = itm.value
            ' Location and Language values arrive as display names and are swapped for the stored
            ' id or code before quotes are doubled.
            Select Case itm.fieldtype
                Case BelsaVik.AdvSearchFrom.Location
                    vl = listLocation.FirstOrDefault(Function(o) o.LocationName = itm.value).LocationID
                Case BelsaVik.AdvSearchFrom.Language
                    vl = listLanguage.FirstOrDefault(Function(o) o.LangName = itm.value).LangCode
            End Select
            vl = Replace(vl, "'", "''")


            ' Like, Start with and End with put % around, after or before the value. Any other
            ' operation text is placed as the SQL operator, e.g. "=" with value "B1" gives =
            ' lower('B1'). Both sides are lower-cased, so matches ignore case.
            Select Case itm.operation
                Case "Is null"
                    listAwk(itm.group) += " is null"
                Case "Is not null"
                    listAwk(itm.group) += " is not null"
                Case "Like"
                    listAwk(itm.group) += " like lower('%" + vl + "%')"
                Case "Start with"
                    listAwk(itm.group) += " like lower('" + vl + "%')"
                Case "End with"
                    listAwk(itm.group) += " like lower('%" + vl + "')"
                Case Else
                    listAwk(itm.group) += " " + itm.operation + " lower('" + vl + "')"
            End Select
        Next

        ' Starts with "and" to attach the criteria to the base WHERE, so the first group is
        ' expected to begin without a connector. Later groups begin with their first part's "And"
        ' or "Or", which is moved outside the parentheses. Group 1 Title Like "cat" with no
        ' connector and group 2 "Or" ID = "B1" give: and (lower(lib_ititle.keyword) like
        ' lower('%cat%')) Or (lower(lib_bibinfo.bibid) = lower('B1')).
        Dim temp As String = "and"
        For Each cmd As KeyValuePair(Of String, String) In listAwk
            ' Collapses the extra spaces left by empty connectors and unset negation, so the
            ' prefix tests below see "And " or "Or " at the start; runs of spaces inside values
            ' are shrunk too.
            Dim str As String = System.Text.RegularExpressions.Regex.Replace(cmd.Value, "\s{2,}", " ").Trim

            Select Case True
                Case str.StartsWith("And ")
                    temp += " And (" + str.Substring(4) + ")"
                Case str.StartsWith("Or ")
                    temp += " Or (" + str.Substring(3) + ")"
                Case Else
                    temp += " (" + str + ")"
            End Select

        Next

        ' Sorts on the first 100 characters of the lower-cased title.
        strSelect += temp + " order by lower(substr(lib_bibinfo.title, 0, 100))"
        ' rownum is taken over the already sorted inner query, so the page keeps rows
        ' (pageNo-1)*perPage+1 to pageNo*perPage; page 3 at 20 per page gives rows 41 to 60.
        strSelect = "select * from (select rownum mynum, a.* from (" + strSelect + ") a) where mynum between " + ((pageNo - 1) * perPage + 1).ToString + " and " + (pageNo * perPage).ToString


        ' The count and facet queries get the same criteria but no sort or paging, so they cover
        ' the full match set.
        strSelectTotal += temp
        strSelectFacet += temp

        'awk add
        ret = New FrmMainJindxSearch.ListSQL With {.Total = strSelectTotal, .Search = strSelect, .Facet = strSelectFacet}


        Return ret
    End Function


End Class
