' Builds and runs paged Oracle queries over index phrase tables and record tables, then turns the
' returned rows into a list of search results. A caller first stores a search key, search type and
' location with AddCommand, and may add facet filters with AddFacet, then calls Search with a page
' number. Keyword-style types go through bindingKeyword, which returns a count query, a page query
' and a facet query with their parameters. Search then runs the count and the page, and hands the
' facet query to the facet searcher, whose completion is re-raised as facetLoadCompleted.
' Alphabetic browse types go through bindingAlpha, which builds and runs a single query around the
' key and has no count or facets.
Imports System.Text.RegularExpressions

''' <summary>
''' Search reads searchPart, so AddCommand must run before it. A default CommandPart has a Nothing
''' key, and the Replace call on that key fails. Selected facets live in searchFacet and are never
''' removed here, so they carry over into every later keyword search.
''' </summary>
Public Class SearchBasicIndex
    Const formID As Integer = 16
    ''' <summary>
    ''' Holds the one query built by bindingAlpha. It is reset to "" on each call, so a type that
    ''' builds nothing skips the database entirely.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Lookup list used only to turn a Location facet's display name into the location ID put into
    ''' the facet SQL.
    ''' </summary>
    Private listLocation As List(Of FrmMainJindxSearch.Locations)
    ''' <summary>
    ''' Lookup list used only to turn a Language facet's display name into the language code put
    ''' into the facet SQL.
    ''' </summary>
    Private listLanguage As List(Of FrmMainJindxSearch.Languages)
    ''' <summary>
    ''' Owns the set of selected facets (existFacet) and runs the facet query. It is created once in
    ''' the constructor and shared by every search.
    ''' </summary>
    Private searchFacet As SearchFacetIndex


    ''' <summary>
    ''' Raised with the facet dictionary that searchFacet produces, after a keyword search has
    ''' handed it the facet query.
    ''' </summary>
    Public Event facetLoadCompleted(ByVal facet As Dictionary(Of SearchFacetIndex.FacetType, List(Of String)))

    ''' <summary>
    ''' Page size handed to both query builders to turn a page number into row bounds.
    ''' </summary>
    Public Property perpage As Integer
    ''' <summary>
    ''' Set only by the keyword path from the count query. An alphabetic search leaves the previous
    ''' value in place.
    ''' </summary>
    Public Property totalRecord As Integer
    ''' <summary>
    ''' Replaced by a new list on every search, so callers must read it again after each Search
    ''' call.
    ''' </summary>
    Public Property searchResult As List(Of FrmMainJindxSearch.SearchResult)
    Public Property searchPart As CommandPart

    ''' <summary>
    ''' Keeps the lookup lists and page size, and creates the facet searcher. The lambda forwards
    ''' the facet searcher's completion event unchanged, so subscribers of this class get the same
    ''' dictionary without knowing about searchFacet.
    ''' </summary>
    Sub New(ByVal listLocation As List(Of FrmMainJindxSearch.Locations), ByVal listLanguage As List(Of FrmMainJindxSearch.Languages), ByVal perpage As Integer)
        Me.listLocation = listLocation
        Me.listLanguage = listLanguage
        Me.perpage = perpage

        searchFacet = New SearchFacetIndex
        AddHandler searchFacet.facetCompleted,
            Sub(value As Dictionary(Of SearchFacetIndex.FacetType, List(Of String)))
                RaiseEvent facetLoadCompleted(value)
            End Sub
    End Sub

    ''' <summary>
    ''' Replaces the whole search description in one step. Facets already added are kept.
    ''' </summary>
    Public Sub AddCommand(ByVal searchKey As String, ByVal searchType As BelsaVik.SearchFrom, ByVal searchLocID As String)
        searchPart = New CommandPart With {
            .searchKey = searchKey,
            .searchType = searchType,
            .searchLocID = searchLocID
        }
    End Sub

    ''' <summary>
    ''' Returns True only when the key/value pair was not already present and has now been added.
    ''' Returns False for a repeat, so a caller can skip rerunning the search. The facet joins the
    ''' filter on the next keyword search.
    ''' </summary>
    Public Function AddFacet(ByVal facet As KeyValuePair(Of SearchFacetIndex.FacetType, String)) As Boolean
        If Not searchFacet.existFacet.Contains(facet) Then
            searchFacet.existFacet.Add(facet.Key, facet.Value)
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Chooses the path by search type. The listed types are paged and counted through
    ''' bindingKeyword. Every other type goes to bindingAlpha, which browses relative to the key and
    ''' has no total or facets.
    ''' </summary>
    Public Sub Search(ByVal pageNo As Integer)
        Dim dbExec As New BelsaVik.Database.DbExecute
        Select Case searchPart.searchType
            Case BelsaVik.SearchFrom.browse,
                BelsaVik.SearchFrom.advance,
                BelsaVik.SearchFrom.newbook,
                BelsaVik.SearchFrom.sug_author,
                BelsaVik.SearchFrom.sug_title,
                BelsaVik.SearchFrom.n_journal_title,
                BelsaVik.SearchFrom.b_import,
                BelsaVik.SearchFrom.n_journal_author,
                BelsaVik.SearchFrom.n_advance,
                BelsaVik.SearchFrom.a_import,
                BelsaVik.SearchFrom.new_journal

                ' Cleared first, so a failed count or a zero total leaves an empty list instead of
                ' the previous page.
                searchResult = New List(Of FrmMainJindxSearch.SearchResult)

                ' All three queries and their parameter lists come from one call, so the count,
                ' the page and the facets share the same key, location and facet filter.
                Dim sqlList As FrmMainJindxSearch.ListSQL = bindingKeyword(pageNo, perpage)
                ' The count runs first because it decides whether the page query is needed at all.
                totalRecord = dbExec.ExecuteScalar(sqlList.Total, sqlList.TotalParam.ToArray)
                If dbExec.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "2") & vbNewLine & dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Select
                End If

                ' With zero matches the page query is skipped and the result stays an empty list.
                If totalRecord > 0 Then
                    Dim dtb As DataTable = dbExec.GetRows(sqlList.Search, sqlList.SearchParam.ToArray)
                    If dbExec.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "3") & vbNewLine & dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    searchResult = New List(Of FrmMainJindxSearch.SearchResult)
                    ' The query shape differs by type: advance returns indexid/keyword/hit/hhit,
                    ' while newbook returns bibid/keyword/title/bibstatusid. Each property is
                    ' filled only when its column exists, and is "" otherwise.
                    searchResult = (From r As DataRow In dtb
                        Select New FrmMainJindxSearch.SearchResult With {
                            .indexid = If(dtb.Columns.Contains("indexid"), r.Item("indexid").ToString, ""),
                            .likeKeyword = If(dtb.Columns.Contains("keyword"), r.Item("keyword").ToString, ""),
                            .hit = If(dtb.Columns.Contains("hit"), r.Item("hit").ToString, ""),
                            .hhit = If(dtb.Columns.Contains("hhit"), r.Item("hhit").ToString, ""),
                            .bibid = If(dtb.Columns.Contains("bibid"), r.Item("bibid").ToString, ""),
                            .title = If(dtb.Columns.Contains("title"), r.Item("title").ToString, ""),
                            .jmarcid = If(dtb.Columns.Contains("jmarcid"), r.Item("jmarcid").ToString, ""),
                            .itemid = If(dtb.Columns.Contains("itemid"), r.Item("itemid").ToString, ""),
                            .bibstatusid = If(dtb.Columns.Contains("bibstatusid"), r.Item("bibstatusid").ToString, "")
                    }).ToList
                End If

                ' Runs even when the total is zero, so the facet lists follow the current key.
                ' Results arrive later through facetLoadCompleted.
                searchFacet.Search(sqlList)
            Case Else
                ' Alphabetic browsing builds, runs and maps its own query. It leaves totalRecord
                ' and the facets untouched.
                bindingAlpha(pageNo, perpage)
        End Select
    End Sub

    ''' <summary>
    ''' Returns the count, page and facet SQL for the current searchPart, with one parameter list
    ''' for each. First it folds every selected facet into one subquery of record IDs, then picks
    ''' SQL by search type, then builds the bind values for the page.
    ''' </summary>
    Private Function bindingKeyword(ByVal pageNo As Integer, ByVal pageSize As Integer) As FrmMainJindxSearch.ListSQL
        Dim strFacet = ""
        ' Each facet becomes a subquery returning record IDs. They are joined with intersect, so a
        ' record must satisfy every facet at once. For example, Author plus Language keeps only
        ' records that appear in both subqueries.
        If searchFacet.existFacet IsNot Nothing AndAlso searchFacet.existFacet.Count > 0 Then
            Dim listFacet As New List(Of String)
            For Each fac In searchFacet.existFacet
                Select Case fac.Key
                    Case SearchFacetIndex.FacetType.Author
                        ' Facet values go into the SQL text as literals. Doubling single quotes
                        ' keeps a value such as O'Brien a valid literal ('O''Brien').
                        listFacet.Add("(select jmarcid from lib_ijauthor, lib_pjauthor where lib_ijauthor.indexid=lib_pjauthor.indexid and lib_ijauthor.phrasedisplay='" & fac.Value.Trim.Replace("'", "''") & "')")
                    Case SearchFacetIndex.FacetType.Location
                        ' Matches the trimmed display name against listLocation to get the ID. The
                        ' ID is quoted the same way as other literals.
                        Dim locationID = listLocation.FirstOrDefault(Function(o) o.LocationName = fac.Value.Trim).LocationID
                        listFacet.Add("(select jmarcid from lib_srljfilter a, lib_srljmarcindex b where b.checkinid is not null and a.locationid='" & Replace(locationID, "'", "''") & "')")
                    Case SearchFacetIndex.FacetType.Subject
                        listFacet.Add("(select lib_srljfilter.jmarcid from lib_ijsubject, lib_pjsubject,lib_srljfilter,lib_srljmarcindex where lib_ijsubject.indexid=lib_pjsubject.indexid and lib_ijsubject.phrasedisplay='" & fac.Value.Trim.Replace("'", "''") & "' and lib_srljfilter.jmarcid = lib_pjsubject.jmarcid and lib_srljfilter.jmarcid = lib_srljmarcindex.jmarcid and lib_srljmarcindex.checkinid is not null )")
                    Case SearchFacetIndex.FacetType.Language
                        ' Matches the trimmed display name against listLanguage to get the code
                        ' used in the filter on lang.
                        Dim langCode As String = listLanguage.FirstOrDefault(Function(o) o.LangName = fac.Value.Trim).LangCode
                        listFacet.Add("(select lib_srljfilter.jmarcid from lib_srljfilter,lib_srljmarcindex where lib_srljfilter.lang='" & Replace(langCode, "'", "''") & "'  and lib_srljfilter.jmarcid = lib_srljmarcindex.jmarcid and lib_srljmarcindex.checkinid is not null)")
                    Case SearchFacetIndex.FacetType.Pubyear
                        ' regexp_substr takes the first run of three or more digits from
                        ' pubbeyear, so a stored value like "c1998." compares as "1998" against
                        ' the facet value.
                        listFacet.Add("(select lib_srljfilter.jmarcid from lib_srljfilter,lib_srljmarcindex where lib_srljfilter.jmarcid = lib_srljmarcindex.jmarcid and lib_srljmarcindex.checkinid is not null and regexp_substr(lib_srljfilter.pubbeyear, '[0-9]{3,}')='" & fac.Value.Trim.Replace("'", "''") & "')")
                End Select
            Next
            ' With one facet, strFacet is just that subquery. It stays "" when no facet is
            ' selected, which the branches below test to choose the plain or facet-joined SQL.
            strFacet = String.Join(" intersect ", listFacet.ToArray)
        End If

        Dim searchType = searchPart.searchType
        Dim searchLocID = searchPart.searchLocID
        Dim searchKey = searchPart.searchKey.Replace("'", "''")    'แก้ไขอักขระ ' in sql
        ' Drops one leading article only when whitespace follows it. "The cat" becomes "cat",
        ' while "Theory" is unchanged because the regex requires a space after "the".
        searchKey = Regex.Replace(searchKey, "^(a|(an)|(the))\s", "", RegexOptions.IgnoreCase)
        ' Strips spaces and periods from both ends, so " cat. " becomes "cat" before it is wrapped
        ' in % wildcards.
        searchKey = searchKey.Trim(" "c, "."c)

        ' A branch that does not assign one of these leaves it "", and the empty string is what is
        ' returned for that query.
        Dim strSearch = "", strTotal = "", strFacet1 = ""
        ' Whatever FirstName returns for the type is spliced after lib_i and lib_p to pick the
        ' table pair. The lib_i table carries the phrase and sort columns; the lib_p table links
        ' each indexid to record IDs.
        Select Case searchType
            Case BelsaVik.SearchFrom.advance
                'จำนวน index=>(Hit),portfolio=>(Title,bibid)
                If strFacet = "" Then
                    ' Innermost join gathers index entry, record and holding. The group by gives
                    ' hit (distinct bibid) and hhit (distinct holdingid) for each indexid. The
                    ' result is joined back to lib_i for sorting, and rownum is assigned in a
                    ' layer above the order by, so the outer numrow range cuts a correctly sorted
                    ' page.
                    strSearch = "select indexid, phrasedisplay keyword, hit, hhit " &
                        "from(select phrasedisplay,  hit,it.indexid,rownum as numrow,hhit " &
                        "from(select indexid,  count(distinct bibid) as hit, count(distinct holdingid) as hhit " &
                        "from(select it.indexid, pt.bibid, holdingid " &
                        "from lib_i" & FirstName(searchType) & " it, " &
                            "lib_p" & FirstName(searchType) & " pt, " &
                            "lib_srlmarcholding h " &
                        "where it.indexid = pt.indexid " &
                        "and h.bibid = pt.bibid" &
                        " and substr(leader,6,1) <> 'd' " &
                        "and lower(phrasedisplay) like lower(:Keyword) " &
                        If(searchLocID = "0", "", "and h.locationid=:Location") & ") group by indexid) indx, " &
                        "lib_i" & FirstName(searchType) & " it " &
                        "where indx.indexid=it.indexid " &
                        "order by lpad(it.numbersort, 10), it.phrasesort) " &
                        "where numrow<=:RowStop and numrow>=:RowStart "

                    ' Counts distinct index entries under the same key, leader and location
                    ' filters as the page query. The number of pages therefore matches what paging
                    ' through strSearch returns.
                    strTotal = "select count(distinct lib_p" & FirstName(searchType) & ".indexid) from lib_i" & FirstName(searchType) & ", lib_p" & FirstName(searchType) & ", lib_srlmarcholding " &
                        "where lib_i" & FirstName(searchType) & ".indexid = lib_p" & FirstName(searchType) & ".indexid " &
                        "and lib_p" & FirstName(searchType) & ".bibid = lib_srlmarcholding.bibid " &
                        "and substr(leader,6,1) <> 'd' " &
                        "and lower(phrasedisplay) like lower(:Keyword) " &
                        If(searchLocID = "0", "", "and lib_srlmarcholding.locationid=:Location")

                    ' Returns the distinct record IDs under the key, which the facet searcher uses
                    ' to build its lists. It matches on it.keyword and does not check the leader.
                    strFacet1 = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt left join lib_srlmarcholding h on pt.bibid=h.bibid " &
                        "where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and h.locationid=:Location")
                Else
                    ' Same layering as the plain query, but the postings are inner-joined to the
                    ' intersected facet subquery. The holding is a left join, so records without
                    ' holdings still count when no location is given.
                    strSearch = "select indexid, phrasedisplay keyword, hit, hhit " &
                        "from (select phrasedisplay,  hit,indexid,rownum as numrow,hhit " &
                            "from (select phrasedisplay, hit,hhit, it.indexid from " &
                                "(select indexid, count(distinct bibid) as hit,count(distinct holdingid) as hhit " &
                                "from (select it.indexid, pt.bibid,holdingid " &
                                "from lib_i" & FirstName(searchType) & " it, " &
                                    "lib_p" & FirstName(searchType) & " pt join (" & strFacet & ") facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on h.bibid = pt.bibid " &
                                    "where it.indexid=pt.indexid and lower(phrasedisplay) like lower(:Keyword) " & If(searchLocID = "0", "", "and h.locationid=:Location") & ")group by indexid) indx, " &
                            "lib_i" & FirstName(searchType) & " it where indx.indexid=it.indexid " &
                        "order by lpad(it.numbersort, 10), it.phrasesort)) " &
                        "where numrow<=:RowStop and numrow>=:RowStart "

                    strTotal = "select count(distinct it.indexid) from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & strFacet & ") facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on pt.bibid=h.bibid " &
                        "where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and h.locationid=:Location")

                    strFacet1 = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & strFacet & ") facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on pt.bibid=h.bibid " &
                        "where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and h.locationid=:Location")
                End If
            ' Import browse over records whose checkinid is set. Index entries are numbered in
            ' numbersort order first, then joined back to postings and filter rows. A page can
            ' therefore hold several rows per index entry, and jmarcid is returned as bibid.
            Case BelsaVik.SearchFrom.b_import
                If strFacet = "" Then
                    strSearch = "select b.indexid, b.phrasedisplay keyword,rownum numrow,c.jmarcid as bibid " &
                        "from(select a.*,rownum numrow " &
                        "from(select ij.indexid,ij.phrasedisplay, ij.phrasesort " &
                        "from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj where pj.jmarcid in(select lib_srljmarcindex.jmarcid from lib_srljmarcindex where checkinid is not null)and ij.indexid = pj.indexid and lower(phrasesort) like lower(:Keyword)" &
                        "order by lpad(ij.numbersort, 10))" &
                        "a) b , " &
                        "lib_p" & FirstName(searchType) & " c, " &
                        "lib_srljfilter d " &
                        "where numrow<=:RowStop and numrow>=:RowStart " & If(searchLocID = "0", "", " and d.locationid=:Location") & " and b.indexid = c.indexid and c.jmarcid = d.jmarcid " &
                        "order by numrow"
                    ' Counts distinct index entries among checked-in records, with the same key
                    ' and location test on phrasesort.
                    strTotal = "select count(distinct ij.indexid) " &
                        "from lib_i" & FirstName(searchType) & " ij, " &
                            "lib_p" & FirstName(searchType) & " pj, " &
                            "lib_srljmarcindex c, " &
                            "lib_srljfilter d " &
                        "where lower(ij.phrasesort) like lower(:Keyword) and ij.indexid = pj.indexid " &
                            "and pj.jmarcid = c.jmarcid and c.jmarcid = d.jmarcid " &
                            If(searchLocID = "0", "", " and d.locationid=:Location") & " and c.checkinid Is Not null"

                    strFacet1 = "select distinct pj.jmarcid from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                        "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.locationid=:Location")
                Else
                    ' The page query is the same as the plain branch. The facet selection only
                    ' reaches strFacet1 here.
                    strSearch = "select b.indexid, b.phrasedisplay keyword,rownum numrow,c.jmarcid as bibid " &
                        "from(select a.*,rownum numrow " &
                        "from(select ij.indexid,ij.phrasedisplay, ij.phrasesort " &
                        "from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj where pj.jmarcid in(select lib_srljmarcindex.jmarcid from lib_srljmarcindex where checkinid is not null)and ij.indexid = pj.indexid and lower(phrasesort) like lower(:Keyword)" &
                        "order by lpad(ij.numbersort, 10))" &
                        "a) b , " &
                        "lib_p" & FirstName(searchType) & " c, " &
                        "lib_srljfilter d " &
                        "where numrow<=:RowStop and numrow>=:RowStart " & If(searchLocID = "0", "", " and d.locationid=:Location") & " and b.indexid = c.indexid and c.jmarcid = d.jmarcid " &
                        "order by numrow"

                    strFacet1 = "select distinct pj.jmarcid from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj join (" & strFacet & ") facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                        "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.jmarcid=:Location")
                End If
            ' Same shape as b_import but fixed to the title tables, and it keeps records whose
            ' checkinid is null.
            Case BelsaVik.SearchFrom.a_import
                If strFacet = "" Then
                    strSearch = "select b.indexid, b.phrasedisplay keyword,rownum numrow,c.jmarcid as bibid " &
                        "from(select a.*,rownum numrow " &
                        "from(select ij.indexid,ij.phrasedisplay, ij.phrasesort " &
                        "from lib_ijtitle ij, lib_pjtitle pj where pj.jmarcid in(select lib_srljmarcindex.jmarcid from lib_srljmarcindex where checkinid is null)and ij.indexid = pj.indexid and lower(phrasesort) like lower(:Keyword)" &
                        "order by lpad(ij.numbersort, 10))" &
                        "a) b , " &
                        "lib_pjtitle c, " &
                        "lib_srljfilter d " &
                        "where numrow<=:RowStop and numrow>=:RowStart " & If(searchLocID = "0", "", " and d.locationid=:Location") & " and b.indexid = c.indexid and c.jmarcid = d.jmarcid " &
                        "order by numrow"
                    strTotal = "select count(distinct ij.indexid) " &
                        "from lib_ijtitle ij, " &
                            "lib_pjtitle pj, " &
                            "lib_srljmarcindex c, " &
                            "lib_srljfilter d " &
                        "where lower(ij.phrasesort) like lower(:Keyword) and ij.indexid = pj.indexid " &
                            "and pj.jmarcid = c.jmarcid and c.jmarcid = d.jmarcid " &
                            If(searchLocID = "0", "", " and d.locationid=:Location") & " and c.checkinid is null"
                    strFacet1 = "select distinct pj.jmarcid from lib_ijtitle ij, lib_pjtitle pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                        "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.locationid=:Location")
                Else
                    strFacet1 = "select distinct pj.jmarcid from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj join (" & strFacet & ") facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                        "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.jmarcid=:Location")
                End If

            ' Matches the key against the record ID (jmarcid) instead of a phrase. The title comes
            ' from the joined title index, and only checked-in records are kept.
            Case BelsaVik.SearchFrom.n_journal_title
                If strFacet = "" Then
                    strSearch = "select a.* from(select rownum numrow, pj.jmarcid keyword,c.jmarcid as bibid,ij.phrasedisplay title from lib_pjtitle pj, lib_ijtitle ij,lib_srljmarcindex c,lib_srljfilter d where lower(c.jmarcid) like lower (:Keyword) and ij.indexid = pj.indexid and pj.jmarcid =c.jmarcid and c.jmarcid=d.jmarcid and c.checkinid is not null " &
                                     If(searchLocID = "0", "", " and d.locationid=:Location") & " order by lower(c.jmarcid))a where numrow <=:rowstop and numrow >=:rowstart"
                    strTotal = "select count(*)from lib_ijtitle a,lib_pjtitle b,lib_srljmarcindex c, lib_srljfilter d where lower(c.jmarcid) Like lower(:Keyword) and a.indexid   = b.indexid and b.jmarcid   = c.jmarcid and c.jmarcid = d.jmarcid " &
                               If(searchLocID = "0", "", " and d.locationid=:Location") & " and c.checkinid Is Not null"

                    strFacet1 = "select distinct pj.jmarcid from lib_ijtitle ij, lib_pjtitle pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                                "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.locationid=:Location")
                Else
                    strFacet1 = "select distinct pj.jmarcid from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj join (" & strFacet & ") facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                                "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.jmarcid=:Location")
                End If

            ' hit counts distinct checked-in records per index entry. Entries are sorted by padded
            ' numbersort then phrasesort before numbering.
            Case BelsaVik.SearchFrom.n_journal_author, BelsaVik.SearchFrom.n_advance
                If strFacet = "" Then
                    strSearch = "select indexid, phrasedisplay keyword,hit from(select phrasedisplay, hit, ij.indexid, rownum as numrow from(select indexid,count(distinct jmarcid) as hit from(select ij.indexid,pj.jmarcid from lib_i" & FirstName(searchType) & " ij, " &
                        "lib_p" & FirstName(searchType) & " pj, lib_srljfilter jf, lib_srljmarcindex jm " &
                        "where ij.indexid = pj.indexid and jf.jmarcid = pj.jmarcid and (jf.jmarcid   =jm.jmarcid) and jm.checkinid is not null and lower(phrasedisplay) like lower(:Keyword) " &
                        If(searchLocID = "0", "", "and jf.locationid=:Location") & ")group by indexid) indx,lib_i" & FirstName(searchType) & " ij where indx.indexid=ij.indexid order by lpad(ij.numbersort, 10),ij.phrasesort)where numrow<=:rowstop and numrow  >=:rowstart"
                    strTotal = "select count(distinct ij.indexid) from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj, lib_srljmarcindex c, lib_srljfilter d where lower(ij.phrasesort) like lower(:Keyword) and ij.indexid = pj.indexid and pj.jmarcid = c.jmarcid and c.jmarcid = d.jmarcid " & If(searchLocID = "0", "", " and d.locationid=:Location") & " and c.checkinid Is Not null"
                    strFacet1 = "select distinct pj.jmarcid from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                        "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.locationid=:Location")
                Else
                    strFacet1 = "select distinct pj.jmarcid from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj join (" & strFacet & ") facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                        "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.jmarcid=:Location")
                End If

            ' Same as n_journal_title but keeps records whose checkinid is null.
            Case BelsaVik.SearchFrom.new_journal
                If strFacet = "" Then
                    strSearch = "select a.* from(select rownum numrow, pj.jmarcid keyword,c.jmarcid as bibid,ij.phrasedisplay title from lib_pjtitle pj, lib_ijtitle ij,lib_srljmarcindex c,lib_srljfilter d where lower(c.jmarcid) like lower (:Keyword) and ij.indexid = pj.indexid and pj.jmarcid =c.jmarcid and c.jmarcid=d.jmarcid and c.checkinid is null " &
                                      If(searchLocID = "0", "", "and d.locationid=:Location") & " order by lower(c.jmarcid))a where numrow <=:rowstop and numrow >=:rowstart"
                    strTotal = "select count(*)from lib_ijtitle a,lib_pjtitle b,lib_srljmarcindex c, lib_srljfilter d where lower(c.jmarcid) Like lower(:Keyword) and a.indexid   = b.indexid and b.jmarcid   = c.jmarcid and c.jmarcid = d.jmarcid " &
                                If(searchLocID = "0", "", " and d.locationid=:Location") & " and c.checkinid Is null"

                    strFacet1 = "select distinct pj.jmarcid from lib_ijtitle ij, lib_pjtitle pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                                "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.locationid=:Location")
                Else
                    strFacet1 = "select distinct pj.jmarcid from lib_i" & FirstName(searchType) & " ij, lib_p" & FirstName(searchType) & " pj join (" & strFacet & ") facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid " &
                                "where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.jmarcid=:Location")
                End If
            ' Matches the key against bibid in the record info table. The inner rownum<=:RowStop
            ' caps rows before numbering, and the outer mynum>=:RowStart drops earlier rows. A
            ' location also requires controlstatus<>0.
            Case BelsaVik.SearchFrom.newbook
                If strFacet = "" Then
                    strSearch = "select b.bibid, b.bibid keyword, b.title, b.bibstatusid from " &
                        "(select rownum mynum, a.* from (select distinct f.bibid, f.title, f.bibstatusid " &
                        "from lib_bibinfo f left join lib_srlmarcholding i on f.bibid=i.bibid " &
                        "where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) " & If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0") & " " &
                        "order by lower(f.bibid)) a where rownum<=:RowStop) b where mynum>=:RowStart order by keyword "
                    strTotal = "select count(distinct f.bibid) from lib_bibinfo f left join lib_srlmarcholding i on f.bibid=i.bibid " &
                        "where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) " & If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0")
                    strFacet1 = "select distinct f.bibid from lib_bibinfo f left join lib_srlmarcholding i on f.bibid=i.bibid " &
                        "where lower(f.bibid) like lower(:Keyword) " & If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0")
                Else
                    strSearch = "select b.bibid, b.bibid keyword, b.title, b.bibstatusid from " &
                        "(select rownum mynum, a.* from (select distinct f.bibid, f.title, f.bibstatusid " &
                        "from lib_bibinfo f join (" & strFacet & ") facet on f.bibid=facet.bibid left join lib_srlmarcholding i on f.bibid=i.bibid " &
                        "where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) " & If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0") &
                        " order by lower(f.bibid)) a where rownum<=:RowStop) b where mynum>=:RowStart order by keyword "

                    ' Counts distinct bibids under the same facet join and filters as the page
                    ' query above.
                    strTotal = "select count(distinct f.bibid) from lib_bibinfo f join (" & strFacet & ") facet on f.bibid=facet.bibid left join lib_srlmarcholding i on f.bibid=i.bibid " &
                    "where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) " & If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0")


                    strFacet1 = "select distinct f.bibid from lib_bibinfo f join (" & strFacet & ") facet on f.bibid=facet.bibid left join lib_srlmarcholding i on f.bibid=i.bibid " &
                        "where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) " & If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0")

                End If
            ' A type with no branch here gets a fresh ListSQL whose strings and parameter lists
            ' are not set.
            Case Else
                Return New FrmMainJindxSearch.ListSQL
        End Select

        ' The key is wrapped as %key% for a contains-style LIKE. Row bounds come from the page:
        ' page 3 with size 20 gives RowStop 60 and RowStart 41. All values are sent as Varchar2.
        Dim listSearchParam As New List(Of BelsaVik.Database.SQLParam)
        listSearchParam.Add(New BelsaVik.Database.SQLParam(":Keyword", "%" & searchKey & "%", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If searchLocID <> "0" Then listSearchParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        listSearchParam.Add(New BelsaVik.Database.SQLParam(":RowStop", (pageNo * pageSize).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        listSearchParam.Add(New BelsaVik.Database.SQLParam(":RowStart", ((pageNo - 1) * pageSize + 1).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

        ' The count has no paging placeholders, so only the key and the optional location are
        ' bound.
        Dim listTotalParam As New List(Of BelsaVik.Database.SQLParam)
        listTotalParam.Add(New BelsaVik.Database.SQLParam(":Keyword", "%" & searchKey & "%", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If searchLocID <> "0" Then listTotalParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

        ' The facet query binds the same key and location as the count, so facets describe the
        ' same match set.
        Dim listFacetParam As New List(Of BelsaVik.Database.SQLParam)
        listFacetParam.Add(New BelsaVik.Database.SQLParam(":Keyword", "%" & searchKey & "%", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If searchLocID <> "0" Then listFacetParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

        Return New FrmMainJindxSearch.ListSQL With {
            .Search = strSearch,
            .Total = strTotal,
            .Facet = strFacet1,
            .SearchParam = listSearchParam,
            .TotalParam = listTotalParam,
            .FacetParam = listFacetParam
        }
    End Function

    ''' <summary>
    ''' Browses phrases in sort order around the key instead of matching it. A pageNo of 1 or more
    ''' reads entries at or after the key, ascending; 0 or below reads entries before it,
    ''' descending, so numrow 1 is the nearest preceding entry. Bounds use Math.Abs(pageNo), so -2
    ''' and 2 both cover rows 21 to 40 for a size of 20. pageNo 0 gives bounds -19 to 0, which no
    ''' rownum meets.
    ''' </summary>
    Private Sub bindingAlpha(ByVal pageNo As Integer, ByVal pageSize As Integer)
        Dim searchType = searchPart.searchType
        Dim searchLocID = searchPart.searchLocID
        Dim searchKey = searchPart.searchKey.Replace("'", "''")    'แก้ไขอักขระ ' in sql
        searchKey = Regex.Replace(searchKey, "^(a|(an)|(the))\s", "", RegexOptions.IgnoreCase)
        ' Unlike the keyword path, commas are stripped here as well as spaces and periods.
        searchKey = searchKey.Trim(" "c, "."c, ","c)
        ' Both are reset, so a type with an empty branch below returns an empty list without
        ' touching the database.
        searchResult = New List(Of FrmMainJindxSearch.SearchResult)
        strSQL = ""

        Select Case searchType
            Case BelsaVik.SearchFrom.a_alpha, BelsaVik.SearchFrom.a_browse_alpha
                ' The table suffix is what FirstName returns for the type, with "_alpha" and
                ' "_browse" removed, so both browse variants read the same tables.
                Dim searchFrom = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "")

                If pageNo >= 1 Then '------------ หน้าถัดไป
                    ' The column side is lpad(numbersort,10)||phrasesort. The key side pads a
                    ' leading number (first digit 1–9) to width 10 and appends the rest, so
                    ' numbers compare by value: "9" padded sorts before "12" padded. The
                    ' comparison uses the Thai dictionary collation. The key is bound twice, as
                    ' Keyword1 and Keyword2, because it appears twice in the SQL.
                    strSQL = "select phrasedisplay keyword,bibid, hit, hhit, indexid " &
                        "from (select phrasedisplay, bibid, hit, hhit, indexid, rownum numrow " &
                        "from (select phrasedisplay, bibid, hit,hhit, iT.indexid " &
                        "from (select indexid, bibid, count(distinct bibid) hit,count(distinct holdingID) hhit " &
                        "from (select  iT.indexid, pT.bibid,h.holdingID " &
                            "from lib_i" & searchFrom & " iT, " &
                                 "lib_p" & searchFrom & " pT, " &
                                 "lib_srlmarcholding h " &
                            "where iT.indexid = pT.indexid " &
                            "and nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') >= nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " &
                            If(searchLocID = "0", "", "and h.locationid= :Location") &
                            " and iT.indexid = pT.indexid " &
                                "and pT.bibid = H.bibid " &
                                "and substr(leader,6,1) <> 'd') group by indexid,bibid) indx, " &
                            "lib_i" & searchFrom & " iT " &
                            "where indx.indexid = iT.indexid " &
                            "order by lpad(iT.numbersort, 10), iT.phrasesort))" &
                        "where (numrow >= :RowStart) and (numrow <= :RowStop) "
                Else
                    ' Mirror of the forward query: a strict < test and descending order, so the
                    ' page runs backward from the key and its rows come out in descending order.
                    strSQL = "select phrasedisplay keyword,bibid, hit, hhit, indexid " &
                        "from (select phrasedisplay, bibid, hit, hhit, indexid, rownum numrow " &
                        "from (select phrasedisplay, bibid, hit,hhit, iT.indexid " &
                        "from (select indexid, bibid, count(distinct bibid) hit,count(distinct holdingID) hhit " &
                        "from (select iT.indexid, pT.bibid,h.holdingID " &
                            "from lib_i" & searchFrom & " iT, " &
                                "lib_p" & searchFrom & " pT, " &
                                "lib_srlmarcholding h  " &
                            "where iT.indexid = pT.indexid " &
                                "and nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') < nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " &
                            If(searchLocID = "0", "", "and h.locationid= :Location") &
                            " and iT.indexid = pT.indexid " &
                            "and pT.bibid = H.bibid " &
                            "and substr(leader,6,1) <> 'd') group by indexid,bibid) indx, " &
                            "lib_i" & searchFrom & " iT " &
                            "where indx.indexid = iT.indexid " &
                            "order by lpad(iT.numbersort, 10) desc, iT.phrasesort desc)) " &
                        "where (numrow >= :RowStart) and (numrow <= :RowStop) "
                End If
            ' Also strips "_import" to reach the table suffix. Only records whose checkinid is set
            ' count, and the optional location is tested on the filter table. The USE_MERGE hint
            ' asks Oracle for a sort-merge join of PT and IT. jmarcid is aliased as bibid, so
            ' results fill bibid.
            Case BelsaVik.SearchFrom.a_import_alpha, BelsaVik.SearchFrom.a_import_browse_alpha
                Dim searchFrom = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "").Replace("_import", "")

                If pageNo >= 1 Then '------------ หน้าถัดไป
                    strSQL = "select phrasedisplay keyword,jmarcid bibid ,indexid from(select phrasedisplay,jmarcid,indexid,rownum numrow from(select phrasedisplay,jmarcid,IT.indexid from(select indexid, jmarcid from(select/*+ USE_MERGE(PT,IT) */IT.indexid,PT.jmarcid from lib_srljfilter jF,lib_i" & searchFrom & " IT, lib_p" & searchFrom & " PT Left Join lib_srljmarcindex i On PT.jmarcid = i.jmarcid where IT.indexid = PT.indexid And i.jmarcid = jf.jmarcid And i.checkinid is not null And nlssort(lpad(IT.numbersort,10)||IT.phrasesort,'nls_sort=''THAI_DICTIONARY''') >= nlssort(lpad(lower(trim(regexp_substr(:Keyword1,'^([1-9][0-9]*)'))),10)|| lower(trim(regexp_replace(:Keyword2,'^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''')" & If(searchLocID = "0", "", "and jF.locationid=:Location") & ")) indx,lib_i" & searchFrom & " IT where indx.indexid = IT.indexid order by lpad(IT.numbersort, 10),iT.phrasesort))where(numrow >= : RowStart)And (numrow <= :RowStop) "
                Else
                    strSQL = "select phrasedisplay keyword,jmarcid bibid ,indexid from(select phrasedisplay,jmarcid,indexid,rownum numrow from(select phrasedisplay,jmarcid,IT.indexid from(select indexid, jmarcid from(select/*+ USE_MERGE(PT,IT) */IT.indexid,PT.jmarcid from lib_srljfilter jF,lib_i" & searchFrom & " IT, lib_p" & searchFrom & " PT Left Join lib_srljmarcindex i On PT.jmarcid = i.jmarcid where IT.indexid = PT.indexid And i.jmarcid = jf.jmarcid And i.checkinid is not null And nlssort(lpad(IT.numbersort,10)||IT.phrasesort,'nls_sort=''THAI_DICTIONARY''') < nlssort(lpad(lower(trim(regexp_substr(:Keyword1,'^([1-9][0-9]*)'))),10)|| lower(trim(regexp_replace(:Keyword2,'^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''')" & If(searchLocID = "0", "", "and jF.locationid=:Location") & ")) indx,lib_i" & searchFrom & " IT where indx.indexid = IT.indexid order by lpad(IT.numbersort, 10) desc,iT.phrasesort desc))where(numrow >= : RowStart)And (numrow <= :RowStop) "
                End If
            ' Same sort-key comparison as the other phrase branches. Here hit is the number of
            ' distinct checked-in records per index entry, and there is no holding count.
            Case BelsaVik.SearchFrom.b_alpha, BelsaVik.SearchFrom.s_alpha, BelsaVik.SearchFrom.b_import_alpha, BelsaVik.SearchFrom.s_import_alpha
                Dim searchFrom = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "").Replace("_import", "")

                If pageNo >= 1 Then '------------ หน้าถัดไป
                    strSQL = "select phrasedisplay keyword, hit, indexid from (select phrasedisplay, hit, indexid, rownum numrow from (select phrasedisplay, hit, iT.indexid " &
                        "from (select indexid, count(distinct jmarcid) hit from (select /*+ USE_MERGE(PT,IT) */ iT.indexid, pT.jmarcid " &
                            "from lib_srljfilter jF,lib_i" & searchFrom & " iT, " &
                                 "lib_p" & searchFrom & " pT " &
                                 "left join lib_srljmarcindex i on pT.jmarcid = i.jmarcid " &
                                "where iT.indexid = pT.indexid  " &
                                    "and i.jmarcid = jf.jmarcid And i.checkinid is not null " &
                                    "and nlssort(lpad(IT.numbersort,10)||IT.phrasesort,'nls_sort=''THAI_DICTIONARY''') >= nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " &
                                    If(searchLocID = "0", "", "and i.locationid=:Location") &
                            ") group by indexid) indx, " &
                            "lib_i" & searchFrom & " iT " &
                            "where indx.indexid = iT.indexid order by lpad(iT.numbersort, 10), iT.phrasesort)) " &
                        "where (numrow >= :RowStart) and (numrow <= :RowStop)"
                Else
                    strSQL = "select phrasedisplay keyword, hit, indexid from (select phrasedisplay, hit, indexid, rownum numrow from (select phrasedisplay, hit, iT.indexid " &
                        "from (select indexid, count(distinct jmarcid) hit from (select /*+ USE_MERGE(PT,IT) */ iT.indexid, pT.jmarcid " &
                            "from lib_srljfilter jF,lib_i" & searchFrom & " iT, " &
                                "lib_p" & searchFrom & " pT " &
                                "left join lib_srljmarcindex i on pT.jmarcid = i.jmarcid " &
                                "where iT.indexid = pT.indexid  " &
                                "and i.jmarcid = jf.jmarcid And i.checkinid is not null " &
                                "and nlssort(lpad(IT.numbersort,10)||IT.phrasesort,'nls_sort=''THAI_DICTIONARY''') < nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " &
                            If(searchLocID = "0", "", "and i.locationid=:Location") &
                            ") group by indexid) indx, " &
                            "lib_i" & searchFrom & " iT " &
                            "where indx.indexid = iT.indexid order by lpad(iT.numbersort, 10) desc, iT.phrasesort desc)) " &
                        "where (numrow >= :RowStart) and (numrow <= :RowStop)"
                End If
            ' Compares upper(isbnissn) with the key as bound, since the key is not uppercased in
            ' this class. Pages are cut with rownum<=RowStop inside and mynum>=RowStart outside,
            ' and each ISBN row is joined to its record title.
            Case BelsaVik.SearchFrom.sug_isbn
                If pageNo >= 1 Then '------------ หน้าถัดไป
                    strSQL = "select b.bibid, b.isbnissn keyword, f.title " &
                        "from (select rownum mynum, a.* " &
                        "from (select isbn.bibid, isbn.isbnissn " &
                        "from lib_bibisbn isbn left join lib_srlmarcholding i on isbn.bibid = i.bibid " &
                        "where substr(leader,6,1) <>'d' and (nlssort(upper(isbnissn)) >= nlssort(:Keyword)) " &
                        If(searchLocID = "0", "", "and i.locationid=:Location and i.controlstatus<>0") &
                        " order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')" &
                        ") a where rownum <= :RowStop ) b, lib_bibinfo f where (mynum >= :RowStart) and b.bibid = f.bibid"
                Else
                    ' The backward ISBN page is read in descending order, then sorted ascending
                    ' again at the end. Unlike the phrase branches, it is returned in natural
                    ' order.
                    strSQL = "select b.bibid, b.isbnissn keyword, f.title " &
                        "from (select rownum mynum, a.* " &
                        "from (select isbn.bibid, isbn.isbnissn " &
                        "from lib_bibisbn isbn left join lib_srlmarcholding i on isbn.bibid = i.bibid " &
                        "where substr(leader,6,1) <>'d' and  (nlssort(upper(isbnissn)) < nlssort(:Keyword)) " &
                        If(searchLocID = "0", "", "and i.locationid=:Location and i.controlstatus<>0") &
                        " order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''') desc" &
                        ") a where rownum <= :RowStop ) b, lib_bibinfo f where mynum >= :RowStart and b.bibid = f.bibid " &
                        "order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')"
                End If
            ' These types build no SQL, so strSQL stays "" and the result is an empty list. Search
            ' sends b_import, n_journal_author and n_advance to the keyword path, so they reach
            ' this method only if called from elsewhere.
            Case BelsaVik.SearchFrom.sug_publisher

            Case BelsaVik.SearchFrom.sug_subject

            Case BelsaVik.SearchFrom.b_import

            Case BelsaVik.SearchFrom.n_journal_author

            Case BelsaVik.SearchFrom.n_advance

        End Select

        ' The parameter set must mirror the placeholders chosen above. Phrase browsing uses
        ' Keyword1/Keyword2 with the raw key; every other type uses :Keyword.
        Dim listParam As New List(Of BelsaVik.Database.SQLParam)
        Select Case searchType
            Case BelsaVik.SearchFrom.a_alpha, BelsaVik.SearchFrom.a_browse_alpha,
                 BelsaVik.SearchFrom.b_import,
                 BelsaVik.SearchFrom.a_import_alpha, BelsaVik.SearchFrom.b_alpha,
                 BelsaVik.SearchFrom.s_alpha, BelsaVik.SearchFrom.a_import_browse_alpha,
                 BelsaVik.SearchFrom.b_import_alpha, BelsaVik.SearchFrom.s_import_alpha
                listParam.Add(New BelsaVik.Database.SQLParam(":Keyword1", searchKey, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                listParam.Add(New BelsaVik.Database.SQLParam(":Keyword2", searchKey, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                If searchLocID <> "0" Then listParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                ' RowStart = pageSize*|pageNo| - (pageSize-1). Size 20, page 3 gives 41, and
                ' RowStop gives 60, counted from the key in the chosen direction.
                listParam.Add(New BelsaVik.Database.SQLParam(":RowStart", (pageSize * Math.Abs(pageNo) - (pageSize - 1)).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                listParam.Add(New BelsaVik.Database.SQLParam(":RowStop", (Math.Abs(pageNo) * pageSize).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            Case Else
                ' The key is bound without % wildcards, because these queries compare by sort
                ' order instead of LIKE.
                listParam.Add(New BelsaVik.Database.SQLParam(":Keyword", searchKey, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                If searchLocID <> "0" Then listParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                listParam.Add(New BelsaVik.Database.SQLParam(":RowStop", (pageSize * Math.Abs(pageNo)).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                listParam.Add(New BelsaVik.Database.SQLParam(":RowStart", (pageSize * Math.Abs(pageNo) - (pageSize - 1)).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        End Select

        ' Runs only when a branch built SQL. Otherwise the empty list set at the start stands.
        If strSQL <> "" Then '----------- หน้าถัดไป
            Dim dbExec As New BelsaVik.Database.DbExecute
            Dim dtb As DataTable = dbExec.GetRows(strSQL, listParam.ToArray)
            If dbExec.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 6, "1") & vbNewLine & dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            searchResult = New List(Of FrmMainJindxSearch.SearchResult)
            ' Same column-tolerant mapping as the keyword path. None of these queries selects a
            ' jmarcid column, so that property stays "" even where jmarcid is returned under the
            ' bibid alias.
            searchResult = (From r As DataRow In dtb
                Select New FrmMainJindxSearch.SearchResult With {
                    .indexid = If(dtb.Columns.Contains("indexid"), r.Item("indexid").ToString, ""),
                    .likeKeyword = If(dtb.Columns.Contains("keyword"), r.Item("keyword").ToString, ""),
                    .hit = If(dtb.Columns.Contains("hit"), r.Item("hit").ToString, ""),
                    .hhit = If(dtb.Columns.Contains("hhit"), r.Item("hhit").ToString, ""),
                    .bibid = If(dtb.Columns.Contains("bibid"), r.Item("bibid").ToString, ""),
                    .jmarcid = If(dtb.Columns.Contains("jmarcid"), r.Item("jmarcid").ToString, ""),
                    .title = If(dtb.Columns.Contains("title"), r.Item("title").ToString, ""),
                    .itemid = If(dtb.Columns.Contains("itemid"), r.Item("itemid").ToString, ""),
                    .bibstatusid = If(dtb.Columns.Contains("bibstatusid"), r.Item("bibstatusid").ToString, "")
            }).ToList
        End If
    End Sub

    ''' <summary>
    ''' Value type holding the key, type and location ID. AddCommand replaces it as a whole, and the
    ''' builders read its three fields at the start of each search.
    ''' </summary>
    Public Structure CommandPart
        Public Property searchKey As String
        Public Property searchType As BelsaVik.SearchFrom
        Public Property searchLocID As String
    End Structure
End Class
