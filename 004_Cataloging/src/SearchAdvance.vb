''' <summary>
''' Builds and runs a paged catalogue search from criteria and facet filters that callers add
''' beforehand. Callers queue criteria with AddCommand and facet filters with AddFacet, then call
''' Search with a page number. Search asks GenerateSQL for three statements that share one FROM and
''' WHERE: a count, a paged result query and a bib id query. It runs the count and, when that
''' succeeds, the result query, storing totalRecord and searchResult. It then hands the statements
''' to the SearchFacet instance, whose facetCompleted event is re-raised as facetLoadCompleted.
''' </summary>
Public Class SearchAdvance
    Private Const formID As Integer = 16
    Private strSQL As String
    ''' <summary>
    ''' Lookup lists used to turn display names from criteria and facets into the ids stored in the
    ''' database.
    ''' </summary>
    Private listLocation As List(Of FrmSearch.Locations)
    Private listMattype As List(Of FrmSearch.Mattypes)
    Private listLanguage As List(Of FrmSearch.Languages)
    Private facetSearch As SearchFacet
    ''' <summary>
    ''' Re-raised from the SearchFacet instance, so listeners need not hold a reference to it.
    ''' </summary>
    Public Event facetLoadCompleted(ByVal facet As Dictionary(Of SearchFacet.FacetType, List(Of String)))

    ''' <summary>
    ''' Stores the lookup lists and page size, then creates the facet searcher and wires its
    ''' completion event to this class's event, so facet results arrive asynchronously to the caller
    ''' through facetLoadCompleted.
    ''' </summary>
    Public Sub New(ByVal listLocation As List(Of FrmSearch.Locations), ByVal listMattype As List(Of FrmSearch.Mattypes), ByVal listLanguage As List(Of FrmSearch.Languages), ByVal perpage As Integer)
        Me.listLocation = listLocation
        Me.listMattype = listMattype
        Me.listLanguage = listLanguage
        Me.perpage = perpage
        facetSearch = New SearchFacet
        AddHandler facetSearch.facetCompleted, Sub(value)
                                                   RaiseEvent facetLoadCompleted(value)
                                               End Sub
    End Sub
    ''' <summary>
    ''' Appends one criterion to _searchPart without validation. GenerateSQL joins parts of the same
    ''' group in insertion order, so the order of calls decides how the And/Or connectors read.
    ''' </summary>
    Public Sub AddCommand(ByVal andOr As String, _
              ByVal negative As Boolean, _
              ByVal field As String, _
              ByVal fieldtype As BelsaVik.AdvSearchFrom, _
              ByVal operation As String, _
              ByVal value As String, _
              ByVal group As String)
        _searchPart.Add(New CommandPart With {.andOr = andOr, _
                                              .negative = negative, _
                                              .field = field, _
                                              .fieldtype = fieldtype, _
                                              .operation = operation, _
                                              .value = value, _
                                              .group = group})
    End Sub
    ''' <summary>
    ''' Returns True and records the facet only when the exact key/value pair is not already
    ''' present, so repeating a facet click adds no duplicate filter.
    ''' </summary>
    Public Function AddFacet(ByVal facet As KeyValuePair(Of SearchFacet.FacetType, String)) As Boolean
        If Not facetSearch.existFacet.Contains(facet) Then
            facetSearch.existFacet.Add(facet.Key, facet.Value)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Counts first and fetches the page only when the count is above zero. With a zero count
    ''' searchResult becomes an empty list. The facet search still runs on any successful count,
    ''' including zero.
    ''' </summary>
    Public Sub Search(ByVal pageNo As Integer)
        Dim query As FrmSearch.ListSQL = GenerateSQL(pageNo, perpage)
        If query.Total <> "" Then
            Dim db As New BelsaVik.Database.DbExecute()
            ' The scalar result is stored in an Integer field, so the count is converted on
            ' assignment.
            _totalRecord = db.ExecuteScalar(query.Total)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 7, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If _totalRecord > 0 Then
                    Dim rs As DataTable
                    rs = db.GetRows(query.Search)
                    If db.GetError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 7, "2") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    ' Each row keeps only bibid, title and bibstatusid, as strings, matching the
                    ' three columns in the select list.
                    _searchResult = New List(Of FrmSearch.SearchResult)
                    _searchResult = (From r In rs.AsEnumerable() Select New FrmSearch.SearchResult With {
                                         .bibid = r.Item("bibid").ToString,
                                         .title = r.Item("title").ToString,
                                        .bibstatusid = r.Item("bibstatusid").ToString
                                    }).ToList()
                Else
                    _searchResult = New List(Of FrmSearch.SearchResult)
                End If
                ' Runs only when the count query raised no error. It receives all three
                ' statements, including the Facet one built from the same filters.
                facetSearch.Search(query)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. O'Brien becomes
    ''' O''Brien. Nothing yields an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Builds three statements over the same table list and WHERE clause, which differ only in the
    ''' select list. The WHERE text opens a parenthesis with 'a'='a' so every later condition can
    ''' start with "and". It is closed before the grouped criteria are appended.
    ''' </summary>
    Private Function GenerateSQL(ByVal pageNo As Integer, ByVal pageSize As Integer) As FrmSearch.ListSQL
        Dim selectFields As String = "select distinct lib_bibinfo.bibid, lib_bibinfo.title, lib_bibinfo.bibstatusid "
        Dim sqlCountFrom As String = "select count(distinct lib_bibinfo.bibid) "

        Dim sqlFacetFrom As String = "select distinct lib_bibinfo.bibid "

        ' Table names are added once each, because the FROM list is a comma join and a repeated
        ' name would be ambiguous.
        Dim tables As New List(Of String)
        tables.Add("lib_bibinfo")

        Dim sqlWhere As String = "where ('a'='a' "

        ' Distinct field types, so each join predicate is emitted once no matter how many criteria
        ' use the same field.
        Dim searchPart As List(Of BelsaVik.AdvSearchFrom) = (From itm In _searchPart Select itm.fieldtype).Distinct().ToList()
        For Each itm In searchPart
            Select Case itm
                Case BelsaVik.AdvSearchFrom.Author, BelsaVik.AdvSearchFrom.Subject, BelsaVik.AdvSearchFrom.Series, BelsaVik.AdvSearchFrom.Title
                    If Not tables.Contains("lib_i" + FirstName(itm)) Then
                        tables.Add("lib_i" + FirstName(itm))
                    End If
                    If Not tables.Contains("lib_p" + FirstName(itm)) Then
                        tables.Add("lib_p" + FirstName(itm))
                    End If
                    ' Joins the keyword table to bib records through the posting table via
                    ' indexid. The names come from "lib_i"/"lib_p" plus what FirstName returns.
                    sqlWhere += "and lib_i" + FirstName(itm) + ".indexid=lib_p" + FirstName(itm) + ".indexid and lib_p" + FirstName(itm) + ".bibid=lib_bibinfo.bibid "

                Case BelsaVik.AdvSearchFrom.JournalName
                    If Not tables.Contains("lib_ititle") Then
                        tables.Add("lib_ititle")
                    End If
                    If Not tables.Contains("lib_ptitle") Then
                        tables.Add("lib_ptitle")
                    End If
                    sqlWhere += "and lib_ititle.indexid=lib_ptitle.indexid and lib_ptitle.bibid=lib_bibinfo.bibid and lib_bibinfo.mattypeid='2' "

                ' These fields are columns of lib_bibinfo itself, so no extra table or join is
                ' needed.
                Case BelsaVik.AdvSearchFrom.Any, BelsaVik.AdvSearchFrom.Material, BelsaVik.AdvSearchFrom.Language

                Case BelsaVik.AdvSearchFrom.Accno, BelsaVik.AdvSearchFrom.Location, BelsaVik.AdvSearchFrom.ItemID, BelsaVik.AdvSearchFrom.Barcode
                    If Not tables.Contains("lib_item") Then
                        tables.Add("lib_item")
                    End If
                    ' Item-level fields only match items whose controlstatus is not 0.
                    sqlWhere += "and lib_item.bibid=lib_bibinfo.bibid and lib_item.controlstatus<>0 "

                Case BelsaVik.AdvSearchFrom.Callno
                    If Not tables.Contains("lib_icallnumber") Then
                        tables.Add("lib_icallnumber")
                    End If
                    sqlWhere += "and lib_icallnumber.bibid=lib_bibinfo.bibid "

                Case BelsaVik.AdvSearchFrom.ISBN
                    If Not tables.Contains("lib_bibisbn") Then
                        tables.Add("lib_bibisbn")
                    End If
                    sqlWhere += "and lib_bibisbn.bibid=lib_bibinfo.bibid "
            End Select
        Next
        ' Facet filters are always ANDed onto the base WHERE, so they narrow every criteria group
        ' together.
        If Not facetSearch.existFacet Is Nothing AndAlso facetSearch.existFacet.Count > 0 Then

            For Each itm In facetSearch.existFacet
                Select Case itm.Key
                    Case SearchFacet.FacetType.Author
                        If Not tables.Contains("lib_iauthor") Then
                            tables.Add("lib_iauthor")
                        End If
                        If Not tables.Contains("lib_pauthor") Then
                            tables.Add("lib_pauthor")
                        End If
                        sqlWhere += "and lib_iauthor.indexid=lib_pauthor.indexid and lib_pauthor.bibid=lib_bibinfo.bibid "
                        sqlWhere += "and lib_iauthor.phrasedisplay='" + SqlText(itm.Value.Trim) + "' "

                    Case SearchFacet.FacetType.Location
                        If Not tables.Contains("lib_item") Then
                            tables.Add("lib_item")
                        End If
                        sqlWhere += "and lib_item.bibid=lib_bibinfo.bibid and lib_item.controlstatus<>0 "
                        ' Facets carry display names. The matching id is looked up by trimmed name
                        ' in the list supplied at construction.
                        Dim locationid As String = (From o In listLocation Where o.LocationName = itm.Value.Trim).FirstOrDefault.LocationID
                        sqlWhere += "and lib_item.locationid='" + SqlText(locationid) + "' "

                    Case SearchFacet.FacetType.Subject
                        If Not tables.Contains("lib_isubject") Then
                            tables.Add("lib_isubject")
                        End If
                        If Not tables.Contains("lib_psubject") Then
                            tables.Add("lib_psubject")
                        End If
                        sqlWhere += "and lib_isubject.indexid=lib_psubject.indexid and lib_psubject.bibid=lib_bibinfo.bibid "
                        sqlWhere += "and lib_isubject.phrasedisplay='" + SqlText(itm.Value.Trim) + "' "

                    Case SearchFacet.FacetType.Language
                        Dim langcode As String = (From o In listLanguage Where o.LangName = itm.Value.Trim).FirstOrDefault.LangCode
                        sqlWhere += "and lib_bibinfo.lang='" + SqlText(langcode) + "' "

                    Case SearchFacet.FacetType.Material
                        Dim mattypeid As String = (From o In listMattype Where o.MattypeName = itm.Value.Trim).FirstOrDefault.MattypeID
                        sqlWhere += "and lib_bibinfo.mattypeid='" + SqlText(mattypeid) + "' "

                    Case SearchFacet.FacetType.Pubyear
                        ' Compares the first run of three or more digits in pubbeyear, e.g.
                        ' "c1998." gives "1998", with the facet value.
                        sqlWhere += "and regexp_substr(lib_bibinfo.pubbeyear, '[0-9]{3,}')='" + SqlText(itm.Value.Trim) + "' "

                End Select
            Next
        End If

        ' The trailing ") " closes the parenthesis opened with 'a'='a', so the criteria groups
        ' appended later sit outside it.
        selectFields += "from " + String.Join(", ", tables.ToArray()) + " " + sqlWhere + ") "

        sqlCountFrom += "from " + String.Join(", ", tables.ToArray()) + " " + sqlWhere + ") "

        sqlFacetFrom += "from " + String.Join(", ", tables.ToArray()) + " " + sqlWhere + ") "

        ' One condition string per group key, built in the order parts were added. Groups appear
        ' in the order of their first use.
        Dim sqlCommand As New Dictionary(Of String, String)
        Dim valueCommand As String = ""
        For Each itm In _searchPart
            If Not sqlCommand.ContainsKey(itm.group) Then
                sqlCommand.Add(itm.group, "")
            End If
            ' Each part adds its connector, an optional "Not", the lowercased column and then the
            ' operation. Empty pieces leave extra spaces that are collapsed later.
            sqlCommand(itm.group) += " " + itm.andOr
            sqlCommand(itm.group) += " " + If(itm.negative, "Not", "")
            Select Case itm.fieldtype
                Case BelsaVik.AdvSearchFrom.Accno
                    sqlCommand(itm.group) += " lower(lib_item.accessionno)"
                Case BelsaVik.AdvSearchFrom.Barcode
                    sqlCommand(itm.group) += " lower(lib_item.barcode)"
                Case BelsaVik.AdvSearchFrom.Any
                    sqlCommand(itm.group) += " lower(lib_bibinfo.bibid)"
                Case BelsaVik.AdvSearchFrom.Callno
                    sqlCommand(itm.group) += " lower(lib_icallnumber.callnumsort)"
                Case BelsaVik.AdvSearchFrom.ISBN
                    sqlCommand(itm.group) += " lower(lib_bibisbn.normalisbnissn)"
                Case BelsaVik.AdvSearchFrom.ItemID
                    sqlCommand(itm.group) += " lower(lib_item.itemid)"
                Case BelsaVik.AdvSearchFrom.JournalName
                    sqlCommand(itm.group) += " lower(lib_ititle.keyword)"
                Case BelsaVik.AdvSearchFrom.Language
                    sqlCommand(itm.group) += " lower(lib_bibinfo.lang)"
                Case BelsaVik.AdvSearchFrom.Location
                    sqlCommand(itm.group) += " lower(lib_item.locationid)"
                Case BelsaVik.AdvSearchFrom.Material
                    sqlCommand(itm.group) += " lower(lib_bibinfo.mattypeid)"
                Case BelsaVik.AdvSearchFrom.Subject, BelsaVik.AdvSearchFrom.Series, BelsaVik.AdvSearchFrom.Author, BelsaVik.AdvSearchFrom.Title
                    sqlCommand(itm.group) += " lower(lib_i" + FirstName(itm.fieldtype) + ".keyword)"
            End Select

            ' Location, Language and Material values are display names, so they are replaced by
            ' the stored id before comparison.
            valueCommand = itm.value

            Select Case itm.fieldtype
                Case BelsaVik.AdvSearchFrom.Location
                    valueCommand = (From o In listLocation Where o.LocationName = itm.value).FirstOrDefault.LocationID
                Case BelsaVik.AdvSearchFrom.Language
                    valueCommand = (From o In listLanguage Where o.LangName = itm.value).FirstOrDefault.LangCode
                Case BelsaVik.AdvSearchFrom.Material
                    valueCommand = (From o In listMattype Where o.MattypeName = itm.value).FirstOrDefault.MattypeID
            End Select

            ' Any operation not listed is inserted verbatim as the comparator. For example "="
            ' with value "ABC" produces " = lower('ABC')". Both sides are lowercased, so matching
            ' ignores case.
            Select Case itm.operation
                Case "Is null"
                    sqlCommand(itm.group) += " is null"
                Case "Is not null"
                    sqlCommand(itm.group) += " is not null"
                Case "Like"
                    sqlCommand(itm.group) += " like lower('%" + SqlText(valueCommand) + "%')"
                Case "Start with"
                    sqlCommand(itm.group) += " like lower('" + SqlText(valueCommand) + "%')"
                Case "End with"
                    sqlCommand(itm.group) += " like lower('%" + SqlText(valueCommand) + "')"
                Case Else
                    sqlCommand(itm.group) += " " + itm.operation + " lower('" + SqlText(valueCommand) + "')"
            End Select
        Next

        ' Starts with "and" because it follows the closed base WHERE clause.
        Dim groupCommand As String = "and"
        For Each itm In sqlCommand
            ' Collapses runs of whitespace and trims. A group whose first part begins with "And "
            ' or "Or " (case-sensitive) has that word moved in front of its parenthesis. For
            ' example, one Title part with an empty connector, Like and "abc" becomes "and
            ' (lower(lib_i….keyword) like lower('%abc%'))".
            Dim temp As String = System.Text.RegularExpressions.Regex.Replace(itm.Value, "\s{2,}", " ").Trim()
            Select Case True
                Case temp.StartsWith("And ")
                    groupCommand += " And (" + temp.Substring(4) + ")"
                Case temp.StartsWith("Or ")
                    groupCommand += " Or (" + temp.Substring(3) + ")"
                Case Else
                    groupCommand += " (" + temp + ")"
            End Select
        Next

        ' Only the result query is sorted, by the lowercased first 100 characters of the title.
        ' The count and facet queries need no order.
        selectFields += groupCommand + " order by lower(substr(lib_bibinfo.title, 0, 100))"
        ' Numbers the sorted rows with rownum in an outer query and keeps one page. For pageNo 3
        ' and pageSize 20 that is rows 41 to 60. pageNo is expected to start at 1.
        selectFields = "select * from (select rownum mynum, a.* from (" + selectFields + ") a) where mynum between " + CType(((pageNo - 1) * pageSize) + 1, String) + " and " + CType((pageNo * pageSize), String)

        sqlCountFrom += groupCommand
        sqlFacetFrom += groupCommand

        Dim list As New FrmSearch.ListSQL With {.Total = sqlCountFrom, .Search = selectFields, .Facet = sqlFacetFrom}
        Return list
    End Function
    ''' <summary>
    ''' Page size passed to GenerateSQL on each Search. Changing it affects the next Search call.
    ''' </summary>
    Private _perpage As Integer
    Public Property perpage() As Integer
        Get
            Return _perpage
        End Get
        Set(value As Integer)
            _perpage = value
        End Set
    End Property
    ''' <summary>
    ''' Set by Search from the count query. It holds the total across all pages, not the rows on the
    ''' current page.
    ''' </summary>
    Private _totalRecord As Integer
    Public Property totalRecord() As Integer
        Get
            Return _totalRecord
        End Get
        Set(value As Integer)
            _totalRecord = value
        End Set
    End Property
    ''' <summary>
    ''' Replaced on each successful Search. It stays as before when the count query fails.
    ''' </summary>
    Private _searchResult As List(Of FrmSearch.SearchResult)
    Public Property searchResult() As List(Of FrmSearch.SearchResult)
        Get
            Return _searchResult
        End Get
        Set(value As List(Of FrmSearch.SearchResult))
            _searchResult = value
        End Set
    End Property
    ''' <summary>
    ''' The live criteria list read by GenerateSQL. Replacing or clearing it changes the next
    ''' search.
    ''' </summary>
    Private _searchPart As New List(Of CommandPart)
    Public Property searchPart() As List(Of CommandPart)
        Get
            Return _searchPart
        End Get
        Set(value As List(Of CommandPart))
            _searchPart = value
        End Set
    End Property

    ''' <summary>
    ''' One criterion. group selects the parenthesised block it belongs to, and andOr/negative are
    ''' emitted as text before its column.
    ''' </summary>
    Structure CommandPart
        Dim andOr As String
        Dim negative As Boolean
        Dim [field] As String
        Dim fieldtype As BelsaVik.AdvSearchFrom
        Dim operation As String
        Dim value As String
        Dim group As String
    End Structure
End Class
