' Builds and runs paged keyword searches and browse lists over serial holding records in Oracle.
' The current query is kept in searchPart and the chosen facet filters in a SearchFacet instance.
' A caller sets the query with AddCommand, may narrow it with AddFacet, then calls Search with a
' page number, which fills searchResult and, for keyword-style types, totalRecord. Keyword-style
' types go through bindingKeyword, whose ListSQL is also handed to SearchFacet.Search. Every other
' type goes to bindingAlpha, which pages forward or backward from the keyword. Facet results come
' back through SearchFacet's facetCompleted event and are re-raised as facetLoadCompleted.
Imports NORVILOR
Imports OracleClient = Oracle.ManagedDataAccess.Client

Public Class SearchBasic
    ''' <summary>
    ''' Number placed in the error code shown by this class's message boxes, between the fixed
    ''' prefix and the step numbers.
    ''' </summary>
    Private Const formID As Int32 = 16
    ''' <summary>
    ''' Holds the browse query built by bindingAlpha; it stays empty when the search type has no
    ''' browse case, and the database call is then skipped.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Lookup lists from the caller; bindingKeyword uses them to turn a Location or Language
    ''' facet's display text into the ID or code that is bound in SQL.
    ''' </summary>
    Private listLocation As List(Of FrmMainHoldingSearch.Locations)
    Private listLanguage As List(Of FrmMainHoldingSearch.Languages)
    ''' <summary>
    ''' Owns the selected facet filters (existFacet), runs facet queries from each keyword search's
    ''' ListSQL and reports back through facetCompleted.
    ''' </summary>
    Dim facetSearch As SearchFacet

    ''' <summary>
    ''' Raised with whatever SearchFacet passes to facetCompleted; the constructor wires this relay.
    ''' </summary>
    Public Event facetLoadCompleted(ByVal facet As Dictionary(Of SearchFacet.FacetType, List(Of String)))

    ''' <summary>
    ''' The single active query: the search text, the search type that picks the SQL shape, and a
    ''' location ID where "0" means any location.
    ''' </summary>
    Public Structure CommandPart
        Public Property searchKey As String
        Public Property searchType As BelsaVik.SearchFrom
        Public Property searchLocID As String
    End Structure

    ''' <summary>
    ''' Page size used by Search for both the keyword windows and the browse windows.
    ''' </summary>
    Public Property perpage As Int32
    ''' <summary>
    ''' Row count from the last keyword search's count query; the bindingAlpha path leaves it
    ''' unchanged.
    ''' </summary>
    Public Property totalRecord As Int32
    ''' <summary>
    ''' Rows of the last page fetched; a field is the empty string when that query shape returned no
    ''' matching column.
    ''' </summary>
    Public Property searchResult As List(Of FrmMainHoldingSearch.SearchResult)
    Public Property searchPart As CommandPart

    ''' <summary>
    ''' Creates the SearchFacet before adding the handler, because AddHandler needs the instance;
    ''' the lambda only forwards the dictionary to this class's listeners.
    ''' </summary>
    Public Sub New(ByVal listLocation As List(Of FrmMainHoldingSearch.Locations), ByVal listLanguage As List(Of FrmMainHoldingSearch.Languages), ByVal perpage As Int32)
        Me.listLocation = listLocation
        Me.listLanguage = listLanguage
        Me.perpage = perpage
        facetSearch = New SearchFacet

        AddHandler facetSearch.facetCompleted, Sub(value As Dictionary(Of SearchFacet.FacetType, List(Of String)))
                                                   RaiseEvent facetLoadCompleted(value)
                                               End Sub
    End Sub

    ''' <summary>
    ''' Replaces searchPart instead of adding to it, so only the latest call counts. Search depends
    ''' on this having run: both SQL builders read searchKey and fail when it is Nothing.
    ''' </summary>
    Public Sub AddCommand(ByVal searchKey As String, ByVal searchType As BelsaVik.SearchFrom, ByVal searchLocID As String)
        searchPart = New CommandPart With {.searchKey = searchKey, .searchType = searchType, .searchLocID = searchLocID}
    End Sub
    ''' <summary>
    ''' Adds a facet filter only when that exact type/value pair is not already held. Returns True
    ''' when it was added and False for a repeat; the filter takes effect on the next Search.
    ''' </summary>
    Public Function AddFacet(ByVal facet As KeyValuePair(Of SearchFacet.FacetType, String)) As Boolean
        Dim result As Boolean = False
        If Not facetSearch.existFacet.Contains(facet) Then
            facetSearch.existFacet.Add(facet.Key, facet.Value)
            result = True
        End If
        Return result
    End Function
    ''' <summary>
    ''' Runs the page given by pageNo and stores the rows in searchResult. Keyword types use 1-based
    ''' pages; browse types use signed pages, where the sign picks the direction.
    ''' </summary>
    Public Sub Search(ByVal pageNo As Int32)
        Dim dbx As New BelsaVik.Database.DbExecute
        Select Case searchPart.searchType
            ' Keyword-style types run a count query first, then the page query, then the facet
            ' refresh.
            Case BelsaVik.SearchFrom.alpha, BelsaVik.SearchFrom.BibID, BelsaVik.SearchFrom.HoldingID, BelsaVik.SearchFrom.all, BelsaVik.SearchFrom.author, BelsaVik.SearchFrom.title, BelsaVik.SearchFrom.series, BelsaVik.SearchFrom.subject_all, BelsaVik.SearchFrom.subject_topic, BelsaVik.SearchFrom.subject_corp, BelsaVik.SearchFrom.subject_sername
                searchResult = New List(Of FrmMainHoldingSearch.SearchResult)
                Dim sqlCmd As FrmMainHoldingSearch.ListSQL = bindingKeyword(pageNo, perpage)
                ' The count runs first so that an empty match skips the row query. Its parameter
                ' list has no row bounds because the count query is not paged.
                totalRecord = dbx.ExecuteScalar(sqlCmd.Total, sqlCmd.TotalParam.ToArray)
                If dbx.GetError() <> "" Then
                    ' On a count error the code and the driver text are shown, and the method
                    ' returns before fetching rows or refreshing facets. searchResult is left as
                    ' the empty list created above.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "2") & vbCrLf & dbx.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' With zero matches searchResult stays the empty list from above, but the facets
                ' are still refreshed below.
                If totalRecord > 0 Then
                    Dim dt As DataTable = dbx.GetRows(sqlCmd.Search, sqlCmd.SearchParam.ToArray)
                    If dbx.GetError() <> "" Then
                        ' A row-fetch error is reported, but the message does not end the method.
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "3") & vbCrLf & dbx.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    searchResult = New List(Of FrmMainHoldingSearch.SearchResult)
                    ' Each query shape returns a different column set (index rows carry indexid,
                    ' hit and hhit; record rows carry bibid and title). Each field is therefore
                    ' filled only when its column exists and is otherwise the empty string.
                    searchResult = dt.AsEnumerable.Select(Function(r) New FrmMainHoldingSearch.SearchResult With {.indexid = If(dt.Columns.Contains("indexid"), r("indexid").ToString(), ""),
                                                                                 .likeKeyword = If(dt.Columns.Contains("keyword"), r("keyword").ToString(), ""),
                                                                                 .hit = If(dt.Columns.Contains("hit"), r("hit").ToString(), ""),
                                                                                 .hhit = If(dt.Columns.Contains("hhit"), r("hhit").ToString(), ""),
                                                                                 .bibid = If(dt.Columns.Contains("bibid"), r("bibid").ToString(), ""),
                                                                                 .holdingid = If(dt.Columns.Contains("holdingid"), r("holdingid").ToString(), ""),
                                                                                 .title = If(dt.Columns.Contains("title"), r("title").ToString(), ""),
                                                                                 .itemid = If(dt.Columns.Contains("itemid"), r("itemid").ToString(), ""),
                                                                                 .bibstatusid = If(dt.Columns.Contains("bibstatusid"), r("bibstatusid").ToString(), "")}).ToList
                End If
                ' Passes the whole ListSQL, including the Facet query and FacetParam, so facet
                ' values use the same keyword, location and facet filters as the results.
                facetSearch.Search(sqlCmd)

            Case Else
                ' Browse path: bindingAlpha fills searchResult itself and touches neither
                ' totalRecord nor the facets.
                bindingAlpha(pageNo, perpage)
        End Select
    End Sub
    ''' <summary>
    ''' Assembles three SQL texts and their parameter lists for the current searchPart. These are a
    ''' paged Search query, an unpaged Total count and a Facet query that lists the matching IDs.
    ''' </summary>
    Private Function bindingKeyword(ByVal pageNo As Int32, ByVal rowsPerPage As Int32) As FrmMainHoldingSearch.ListSQL
        Dim listFacet As String = ""
        Dim facetParams As New List(Of BelsaVik.Database.SQLParam)

        ' Each chosen facet becomes a subquery that returns bib IDs having a holding not marked
        ' 'd'. The subqueries are joined with INTERSECT, so a record must satisfy every facet.
        If Not facetSearch.existFacet Is Nothing AndAlso facetSearch.existFacet.Count > 0 Then
            Dim strBind As New List(Of String)

            For Each item In facetSearch.existFacet
                ' Parameter names are numbered from the list size before the Add, so a location
                ' facet followed by a language facet gets :Facet0 and :Facet1.
                Dim facetName As String = ":Facet" & facetParams.Count.ToString
                Select Case item.Key
                    Case SearchFacet.FacetType.Location
                        ' Facets carry display names, so the trimmed location name is matched in
                        ' listLocation to find the ID that is actually bound.
                        Dim locID As String = listLocation.FirstOrDefault(Function(o) o.LocationName = item.Value.Trim()).LocationID
                        ' A 'd' in the sixth leader character is the MARC record-status value for
                        ' a deleted record; the same exclusion recurs throughout these queries.
                        strBind.Add("(select bibid from lib_srlmarcholding where substr(leader,6,1)<>'d' and lib_srlmarcholding.locationid=" & facetName & ")")
                        facetParams.Add(New BelsaVik.Database.SQLParam(facetName, locID, OracleClient.OracleDbType.Varchar2, 100))

                    Case SearchFacet.FacetType.Subject
                        Dim subject As String = item.Value.Trim()
                        strBind.Add("(select lib_bibinfo.bibid from lib_isubject, lib_psubject,lib_bibinfo, lib_srlmarcholding where lib_isubject.indexid=lib_psubject.indexid and lib_isubject.phrasedisplay=" & facetName & " and lib_bibinfo.bibid = lib_psubject.bibid and lib_bibinfo.mattypeid= '2' and lib_srlmarcholding.bibid = lib_bibinfo.bibid and SUBSTR(leader,6,1) <>'d' )")
                        ' Subject text is bound as given, with a declared size that is the larger
                        ' of 100 and the text length.
                        facetParams.Add(New BelsaVik.Database.SQLParam(facetName, subject, OracleClient.OracleDbType.Varchar2, Math.Max(subject.Length, 100)))

                    Case SearchFacet.FacetType.Language
                        ' The language display name is mapped to its code through listLanguage,
                        ' matched on the trimmed name.
                        Dim langCode As String = listLanguage.FirstOrDefault(Function(o) o.LangName = item.Value.Trim()).LangCode
                        strBind.Add("(select lib_bibinfo.bibid from lib_bibinfo,lib_srlmarcholding where lib_bibinfo.lang=" & facetName & " and lib_bibinfo.mattypeid= '2' and lib_srlmarcholding.bibid = lib_bibinfo.bibid and SUBSTR(leader,6,1) <>'d')")
                        facetParams.Add(New BelsaVik.Database.SQLParam(facetName, langCode, OracleClient.OracleDbType.Varchar2, 100))

                    Case SearchFacet.FacetType.Pubyear
                        Dim pubYear As String = item.Value.Trim()
                        ' Compares the first run of three or more digits in pubbeyear with the
                        ' facet value, so a stored 'c1998.' matches the facet value '1998'.
                        strBind.Add("(select lib_bibinfo.bibid from lib_bibinfo,lib_srlmarcholding where lib_bibinfo.mattypeid= '2' and lib_srlmarcholding.bibid = lib_bibinfo.bibid and SUBSTR(leader,6,1) <>'d' and regexp_substr(lib_bibinfo.pubbeyear, '[0-9]{3,}')=" & facetName & ")")
                        facetParams.Add(New BelsaVik.Database.SQLParam(facetName, pubYear, OracleClient.OracleDbType.Varchar2, Math.Max(pubYear.Length, 100)))

                End Select
            Next
            ' With two facets listFacet reads "(…:Facet0) intersect (…:Facet1)". With none it
            ' stays empty, and the queries below take their unfiltered form.
            listFacet = String.Join(" intersect ", strBind.ToArray)
        End If

        Dim searchType As BelsaVik.SearchFrom = searchPart.searchType
        Dim locationID As String = searchPart.searchLocID
        Dim keyword = searchPart.searchKey
        ' Drops one leading English article plus the whitespace after it, then trims spaces and
        ' dots from both ends. "The Economist." becomes "Economist", while "Anatomy" is kept whole
        ' because no whitespace follows "an".
        keyword = Text.RegularExpressions.Regex.Replace(keyword, "^(a|(an)|(the))\s", "", Text.RegularExpressions.RegexOptions.IgnoreCase).Trim({" "c, "."c})
        Dim sqlSearch As String = "", sqlFacet As String = "", sqlTotal As String = ""
        ' Each type case fills the three SQL texts. Every location clause uses the same locationID
        ' = "0" test as the parameter lists below, which keeps placeholders and parameters in
        ' step.
        Select Case searchType
            Case BelsaVik.SearchFrom.all, BelsaVik.SearchFrom.subject_all
                If listFacet = "" Then
                    ' Lists index phrases whose display text contains the keyword, with hit
                    ' counting distinct bibs and hhit counting distinct holdings per entry. The
                    ' inner query is ordered and numbered before the outer filter takes the page,
                    ' because Oracle assigns rownum before an ORDER BY at the same level.
                    ' lpad(numbersort,10) makes 9 sort before 10.
                    sqlSearch = "select indexid, phrasedisplay keyword, hit, hhit from(select phrasedisplay,  hit,it.indexid,rownum as numrow,hhit from(select indexid,  count(distinct bibid) as hit, count(distinct holdingid) as hhit from(select it.indexid, pt.bibid, holdingid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt, lib_srlmarcholding h where it.indexid = pt.indexid and h.bibid = pt.bibid and substr(leader,6,1) <> 'd'   and lower(phrasedisplay) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location") & ") group by indexid) indx, lib_i" & FirstName(searchType) & " it where indx.indexid=it.indexid order by lpad(it.numbersort, 10), it.phrasesort) where numrow<=:RowStop and numrow>=:RowStart "
                    sqlTotal = "select count(distinct lib_p" & FirstName(searchType) & ".indexid) from lib_i" & FirstName(searchType) & ", lib_p" & FirstName(searchType) & ", lib_srlmarcholding where lib_i" & FirstName(searchType) & ".indexid = lib_p" & FirstName(searchType) & ".indexid and lib_p" & FirstName(searchType) & ".bibid = lib_srlmarcholding.bibid and substr(leader,6,1) <> 'd' and lower(phrasedisplay) like lower(:Keyword) " & If(locationID = "0", "", "and lib_srlmarcholding.locationid=:Location")
                    sqlFacet = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt left join lib_srlmarcholding h on pt.bibid=h.bibid where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location")
                Else
                    ' The filtered form joins the INTERSECT subquery on bibid and left-joins
                    ' holdings, so the 'd' status check here comes from the facet subqueries.
                    sqlSearch = "select indexid, phrasedisplay keyword, hit, hhit from (select phrasedisplay,  hit,indexid,rownum as numrow,hhit from (select phrasedisplay, hit,hhit, it.indexid from (select indexid, count(distinct bibid) as hit,count(distinct holdingid) as hhit from (select it.indexid, pt.bibid,holdingid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & listFacet & ") facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on h.bibid = pt.bibid where it.indexid=pt.indexid and lower(phrasedisplay) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location") & ")group by indexid) indx, lib_i" & FirstName(searchType) & " it where indx.indexid=it.indexid order by lpad(it.numbersort, 10), it.phrasesort)) where numrow<=:RowStop and numrow>=:RowStart "
                    sqlTotal = "select count(distinct it.indexid) from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & listFacet & ") facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on pt.bibid=h.bibid where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location")
                    sqlFacet = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & listFacet & ") facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on pt.bibid=h.bibid where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location")
                End If

            Case BelsaVik.SearchFrom.author, BelsaVik.SearchFrom.title, BelsaVik.SearchFrom.series, BelsaVik.SearchFrom.subject_topic, BelsaVik.SearchFrom.subject_corp, BelsaVik.SearchFrom.subject_sername
                If listFacet = "" Then
                    sqlSearch = "select indexid, phrasedisplay keyword, hit, hhit from (select phrasedisplay,  hit,indexid,rownum as numrow,hhit from (select phrasedisplay, hit,hhit, it.indexid from (select indexid, count(distinct bibid) as hit,count(distinct holdingid) as hhit from (select it.indexid, pt.bibid,holdingid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt, lib_srlmarcholding h where it.indexid=pt.indexid and lower(phrasedisplay) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location") & " and pt.bibid=h.bibid and substr(leader, 6, 1)<>'d')group by indexid) indx, lib_i" & FirstName(searchType) & " it where indx.indexid=it.indexid order by lpad(it.numbersort, 10), it.phrasesort)) where numrow<=:RowStop and numrow>=:RowStart "
                    sqlTotal = "select count(distinct lib_i" & FirstName(searchType) & ".indexid) from lib_i" & FirstName(searchType) & ", lib_p" & FirstName(searchType) & ", lib_srlmarcholding where lib_i" & FirstName(searchType) & ".indexid = lib_p" & FirstName(searchType) & ".indexid and lib_p" & FirstName(searchType) & ".bibid = lib_srlmarcholding.bibid and substr(leader,6,1) <> 'd' and lower(phrasedisplay) like lower(:Keyword) " & If(locationID = "0", "", "and lib_srlmarcholding.locationid=:Location")
                    sqlFacet = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt left join lib_srlmarcholding h on pt.bibid=h.bibid where it.indexid=pt.indexid and lower(phrasedisplay) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location")
                Else
                    sqlSearch = "select indexid, keyword, hit, hhit from (select rownum numrow, a.* from (SELECT a.indexid, a.keyword, count(o.bibid) as hit, count(distinct o.holdingid) hhit from (select a.keyword, a.indexid, h.bibid, h.holdingid, h.locationid from lib_i" & FirstName(searchType) & " A, lib_p" & FirstName(searchType) & " P, lib_srlmarcholding H, (" & listFacet & ") facety where a.Keyword LIKE :Keyword and a.indexid = P.indexid and P.bibid = H.bibid and substr(H.leader, 6, 1)<>'d') o join (select distinct indexid, keyword from lib_i" & FirstName(searchType) & " where lower(keyword) like lower(:Keyword)) a on o.indexid = a.indexid group by a.indexid, a.keyword, locationid order by lower(a.keyword)) a where numrow>=:RowStart and numrow<=:RowStop"
                    sqlTotal = "select count(distinct A.indexid) from lib_i" & FirstName(searchType) & " A join lib_p" & FirstName(searchType) & " P on A.indexid = P.indexid join (" & listFacet & ") facety on p.bibid=facety.bibid join lib_srlmarcholding H on p.bibid = H.bibid where lower(a.keyword) like lower(:Keyword)" & If(locationID = "0", "", "and locationid=:Location") & " and substr(H.leader, 6, 1)<>'d'"
                    sqlFacet = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & listFacet & ") facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on pt.bibid=h.bibid where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location")
                End If
            Case BelsaVik.SearchFrom.isbn, BelsaVik.SearchFrom.BibID
                If listFacet = "" Then
                    ' Bib ID lookup. The left-joined per-bib holding counts are null for bibs with
                    ' no non-deleted holding at the chosen location, and "hhit is not null" drops
                    ' those bibs. rownum<=:RowStop sits in the middle level and mynum>=:RowStart
                    ' outside, since a rownum lower bound at one level matches nothing.
                    sqlSearch = "select b.bibid, b.bibid keyword, b.title,hit, hhit from(select rownum mynum , cat.*, hit,hhit from (select bibid, title from lib_bibinfo where lower(bibid) like lower(:Keyword) order by lower(bibid)) cat left join (select bibid,count(bibid) as hit, count(distinct holdingid) as hhit from lib_srlmarcholding h where (substr(leader,6,1)<>'d') " & If(locationID = "0", "", "and h.locationid=:Location") & " group by bibid) srl on cat.bibid=srl.bibid where rownum<=:RowStop and hhit is not null) b where mynum>=:RowStart order by keyword "
                    sqlTotal = "select count(distinct lib_srlmarcholding.bibid) from lib_bibinfo, lib_srlmarcholding where lib_bibinfo.bibid=lib_srlmarcholding.bibid and substr(leader,6,1)<>'d' and lower(lib_bibinfo.bibid)like lower(:Keyword) " & If(locationID = "0", "", "and lib_srlmarcholding.locationid=:Location")
                    sqlFacet = "select distinct f.bibid from lib_bibinfo f left join lib_srlmarcholding h on f.bibid=h.bibid where lower(f.bibid) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location")
                Else
                    ' The filtered bib ID form returns bibstatusid instead of hit counts, so the
                    ' mapping in Search leaves hit and hhit empty.
                    sqlSearch = "select b.bibid, b.bibid keyword, b.title, b.bibstatusid from (select rownum mynum, a.* from (select distinct f.bibid, f.title, f.bibstatusid from lib_bibinfo f join (" & listFacet & ") facet on f.bibid=facet.bibid left join lib_srlmarcholding h on f.bibid=h.bibid where lower(f.bibid) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location") & " order by lower(f.bibid)) a where rownum<=:RowStop) b where mynum>=:RowStart order by keyword "
                    sqlTotal = "select count(distinct f.bibid) from lib_bibinfo f join (" & listFacet & ") facet on f.bibid=facet.bibid left join lib_srlmarcholding h on f.bibid=h.bibid where lower(f.bibid) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location")
                    sqlFacet = "select distinct f.bibid from lib_bibinfo f join (" & listFacet & ") facet on f.bibid=facet.bibid left join lib_srlmarcholding h on f.bibid=h.bibid where lower(f.bibid) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid= :Location")
                End If
            Case BelsaVik.SearchFrom.holdingID
                If listFacet = "" Then
                    ' Holding ID lookup lists holdings whose ID contains the keyword, together
                    ' with the parent bib's ID and title.
                    sqlSearch = "select b.holdingid, b.holdingid keyword,b.bibid,b.title from (select rownum mynum, a.* from (select h.holdingid, h.holdingid keyword,b.bibid,b.title from lib_bibinfo b, lib_srlmarcholding h where lower(h.holdingid) like lower(:Keyword) and (substr(leader,6,1)<>'d') and b.bibid=h.bibid " & If(locationID = "0", "", "and h.locationid=:Location") & " order by lower(h.holdingid)) a where rownum<=:RowStop) b where mynum>=:RowStart order by keyword "
                    sqlTotal = "select count(distinct lib_srlmarcholding.holdingid) from lib_srlmarcholding where substr(leader,6,1)<>'d' and lower(lib_srlmarcholding.holdingid) like lower(:Keyword) " & If(locationID = "0", "", "and lib_srlmarcholding.locationid= :Location")
                    sqlFacet = "select distinct lib_srlmarcholding.holdingid from lib_srlmarcholding where lower(bibid) like lower(:Keyword) " & If(locationID = "0", "", "and locationid=:Location")
                Else
                    sqlSearch = "select b.holdingid, b.holdingid keyword,b.bibid,b.title from (select rownum mynum, a.* from (select h.holdingid, h.holdingid keyword,b.bibid,b.title from lib_bibinfo f join (" & listFacet & ") facet on f.bibid=facet.bibid left join lib_srlmarcholding h on f.bibid=h.bibid where lower(f.bibid) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location") & " order by lower(f.bibid)) a where rownum<=:RowStop) b where mynum>=:RowStart order by keyword "
                    sqlTotal = "select count(distinct lib_srlmarcholding.holdingid) from lib_srlmarcholding join (" & listFacet & ") facet on f.bibid=facet.bibid left join lib_srlmarcholding h on f.bibid=h.bibid where lower(f.bibid) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location")
                    sqlFacet = "select distinct holdingid from lib_srlmarcholding.holdingid from lib_srlmarcholding join (" & listFacet & ") facet on f.bibid=facet.bibid left join lib_srlmarcholding h on f.bibid=h.bibid where lower(f.bibid) like lower(:Keyword) " & If(locationID = "0", "", "and h.locationid=:Location")
                End If
            Case Else
                ' Types with no case here get an empty ListSQL.
                Return New FrmMainHoldingSearch.ListSQL
        End Select

        ' Search parameters are added as facets, keyword, optional location, then row bounds.
        ' :Keyword is wrapped in % so LIKE matches it anywhere: "cat" binds as "%cat%".
        Dim paramSearch As New List(Of BelsaVik.Database.SQLParam)
        paramSearch.AddRange(facetParams)
        paramSearch.Add(New BelsaVik.Database.SQLParam(":Keyword", "%" & keyword & "%", OracleClient.OracleDbType.Varchar2, 100))
        If locationID <> "0" Then paramSearch.Add(New BelsaVik.Database.SQLParam(":Location", locationID, OracleClient.OracleDbType.Varchar2, 100))
        ' Row window for a 1-based page: pageNo 3 with 20 per page gives RowStop 60 and RowStart
        ' 41, both bound as text.
        paramSearch.Add(New BelsaVik.Database.SQLParam(":RowStop", (pageNo * rowsPerPage).ToString, OracleClient.OracleDbType.Varchar2, 100))
        paramSearch.Add(New BelsaVik.Database.SQLParam(":RowStart", (((pageNo - 1) * rowsPerPage) + 1).ToString, OracleClient.OracleDbType.Varchar2, 100))

        ' Count parameters are the search list without the row bounds, since the Total query has
        ' no paging.
        Dim paramTotal As New List(Of BelsaVik.Database.SQLParam)
        paramTotal.AddRange(facetParams)
        paramTotal.Add(New BelsaVik.Database.SQLParam(":Keyword", "%" & keyword & "%", OracleClient.OracleDbType.Varchar2, 100))
        If locationID <> "0" Then paramTotal.Add(New BelsaVik.Database.SQLParam(":Location", locationID, OracleClient.OracleDbType.Varchar2, 100))

        ' These facet parameters go to SearchFacet together with the Facet query.
        Dim paramFacet As New List(Of BelsaVik.Database.SQLParam)
        paramFacet.AddRange(facetParams)
        paramFacet.Add(New BelsaVik.Database.SQLParam(":Keyword", "%" & keyword & "%", OracleClient.OracleDbType.Varchar2, 100))
        If locationID <> "0" Then paramFacet.Add(New BelsaVik.Database.SQLParam(":Location", locationID, OracleClient.OracleDbType.Varchar2, 100))

        Return New FrmMainHoldingSearch.ListSQL With {.Search = sqlSearch, .Total = sqlTotal, .Facet = sqlFacet, .SearchParam = paramSearch, .TotalParam = paramTotal, .FacetParam = paramFacet}
    End Function
    ''' <summary>
    ''' Browse path: positions an alphabetic list at the keyword and returns one page of entries
    ''' after it (pageNo 1 or more) or before it (pageNo 0 or less). The absolute value of pageNo
    ''' counts pages away from the keyword.
    ''' </summary>
    Private Sub bindingAlpha(ByVal pageNo As Int32, ByVal rowsPerPage As Int32)
        Dim searchType As BelsaVik.SearchFrom = searchPart.searchType
        Dim locationID As String = searchPart.searchLocID
        Dim keyword = searchPart.searchKey.Replace("'", "''")
        ' Same leading-article strip as bindingKeyword, but commas are trimmed as well.
        keyword = Text.RegularExpressions.Regex.Replace(keyword, "^(a|(an)|(the))\s", "", Text.RegularExpressions.RegexOptions.IgnoreCase).Trim({" "c, "."c, ","c})

        ' Cleared up front so a type with no browse case ends with an empty result.
        searchResult = New List(Of FrmMainHoldingSearch.SearchResult)
        strSQL = ""
        Select Case searchType
            Case BelsaVik.SearchFrom.author_alpha, BelsaVik.SearchFrom.title_alpha, BelsaVik.SearchFrom.series_alpha, BelsaVik.SearchFrom.subject_alpha, BelsaVik.SearchFrom.author_browse, BelsaVik.SearchFrom.subject_browse_all, BelsaVik.SearchFrom.subject_browse_topic, BelsaVik.SearchFrom.subject_browse_corp
                ' Removes _alpha and _browse from the FirstName text before it is spliced into the
                ' lib_i and lib_p table names.
                Dim [type] As String = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "")

                If pageNo >= 1 Then
                    ' Forward browse keeps entries whose THAI_DICTIONARY sort key (padded
                    ' numbersort plus phrasesort) is at or after the keyword's key. That key is
                    ' the leading integer padded to 10, then the lowercased rest: "12 Angry men"
                    ' gives "        12" plus "angry men". With no leading digits only the
                    ' lowercased text remains, because Oracle's || treats the null number part as
                    ' empty.
                    strSQL = "select phrasedisplay keyword,bibid, hit, hhit, indexid from (select phrasedisplay, bibid, hit, hhit, indexid, rownum numrow from (select phrasedisplay, bibid, hit,hhit, iT.indexid from (select indexid, bibid, count(distinct bibid) hit,count(distinct holdingID) hhit from (select  iT.indexid, pT.bibid,h.holdingID from lib_i" & [type] & " iT, lib_p" & [type] & " pT, LIB_SRLMARCHOLDING h where iT.indexid = pT.indexid and nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') >= nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " & If(locationID = "0", "", "and h.locationid= :Location") & " and iT.indexid = pT.indexid and pT.bibid = H.bibid and substr(leader,6,1) <> 'd') group by indexid,bibid) indx, lib_i" & [type] & " iT where indx.indexid = iT.indexid order by lpad(iT.numbersort, 10), iT.phrasesort))where (numrow >= :RowStart) and (numrow <= :RowStop) "
                Else
                    ' Backward browse takes entries strictly before the keyword, sorted descending
                    ' so numrow 1 is the entry just before it. Page -1 is the nearest page back
                    ' and page -2 is the one before that.
                    strSQL = "select phrasedisplay keyword,bibid, hit, hhit, indexid from (select phrasedisplay, bibid, hit, hhit, indexid, rownum numrow from (select phrasedisplay, bibid, hit,hhit, iT.indexid from (select indexid, bibid, count(distinct bibid) hit,count(distinct holdingID) hhit from (select iT.indexid, pT.bibid,h.holdingID from lib_i" & [type] & " iT, lib_p" & [type] & " pT, LIB_SRLMARCHOLDING h  where iT.indexid = pT.indexid and nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') < nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " & If(locationID = "0", "", "and h.locationid= :Location") & " and iT.indexid = pT.indexid and pT.bibid = H.bibid and substr(leader,6,1) <> 'd') group by indexid,bibid) indx, lib_i" & [type] & " iT where indx.indexid = iT.indexid order by lpad(iT.numbersort, 10) desc, iT.phrasesort desc)) where (numrow >= :RowStart) and (numrow <= :RowStop) "
                End If
            Case BelsaVik.SearchFrom.isbn_alpha
                If pageNo >= 1 Then
                    ' ISBN/ISSN browse compares the uppercased stored value with the keyword. It
                    ' keeps only records with a non-deleted holding, through the "hhit is not
                    ' null" test.
                    strSQL = "select b.bibid, b.isbnissn keyword, b.title, hit, hhit from(select rownum mynum , cat.*,  hit, hhit from (select i.bibid, i.title,isbn.isbnissn from lib_bibisbn isbn LEFT JOIN lib_bibinfo i ON isbn.bibid = i.bibid WHERE (nlssort(upper(isbnissn)) >= nlssort(:Keyword)) ORDER BY nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')) cat left join (select bibid, count(bibid)as hit, count(distinct holdingid) as hhit from lib_srlmarcholding h where (substr(leader,6,1)<>'d') " & If(locationID = "0", "", "and h.locationid=:Location") & " group by bibid) srl on cat.bibid=srl.bibid where rownum<=:RowStop and hhit is not null) b where mynum>=:RowStart order by keyword "
                Else
                    strSQL = "select b.bibid, b.isbnissn keyword, b.title,  hit, hhit from(select rownum mynum , cat.*,  hit, hhit from (select i.bibid, i.title,isbn.isbnissn from lib_bibisbn isbn LEFT JOIN lib_bibinfo i ON isbn.bibid = i.bibid WHERE (nlssort(upper(isbnissn)) < nlssort(:Keyword)) ORDER BY nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')) cat left join (select bibid, count(bibid)as hit, count(distinct holdingid) as hhit from lib_srlmarcholding h where (substr(leader,6,1)<>'d') " & If(locationID = "0", "", "and h.locationid=:Location") & " group by bibid) srl on cat.bibid=srl.bibid where rownum<=:RowStop and hhit is not null) b where mynum>=:RowStart order by keyword "
                End If
            Case BelsaVik.SearchFrom.bibID_alpha
                If pageNo >= 1 Then
                    ' Bib ID browse compares IDs directly. With a location set, it goes through
                    ' lib_item and requires a controlstatus other than 0.
                    strSQL = "select b.bibid, b.phrase keyword, b.title, b.bibstatusid from (select rownum mynum, a.* from (select distinct f.bibid, f.bibid phrase, title, f.bibstatusid from lib_bibinfo f left join lib_item i on f.bibid = i.bibid where (f.bibid >= :Keyword) " & If(locationID = "0", "", "and i.locationid=:Location and i.controlstatus<>0") & " order by f.bibid) a where rownum <= :RowStop) b where (mynum >= :RowStart)"
                Else
                    ' The backward bib ID page is taken in descending order and then re-sorted by
                    ' phrase, so it reads ascending like the forward page.
                    strSQL = "select b.bibid, b.phrase keyword, b.title, b.bibstatusid from (select rownum mynum, a.* from (select distinct f.bibid, f.bibid phrase, title, f.bibstatusid from lib_bibinfo f left join lib_item i on f.bibid = i.bibid where (f.bibid < :Keyword) " & If(locationID = "0", "", "and i.locationid=:Location and i.controlstatus<>0") & " order by f.bibid desc) a where rownum <= :RowStop) b where (mynum >= :RowStart) order by phrase"
                End If
        End Select
        Dim paramLimit As New List(Of BelsaVik.Database.SQLParam)
        ' Sort-key browses bind the keyword twice, as :Keyword1 for the number part and :Keyword2
        ' for the text part.
        If searchType = BelsaVik.SearchFrom.author_alpha OrElse searchType = BelsaVik.SearchFrom.title_alpha OrElse searchType = BelsaVik.SearchFrom.series_alpha OrElse searchType = BelsaVik.SearchFrom.subject_alpha OrElse searchType = BelsaVik.SearchFrom.author_browse OrElse searchType = BelsaVik.SearchFrom.subject_browse_all OrElse searchType = BelsaVik.SearchFrom.subject_browse_topic OrElse searchType = BelsaVik.SearchFrom.subject_browse_corp Then
            paramLimit.Add(New BelsaVik.Database.SQLParam(":Keyword1", keyword, OracleClient.OracleDbType.Varchar2, 100))
            paramLimit.Add(New BelsaVik.Database.SQLParam(":Keyword2", keyword, OracleClient.OracleDbType.Varchar2, 100))
            If locationID <> "0" Then paramLimit.Add(New BelsaVik.Database.SQLParam(":Location", locationID, OracleClient.OracleDbType.Varchar2, 100))
            ' RowStart is rowsPerPage × |pageNo| − (rowsPerPage − 1). With 20 per page, page 2 and
            ' page -2 both give rows 21 to 40, counted away from the keyword in their own
            ' direction. pageNo 0 gives RowStop 0, so no row qualifies.
            paramLimit.Add(New BelsaVik.Database.SQLParam(":RowStart", (rowsPerPage * Math.Abs(pageNo) - (rowsPerPage - 1)).ToString, OracleClient.OracleDbType.Varchar2, 100))
            paramLimit.Add(New BelsaVik.Database.SQLParam(":RowStop", (Math.Abs(pageNo) * rowsPerPage).ToString, OracleClient.OracleDbType.Varchar2, 100))
        Else
            paramLimit.Add(New BelsaVik.Database.SQLParam(":Keyword", keyword, OracleClient.OracleDbType.Varchar2, 100))
            If locationID <> "0" Then paramLimit.Add(New BelsaVik.Database.SQLParam(":Location", locationID, OracleClient.OracleDbType.Varchar2, 100))
            paramLimit.Add(New BelsaVik.Database.SQLParam(":RowStop", (rowsPerPage * Math.Abs(pageNo)).ToString, OracleClient.OracleDbType.Varchar2, 100))
            paramLimit.Add(New BelsaVik.Database.SQLParam(":RowStart", (rowsPerPage * Math.Abs(pageNo) - (rowsPerPage - 1)).ToString, OracleClient.OracleDbType.Varchar2, 100))
        End If
        ' No query runs when no case matched, and searchResult stays the empty list.
        If strSQL <> "" Then
            Dim dbx As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = dbx.GetRows(strSQL, paramLimit.ToArray)
            ' A fetch error is shown with its code and the driver text; the message does not end
            ' the method.
            If dbx.GetError() <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 6, "1") & vbCrLf & dbx.GetError(), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            searchResult = New List(Of FrmMainHoldingSearch.SearchResult)
            ' Same column-presence mapping as in Search. Bib ID browse rows carry bibstatusid,
            ' while sort-key browse rows carry indexid, hit and hhit.
            searchResult = dt.AsEnumerable.Select(Function(r) New FrmMainHoldingSearch.SearchResult With {.indexid = If(dt.Columns.Contains("indexid"), r("indexid").ToString(), ""),
                                          .likeKeyword = If(dt.Columns.Contains("keyword"), r("keyword").ToString(), ""),
                                          .hit = If(dt.Columns.Contains("hit"), r("hit").ToString(), ""),
                                          .hhit = If(dt.Columns.Contains("hhit"), r("hhit").ToString(), ""),
                                          .bibid = If(dt.Columns.Contains("bibid"), r("bibid").ToString(), ""),
                                          .holdingid = If(dt.Columns.Contains("holdingid"), r("holdingid").ToString(), ""),
                                          .title = If(dt.Columns.Contains("title"), r("title").ToString(), ""),
                                          .itemid = If(dt.Columns.Contains("itemid"), r("itemid").ToString(), ""),
                                          .bibstatusid = If(dt.Columns.Contains("bibstatusid"), r("bibstatusid").ToString(), "")}).ToList
        End If
    End Sub

End Class
