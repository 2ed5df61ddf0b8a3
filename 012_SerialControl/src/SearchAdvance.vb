' Builds and runs a paged search over bibliographic records from user-entered conditions and
' selected facet values, then hands the same query on to the facet search. Callers queue
' conditions with AddCommand and facets with AddFacet, then call Search with a page number. Search
' asks GenerateSQL for three queries that share one FROM/WHERE body: a distinct-bibid count, a
' numbered and ordered page of rows, and a bare bibid list for facets. It fills totalRecord and
' searchResult, then passes the queries to the SearchFacet instance, whose completion event is
' re-raised as facetLoadCompleted.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports System.Text.RegularExpressions
Imports BelsaVik

''' <summary>
''' Conditions in searchPart and facets in searchFacet.existFacet stay in place between Search
''' calls, so a later call for another page rebuilds the same filter with a new row range.
''' </summary>
Public Class SearchAdvance
    Private Const formID As Integer = 16
    Private strSQL As String
    Private listLocation As List(Of FrmMainHoldingSearch.Locations)
    Private listLanguage As List(Of FrmMainHoldingSearch.Languages)
    Private searchFacet As SearchFacet
    ''' <summary>
    ''' Re-raised from the inner SearchFacet's facetCompleted event, so callers only need to handle
    ''' this class.
    ''' </summary>
    Public Event facetLoadCompleted(facet As Dictionary(Of SearchFacet.FacetType, List(Of String)))
    Public Property perpage As Integer
    Public Property totalRecord As Integer
    Public Property searchResult As List(Of FrmMainHoldingSearch.SearchResult)
    ''' <summary>
    ''' Conditions in the order they were added; the group text decides which parenthesised block
    ''' each one joins in GenerateSQL.
    ''' </summary>
    Public Property searchPart As New List(Of CommandPart)

    Public Sub New(listLocation As List(Of FrmMainHoldingSearch.Locations), listLanguage As List(Of FrmMainHoldingSearch.Languages), perpage As Integer)
        Me.listLocation = listLocation
        Me.listLanguage = listLanguage
        Me.perpage = perpage
        searchFacet = New SearchFacet
        ' The handler is attached once in the constructor and lives as long as the searchFacet it
        ' is attached to.
        AddHandler searchFacet.facetCompleted, Sub(value As Dictionary(Of SearchFacet.FacetType, List(Of String)))
                                                   RaiseEvent facetLoadCompleted(value)
                                               End Sub
    End Sub

    ''' <summary>
    ''' One user condition: andOr is emitted as given before the column, negative inserts "Not", and
    ''' operation is either one of the named cases in GenerateSQL or raw SQL operator text.
    ''' </summary>
    Public Structure CommandPart
        Dim andOr As String
        Dim negative As Boolean
        Dim field As String
        Dim fieldtype As BelsaVik.AdvSearchFrom
        Dim operation As String
        Dim value As String
        Dim group As String
    End Structure

    Public Sub AddCommand(andOr As String, negative As Boolean, [field] As String, fieldtype As BelsaVik.AdvSearchFrom, operation As String, value As String, group As String)
        searchPart.Add(New CommandPart With {.andOr = andOr, .negative = negative, .field = field, .fieldtype = fieldtype, .operation = operation, .value = value, .group = group})
    End Sub

    ''' <summary>
    ''' Returns False and leaves the facet set unchanged when this exact type/value pair is already
    ''' selected, so the caller can tell whether the filter changed.
    ''' </summary>
    Public Function AddFacet(facet As KeyValuePair(Of SearchFacet.FacetType, String)) As Boolean
        If searchFacet.existFacet.Contains(facet) Then
            Return False
        Else
            searchFacet.existFacet.Add(facet.Key, facet.Value)
            Return True
        End If
    End Function

    ''' <summary>
    ''' The count runs first, and the page query runs only when the count is above zero; otherwise
    ''' searchResult becomes an empty list. The facet search runs in both cases, using the same
    ''' queries.
    ''' </summary>
    Public Sub Search(pageNo As Integer)

        Dim sqlList As FrmMainHoldingSearch.ListSQL = GenerateSQL(pageNo, perpage)
        If sqlList.Total <> "" Then

            Dim db As New DbExecute
            ' The scalar count goes into the Integer backing field of totalRecord, so the result
            ' is converted to an Integer.
            _totalRecord = db.ExecuteScalar(sqlList.Total)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If _totalRecord > 0 Then
                Dim tb As DataTable
                tb = db.GetRows(sqlList.Search)
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                _searchResult = New List(Of FrmMainHoldingSearch.SearchResult)
                ' Each row is mapped by the column names that sqlSelect returns; all three values
                ' are kept as strings.
                _searchResult = (From r In tb Select New FrmMainHoldingSearch.SearchResult With {.bibid = r("bibid").ToString, .title = r("title").ToString, .bibstatusid = r("bibstatusid").ToString}).ToList()
            Else
                _searchResult = New List(Of FrmMainHoldingSearch.SearchResult)
            End If

            searchFacet.Search(sqlList)
        End If
    End Sub

    ''' <summary>
    ''' pageNo is 1-based and turns into an inclusive rownum range on the page query; the count and
    ''' facet queries ignore paging.
    ''' </summary>
    Private Function GenerateSQL(ByVal pageNo As Integer, ByVal perPage As Integer) As FrmMainHoldingSearch.ListSQL
        ' Each distinct field type adds its tables and join conditions only once, however many
        ' conditions use it.
        Dim joinTables As List(Of BelsaVik.AdvSearchFrom) = (From itm In _searchPart Select itm.fieldtype).Distinct.ToList
        Dim sqlReturn As FrmMainHoldingSearch.ListSQL

        Dim sqlSelect As String = "select distinct lib_bibinfo.bibid, lib_bibinfo.title, lib_bibinfo.bibstatusid "
        Dim strCount As String = "select count(distinct lib_bibinfo.bibid) "
        Dim sqlFrom As String = "select distinct lib_bibinfo.bibid "

        Dim listTable As New List(Of String) From {"lib_bibinfo"}
        ' The tautology lets every later fragment start with "and", and the opening parenthesis is
        ' closed when the three queries are assembled.
        Dim sqlWhere As String = "where ('a'='a' "
        For Each tb As BelsaVik.AdvSearchFrom In joinTables
            Select Case tb
                Case BelsaVik.AdvSearchFrom.Keyword, BelsaVik.AdvSearchFrom.Subject, BelsaVik.AdvSearchFrom.Pubyear
                    ' The table names are built from the enum member name, for example
                    ' lib_iKeyword and lib_pKeyword, so renaming a member changes the tables
                    ' queried.
                    If Not listTable.Contains("lib_i" & tb.ToString) Then listTable.Add("lib_i" & tb.ToString)
                    If Not listTable.Contains("lib_p" & tb.ToString) Then listTable.Add("lib_p" & tb.ToString)
                    If Not listTable.Contains("lib_srlmarcholding") Then listTable.Add("lib_srlmarcholding")
                    ' Every branch that brings in lib_srlmarcholding also drops holding rows that
                    ' have 'd' as the sixth leader character.
                    sqlWhere &= "and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1)<>'d' " & _
                        "and lib_i" & tb.ToString & ".indexid=lib_p" & tb.ToString & ".indexid and lib_p" & tb.ToString & ".bibid=lib_bibinfo.bibid "
                Case BelsaVik.AdvSearchFrom.BibID, BelsaVik.AdvSearchFrom.Language, BelsaVik.AdvSearchFrom.Location
                    If Not listTable.Contains("lib_srlmarcholding") Then listTable.Add("lib_srlmarcholding")
                    sqlWhere &= "and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1)<>'d' "
                Case BelsaVik.AdvSearchFrom.ISBN
                    If Not listTable.Contains("lib_bibisbn") Then listTable.Add("lib_bibisbn")
                    If Not listTable.Contains("lib_srlmarcholding") Then listTable.Add("lib_srlmarcholding")
                    sqlWhere &= " and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1)<>'d' and lib_bibisbn.bibid=lib_bibinfo.bibid "
                Case BelsaVik.AdvSearchFrom.Title
                    If Not listTable.Contains("lib_ititle") Then listTable.Add("lib_ititle")
                    If Not listTable.Contains("lib_ptitle") Then listTable.Add("lib_ptitle")
                    If Not listTable.Contains("lib_srlmarcholding") Then listTable.Add("lib_srlmarcholding")
                    sqlWhere &= "and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1)<>'d' " & _
                        "and lib_ititle.indexid=lib_ptitle.indexid and lib_ptitle.bibid=lib_bibinfo.bibid "
                Case BelsaVik.AdvSearchFrom.BibType
                Case BelsaVik.AdvSearchFrom.ContainAttachment
            End Select
        Next

        ' Selected facets narrow the base WHERE, inside the parenthesis, so they apply to the
        ' count, page and facet queries alike.
        If Not searchFacet.existFacet Is Nothing AndAlso searchFacet.existFacet.Count > 0 Then
            For Each ex As KeyValuePair(Of SearchFacet.FacetType, String) In searchFacet.existFacet
                Select Case ex.Key
                    Case SearchFacet.FacetType.Location
                        If Not listTable.Contains("lib_srlmarcholding") Then listTable.Add("lib_srlmarcholding")
                        sqlWhere &= "and lib_srlmarcholding.bibid=lib_bibinfo.bibid and substr(leader,6,1) <> 'd' "
                        ' Facet values hold display names; the name is trimmed and mapped back to
                        ' the stored location ID before it is compared.
                        Dim locationId As String = listLocation.FirstOrDefault(Function(o As FrmMainHoldingSearch.Locations) As Boolean
                                                                                   Return o.LocationName = ex.Value.Trim
                                                                               End Function).LocationID
                        sqlWhere &= "and lib_srlmarcholding.locationid='" & Replace(locationId, "'", "''") & "' "
                    Case SearchFacet.FacetType.Subject
                        If Not listTable.Contains("lib_isubject") Then listTable.Add("lib_isubject")
                        If Not listTable.Contains("lib_psubject") Then listTable.Add("lib_psubject")
                        sqlWhere &= "and lib_isubject.indexid=lib_psubject.indexid and lib_psubject.bibid=lib_bibinfo.bibid "
                        sqlWhere &= "and lib_isubject.phrasedisplay='" & Replace(ex.Value.Trim, "'", "''") & "' "
                    Case SearchFacet.FacetType.Language
                        Dim langCode As String = listLanguage.FirstOrDefault(Function(o As FrmMainHoldingSearch.Languages) As Boolean
                                                                                 Return o.LangName = ex.Value.Trim
                                                                             End Function).LangCode
                        sqlWhere &= "and lib_bibinfo.lang='" & Replace(langCode, "'", "''") & "' "
                    Case SearchFacet.FacetType.Pubyear
                        ' Compares the first run of three or more digits in the year column, so a
                        ' stored 'c1998.' matches the facet value '1998'.
                        sqlWhere &= "and regexp_substr(lib_bibinfo.pubbeyear, '[0-9]{3,}')='" & Replace(ex.Value.Trim, "'", "''") & "' "
                    Case Else
                End Select
            Next
        End If

        ' The same table list and base WHERE are shared by all three queries, so they always
        ' describe the same set of records.
        sqlSelect = sqlSelect & "from " & String.Join(", ", listTable.ToArray) & " " & sqlWhere & ") "
        strCount = strCount & "from " & String.Join(", ", listTable.ToArray) & " " & sqlWhere & ") "
        sqlFrom = sqlFrom & "from " & String.Join(", ", listTable.ToArray) & " " & sqlWhere & ") "

        Dim dicWhere As New Dictionary(Of String, String)
        Dim tmpValue As String = ""
        ' Conditions with the same group text are concatenated in the order they were added into
        ' one string per group.
        For Each where As CommandPart In _searchPart
            If Not dicWhere.ContainsKey(where.group) Then dicWhere.Add(where.group, "")
            dicWhere(where.group) &= " " & where.andOr
            dicWhere(where.group) &= " " & If(where.negative, "Not", "")

            Select Case where.fieldtype
                Case BelsaVik.AdvSearchFrom.BibID
                    dicWhere(where.group) &= " lower(lib_bibinfo.bibid)"
                Case BelsaVik.AdvSearchFrom.ISBN
                    dicWhere(where.group) &= " lower(lib_bibisbn.normalisbnissn)"
                Case BelsaVik.AdvSearchFrom.Title
                    dicWhere(where.group) &= " lower(lib_ititle.keyword)"
                Case BelsaVik.AdvSearchFrom.Language
                    dicWhere(where.group) &= " lower(lib_bibinfo.lang)"
                Case BelsaVik.AdvSearchFrom.Location
                    dicWhere(where.group) &= " lower(lib_srlmarcholding.locationid)"
                Case BelsaVik.AdvSearchFrom.Keyword, BelsaVik.AdvSearchFrom.Subject
                    dicWhere(where.group) &= " lower(lib_i" & where.fieldtype.ToString & ".keyword)"
                Case BelsaVik.AdvSearchFrom.Pubyear, BelsaVik.AdvSearchFrom.BibType, BelsaVik.AdvSearchFrom.ContainAttachment
                Case Else
            End Select
            ' For Location and Language, the user's display name is swapped for the stored ID or
            ' code before quoting.
            tmpValue = where.value
            Select Case where.fieldtype
                Case BelsaVik.AdvSearchFrom.Location
                    tmpValue = listLocation.FirstOrDefault(Function(o As FrmMainHoldingSearch.Locations) As Boolean
                                                               Return o.LocationName = where.value
                                                           End Function).LocationID
                Case BelsaVik.AdvSearchFrom.Language
                    tmpValue = listLanguage.FirstOrDefault(Function(o As FrmMainHoldingSearch.Languages) As Boolean
                                                               Return o.LangName = where.value
                                                           End Function).LangCode
            End Select
            ' Single quotes are doubled so the value stays inside the SQL string literal built
            ' below.
            tmpValue = Replace(tmpValue, "'", "''")
            ' Both sides are lowercased, so matches ignore case. For example, Start with "ab"
            ' gives like lower('ab%').
            Select Case where.operation
                Case "Is null"
                    dicWhere(where.group) &= " is null"
                Case "Is not null"
                    dicWhere(where.group) &= " is not null"
                Case "Like"
                    dicWhere(where.group) &= " like lower('%" & tmpValue & "%')"
                Case "Start with"
                    dicWhere(where.group) &= " like lower('" & tmpValue & "%')"
                Case "End with"
                    dicWhere(where.group) &= " like lower('%" & tmpValue & "')"
                Case Else
                    ' Any other operation text, such as "=", is placed verbatim between the column
                    ' and the quoted value.
                    dicWhere(where.group) &= " " & where.operation & " lower('" & tmpValue & "')"
            End Select
        Next
        ' The leading "and" ties the grouped conditions onto the already-closed base WHERE.
        Dim strLastGroup As String = "and"
        For Each tg As KeyValuePair(Of String, String) In dicWhere
            ' Runs of spaces left by empty andOr or negative parts are collapsed. A group
            ' beginning with "And " or "Or " has that connector moved outside its parentheses. The
            ' match is case-sensitive, so other spellings stay inside.
            Dim where As String = Regex.Replace(tg.Value, "\s{2,}", " ").Trim
            Select Case True
                Case where.StartsWith("And ")
                    strLastGroup &= " And (" & where.Substring(4) & ")"
                Case where.StartsWith("Or ")
                    strLastGroup &= " Or (" & where.Substring(3) & ")"
                Case Else
                    strLastGroup &= " (" & where & ")"
            End Select
        Next
        ' Oracle treats position 0 in substr like 1, so rows sort by the first 100 characters of
        ' the title, lowercased.
        sqlSelect &= strLastGroup & " order by lower(substr(lib_bibinfo.title, 0, 100))"

        ' rownum is assigned in an outer query so numbering follows the inner ORDER BY. For
        ' example, page 3 with 20 per page keeps rows 41 through 60.
        sqlSelect = "select * from (select rownum mynum, a.* from (" & sqlSelect & ") a) where mynum between " & ((pageNo - 1) * perPage) + 1 & " and " & (pageNo * perPage)
        strCount &= strLastGroup
        sqlFrom &= strLastGroup

        ' Total, Search and Facet feed the count, the result page and SearchFacet.Search
        ' respectively.
        sqlReturn = New FrmMainHoldingSearch.ListSQL With {.Total = strCount, .Search = sqlSelect, .Facet = sqlFrom}
        Return sqlReturn
    End Function
End Class
