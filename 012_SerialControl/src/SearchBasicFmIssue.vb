' Builds and runs Oracle search queries for a serials issue search screen. It turns one search
' command and any chosen facet filters into one page of result rows. A caller sets the command
' with AddCommand, may add facets with AddFacet, and then calls Search with a page number.
' Keyword-style search types go through bindingKeyword, which returns search, count and facet
' statements with separate parameter lists; Search runs the first two and hands the set to
' SearchFacetFmIssue. All other types go through bindingAlpha, which builds one alphabetical
' browse statement and runs it itself. Facet completion is re-raised to callers as
' facetLoadCompleted.
Imports System.Text.RegularExpressions
Imports BelsaVik
Imports BelsaVik.SearchFrom
Imports BelsaVik.Database

Public Class SearchBasicFmIssue

    Private Const formID As Integer = 16
    ''' <summary>
    ''' Holds the browse statement built by bindingAlpha. It is reset to empty on each call, so a
    ''' search type with no branch that builds a statement reaches the final guard with nothing to
    ''' run.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Lookup that bindingKeyword uses to turn a Location facet's display name into the LocationID
    ''' placed in the facet subquery. The list is kept by reference, so later changes the caller
    ''' makes to it are seen here.
    ''' </summary>
    Private listLocation As List(Of FrmSearchfromIssue.Locations)
    ''' <summary>
    ''' Lookup that bindingKeyword uses to turn a Language facet's display name into the LangCode
    ''' compared with lib_srljfilter.lang. Like listLocation, it is held by reference rather than
    ''' copied.
    ''' </summary>
    Private listLanguage As List(Of FrmSearchfromIssue.Languages)
    ''' <summary>
    ''' Created once in the constructor. Its existFacet collection holds the facet selections that
    ''' bindingKeyword turns into intersect subqueries, and its Search method receives the statement
    ''' set after each keyword search.
    ''' </summary>
    Private searchFacet As SearchFacetFmIssue

    ''' <summary>
    ''' Lets callers subscribe here instead of reaching into searchFacet; the constructor forwards
    ''' the facet dictionary unchanged.
    ''' </summary>
    Public Event facetLoadCompleted(facet As Dictionary(Of SearchFacetFmIssue.FacetType, List(Of String)))
    ''' <summary>
    ''' Page size used for both row-range bounds. With perpage 20, keyword page 3 covers rows 41 to
    ''' 60.
    ''' </summary>
    Public Property perpage As Integer
    ''' <summary>
    ''' Number of distinct matches from the count statement. Only keyword-style searches set it; the
    ''' browse path through bindingAlpha leaves the previous value in place.
    ''' </summary>
    Public Property totalRecord As Integer
    ''' <summary>
    ''' Replaced by a new list on every Search call, so a failed or early-returning search leaves it
    ''' empty rather than holding the previous rows.
    ''' </summary>
    Public Property searchResult As List(Of FrmSearchfromIssue.SearchResult)
    ''' <summary>
    ''' Read by both query builders. CommandPart is a structure, so reading this property returns a
    ''' copy; set the command through AddCommand or by assigning a whole new value.
    ''' </summary>
    Public Property searchPart As CommandPart

    ''' <summary>
    ''' Stores the lookup lists and page size, then wires the facet event. It must complete before
    ''' AddFacet or Search, because both read searchFacet.
    ''' </summary>
    Public Sub New(listLocation As List(Of FrmSearchfromIssue.Locations), listLanguage As List(Of FrmSearchfromIssue.Languages), perpage As Integer)
        Me.listLocation = listLocation
        Me.listLanguage = listLanguage
        Me.perpage = perpage
        searchFacet = New SearchFacetFmIssue
        ' The lambda captures this instance, so every facetCompleted raised by searchFacet
        ' surfaces as facetLoadCompleted with the same dictionary.
        AddHandler searchFacet.facetCompleted, Sub(value)
                                                   RaiseEvent facetLoadCompleted(value)
                                               End Sub
    End Sub

    ''' <summary>
    ''' One search request. searchLocID "0" means no location filter: every statement builder leaves
    ''' out the location fragment for that value, and every parameter list leaves out :Location.
    ''' </summary>
    Public Structure CommandPart
        Public Property searchKey As String
        Public Property searchType As BelsaVik.SearchFrom
        Public Property searchLocID As String
    End Structure

    ''' <summary>
    ''' Replaces the whole command at once. It must run before Search, because both builders pass
    ''' searchKey to Regex.Replace, which throws on Nothing.
    ''' </summary>
    Public Sub AddCommand(searchKey As String, searchType As BelsaVik.SearchFrom, searchLocID As String)
        searchPart = New CommandPart With {.searchKey = searchKey, .searchType = searchType, .searchLocID = searchLocID}
    End Sub

    ''' <summary>
    ''' Adds one facet selection and returns True. If that exact key-and-value pair is already
    ''' present, it returns False and leaves the collection unchanged.
    ''' </summary>
    Public Function AddFacet(facet As KeyValuePair(Of SearchFacetFmIssue.FacetType, String)) As Boolean
        If Not searchFacet.existFacet.Contains(facet) Then
            searchFacet.existFacet.Add(facet.Key, facet.Value)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs one search page for the current command and fills searchResult, and totalRecord for
    ''' keyword-style types. For those types it also starts facet loading by passing the statement
    ''' set to searchFacet.
    ''' </summary>
    Public Sub Search(pageNo As Integer)
        Dim cmd As New BelsaVik.Database.DbExecute
        ' The listed types get separate count, page and facet statements from bindingKeyword.
        ' Every other type is treated as an alphabetical browse and handled entirely by
        ' bindingAlpha. Types listed here that bindingKeyword has no branch for receive an empty
        ' ListSQL.
        Select Case searchPart.searchType
            Case title_keyword, title_browse, ill_keyword, bibid_keyword, issn_keyword, local_number, client_control_number, issn, issn_browse, title, title_import
                searchResult = New List(Of FrmSearchfromIssue.SearchResult)
                ' qury bundles the search, count and facet SQL strings with their own parameter
                ' lists. The page bounds in SearchParam are already derived from pageNo and
                ' perpage.
                Dim qury = bindingKeyword(pageNo, perpage)

                ' The count runs before the page query so the page query can be skipped when
                ' nothing matches, and so totalRecord is set even when the page is empty.
                totalRecord = cmd.ExecuteScalar(qury.Total, qury.TotalParam.ToArray())
                If cmd.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "2") & vbCrLf & cmd.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' With zero matches, no row query runs and searchResult stays empty, but the facet
                ' step below still runs.
                If totalRecord > 0 Then
                    Dim r = cmd.GetRows(qury.Search, qury.SearchParam.ToArray())
                    If cmd.GetError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 4, "3") & vbCrLf & cmd.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                    searchResult = New List(Of FrmSearchfromIssue.SearchResult)
                    ' Each field is filled only when the statement returned a column of that name,
                    ' otherwise it is an empty string. The branches select different column sets;
                    ' for example, bibid_keyword returns bibid, keyword, title and bibstatusid but
                    ' no hit, so hit comes back empty for it.
                    searchResult = (From p In r
                               Select New FrmSearchfromIssue.SearchResult With {
                                                                                    .indexid = If(r.Columns.Contains("indexid"), p.Item("indexid").ToString, ""),
                                                                                    .likeKeyword = If(r.Columns.Contains("keyword"), p.Item("keyword").ToString, ""),
                                                                                    .hit = If(r.Columns.Contains("hit"), p.Item("hit").ToString, ""),
                                                                                    .hhit = If(r.Columns.Contains("hhit"), p.Item("hhit").ToString, ""),
                                                                                    .bibid = If(r.Columns.Contains("bibid"), p.Item("bibid").ToString, ""),
                                                                                    .title = If(r.Columns.Contains("title"), p.Item("title").ToString, ""),
                                                                                    .jmarcid = If(r.Columns.Contains("jmarcid"), p.Item("jmarcid").ToString, ""),
                                                                                    .itemid = If(r.Columns.Contains("itemid"), p.Item("itemid").ToString, ""),
                                                                                    .bibstatusid = If(r.Columns.Contains("bibstatusid"), p.Item("bibstatusid").ToString, "")
                                                                                }
                                 ).ToList
                End If

                ' Receives the whole statement set, including the facet statement and its keyword
                ' and location parameters, so facet counts follow the same filters as the result
                ' page.
                searchFacet.Search(qury)
            Case Else
                ' bindingAlpha runs its own statement and writes searchResult itself; totalRecord
                ' is not touched on this path.
                bindingAlpha(pageNo, perpage)
        End Select
    End Sub

    ''' <summary>
    ''' Builds the three keyword-search statements and their parameters from searchPart and the
    ''' current facets. First, facets are merged into one intersect expression. Then the search type
    ''' picks the SQL text, and bounds come from pageNo and pageSize. Branches that do not build a
    ''' given statement leave it as an empty string.
    ''' </summary>
    Private Function bindingKeyword(pageNo As Integer, pageSize As Integer) As FrmSearchfromIssue.ListSQL
        'ส่วนของการเตรียม Facet ที่จะใส่เข้าไป
        Dim facetComma = ""
        ' Each selected facet becomes one subquery that returns record IDs. All except Author also
        ' require a lib_srljmarcindex row with a non-null checkinid.
        If searchFacet.existFacet IsNot Nothing AndAlso searchFacet.existFacet.Count > 0 Then
            Dim listRoundFacet As New List(Of String)

            For Each r In searchFacet.existFacet
                Select Case r.Key
                    Case SearchFacetFmIssue.FacetType.Author
                        ' The display value is trimmed and its single quotes are doubled, so
                        ' O'Brien becomes O''Brien inside the SQL literal. The match against
                        ' phrasedisplay is exact, not LIKE.
                        listRoundFacet.Add(String.Format("(select jmarcid from lib_ijauthor, lib_pjauthor where lib_ijauthor.indexid=lib_pjauthor.indexid and lib_ijauthor.phrasedisplay='{0}')", r.Value.Trim.Replace("'", "''")))
                    Case SearchFacetFmIssue.FacetType.Location
                        ' The facet value is matched to LocationName exactly after trimming, and
                        ' the matching entry's LocationID is written into the subquery literal.
                        Dim nLoc = listLocation.FirstOrDefault(Function(o) o.LocationName = r.Value.Trim).LocationID
                        listRoundFacet.Add(String.Format("(select a.jmarcid from lib_srljfilter a, lib_srljmarcindex b where a.jmarcid = b.jmarcid and b.checkinid is not null and a.locationid='{0}')", nLoc))
                    Case SearchFacetFmIssue.FacetType.Subject
                        listRoundFacet.Add(String.Format("(select lib_srljfilter.jmarcid from lib_ijsubject, lib_pjsubject,lib_srljfilter,lib_srljmarcindex where lib_ijsubject.indexid=lib_pjsubject.indexid and lib_ijsubject.phrasedisplay='{0}' and lib_srljfilter.jmarcid = lib_pjsubject.jmarcid and lib_srljfilter.jmarcid = lib_srljmarcindex.jmarcid and lib_srljmarcindex.checkinid is not null )", r.Value.Trim.Replace("'", "''")))
                    Case SearchFacetFmIssue.FacetType.Language
                        ' Same exact-name lookup as Location, but against listLanguage, producing
                        ' the LangCode compared with lib_srljfilter.lang.
                        Dim nLang = listLanguage.FirstOrDefault(Function(o) o.LangName = r.Value.Trim).LangCode
                        listRoundFacet.Add(String.Format("(select lib_srljfilter.jmarcid from lib_srljfilter,lib_srljmarcindex where lib_srljfilter.lang='{0}'  and lib_srljfilter.jmarcid = lib_srljmarcindex.jmarcid and lib_srljmarcindex.checkinid is not null)", nLang))
                    Case SearchFacetFmIssue.FacetType.Pubyear
                        ' Compares the first run of three or more digits in pubbeyear with the
                        ' facet value, so a stored value such as c1998. matches the facet 1998.
                        listRoundFacet.Add("(select lib_srljfilter.jmarcid from lib_srljfilter,lib_srljmarcindex where lib_srljfilter.jmarcid = lib_srljmarcindex.jmarcid and lib_srljmarcindex.checkinid is not null and regexp_substr(lib_srljfilter.pubbeyear, '[0-9]{3,}')='" & r.Value.Trim.Replace("'", "''") & "')")
                End Select
            Next

            ' Joining with intersect keeps only IDs returned by every facet subquery. For example,
            ' an Author facet and a Language facet give "(author subquery) intersect (language
            ' subquery)". The branches below inline this text as a derived table aliased facet.
            facetComma = String.Join(" intersect ", listRoundFacet.ToArray)
        End If

        'ส่วนของ Search Result
        Dim searchType = searchPart.searchType
        Dim searchLocID = searchPart.searchLocID
        Dim searchKey = searchPart.searchKey
        ' Drops one leading a, an or the followed by whitespace, ignoring case, so "The Lancet"
        ' searches for "Lancet". "Theory" is left alone because whitespace must follow the
        ' article.
        searchKey = Regex.Replace(searchKey, "^(a|(an)|(the))\s", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' Trims spaces and periods at both ends after the article is removed; for example, "
        ' Lancet." becomes "Lancet".
        searchKey = searchKey.Trim(" "c, "."c)

        Dim strSearchSQL = ""
        Dim strTotalSQL = ""
        Dim strFacetSQL = ""
        ' The location fragment and the :Location parameter below are both keyed on searchLocID
        ' "0", so they appear or disappear together. A new branch must keep that pairing, or the
        ' bind list will not match the statement.
        Select Case searchType
            Case SearchFrom.title_keyword
                If facetComma = "" Then
                    ' rownum is given in an inner query after ordering and filtered one level out.
                    ' Oracle numbers rows before ORDER BY at the same level, so a rownum >= test
                    ' there would fail past row 1. hit counts distinct bibid and hhit counts
                    ' distinct holdingid per index entry. Holdings whose leader has 'd' in the
                    ' sixth character, the MARC record-status position, are left out.
                    strSearchSQL = String.Format("select indexid, phrasedisplay keyword, hit, hhit from(select phrasedisplay,  hit,it.indexid,rownum as numrow,hhit from(select indexid,  count(distinct bibid) as hit, count(distinct holdingid) as hhit from(select it.indexid, pt.bibid, holdingid from lib_i{0} it, lib_p{0} pt, lib_srlmarcholding h where it.indexid = pt.indexid and h.bibid = pt.bibid and substr(leader,6,1) <> 'd' and lower(phrasedisplay) like lower(:Keyword) {1}) group by indexid) indx, lib_i{0} it where indx.indexid=it.indexid order by lpad(it.numbersort, 10), it.phrasesort) where numrow<=:RowStop and numrow>=:RowStart ",
                                FirstName(searchType),
                                If(searchLocID = "0", "", "and h.locationid=:Location"))
                    ' Counts distinct index entries, the same unit as one search row, so
                    ' totalRecord and the page row numbers measure the same thing.
                    strTotalSQL = String.Format("select count(distinct lib_p{0}.indexid) from lib_i{0}, lib_p{0}, lib_srlmarcholding where lib_i{0}.indexid = lib_p{0}.indexid and lib_p{0}.bibid = lib_srlmarcholding.bibid and substr(leader,6,1) <> 'd' and lower(phrasesort) like lower(:Keyword) {1}",
                                FirstName(searchType),
                                If(searchLocID = "0", "", "and lib_srlmarcholding.locationid=:Location")
                    )
                    ' Facet side returns distinct bibids matching the keyword column. Without a
                    ' location, the left join keeps bibids that have no holding row.
                    strFacetSQL = String.Format("select distinct pt.bibid from lib_i{0} it, lib_p{0} pt left join lib_srlmarcholding h on pt.bibid=h.bibid where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) {1}", FirstName(searchType), If(searchLocID = "0", "", "and h.locationid=:Location"))
                Else
                    ' Same result shape as the branch above, but the facet derived table is joined
                    ' on bibid, so only records passing every facet contribute to hit and hhit.
                    strSearchSQL = String.Format("select indexid, phrasedisplay keyword, hit, hhit from (select phrasedisplay,  hit,indexid,rownum as numrow,hhit from (select phrasedisplay, hit,hhit, it.indexid from (select indexid, count(distinct bibid) as hit,count(distinct holdingid) as hhit from (select it.indexid, pt.bibid,holdingid from lib_i{0} it, lib_p{0} pt join ({2}) facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on h.bibid = pt.bibid where it.indexid=pt.indexid and lower(phrasedisplay) like lower(:Keyword) {1})group by indexid) indx, lib_i{0} it where indx.indexid=it.indexid order by lpad(it.numbersort, 10), it.phrasesort)) where numrow<=:RowStop and numrow>=:RowStart ",
                                FirstName(searchType),
                                If(searchLocID = "0", "", "and h.locationid=:Location"),
                                facetComma)
                    strTotalSQL = String.Format("select count(distinct it.indexid) from lib_i{0} it, lib_p{0} pt join ({2}) facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on pt.bibid=h.bibid where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) {1}",
                                FirstName(searchType),
                                If(searchLocID = "0", "", "and h.locationid=:Location"),
                                facetComma
                                )

                    strFacetSQL = String.Format("select distinct pt.bibid from lib_i{0} it, lib_p{0} pt join ({1}) facet on pt.bibid=facet.bibid left join lib_srlmarcholding h on pt.bibid=h.bibid where it.indexid=pt.indexid and lower(it.keyword) like lower(:Keyword) {2}", FirstName(searchType), facetComma, If(searchLocID = "0", "", "and h.locationid=:Location"))
                End If

            ' Limits results to records whose lib_srljmarcindex.checkinid is not null. Paging is
            ' applied to index rows first, and each paged row is then expanded to one output row
            ' per linked jmarcid, returned under the alias bibid.
            Case SearchFrom.ill_keyword
                If facetComma = "" Then
                    strSearchSQL = String.Format("select b.indexid, b.phrasedisplay keyword,rownum numrow,c.jmarcid as bibid from(select a.*,rownum numrow from(select ij.indexid,ij.phrasedisplay, ij.phrasesort from lib_i{0} ij, lib_p{0} pj where pj.jmarcid in(select lib_srljmarcindex.jmarcid from lib_srljmarcindex where checkinid is not null)and ij.indexid = pj.indexid and lower(phrasesort) like lower(:Keyword)order by lpad(ij.numbersort, 10))a) b , lib_p{0} c, lib_srljfilter d where numrow<=:RowStop and numrow>=:RowStart {1} and b.indexid = c.indexid and c.jmarcid = d.jmarcid order by numrow",
                                FirstName(searchType),
                                If(searchLocID = "0", "", " and d.locationid=:Location"))
                    ' Counts distinct index entries over checked-in records, with the location
                    ' checked on lib_srljfilter.
                    strTotalSQL = String.Format("select count(distinct ij.indexid) from lib_i{0} ij, lib_p{0} pj, lib_srljmarcindex c, lib_srljfilter d where lower(ij.phrasesort) like lower(:Keyword) and ij.indexid = pj.indexid and pj.jmarcid = c.jmarcid and c.jmarcid = d.jmarcid {1} and c.checkinid Is Not null",
                                FirstName(searchType),
                                If(searchLocID = "0", "", " and d.locationid=:Location"))
                    strFacetSQL = String.Format("select distinct pj.jmarcid from lib_i{0} ij, lib_p{0} pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) {1}", FirstName(searchType), If(searchLocID = "0", "", "and j.locationid=:Location"))
                Else
                    ' The search statement is the same text as the branch without facets; only the
                    ' facet statement carries the intersect join.
                    strSearchSQL = String.Format("select b.indexid, b.phrasedisplay keyword,rownum numrow,c.jmarcid as bibid from(select a.*,rownum numrow from(select ij.indexid,ij.phrasedisplay, ij.phrasesort from lib_i{0} ij, lib_p{0} pj where pj.jmarcid in(select lib_srljmarcindex.jmarcid from lib_srljmarcindex where checkinid is not null)and ij.indexid = pj.indexid and lower(phrasesort) like lower(:Keyword)order by lpad(ij.numbersort, 10))a) b , lib_p{0} c, lib_srljfilter d where numrow<=:RowStop and numrow>=:RowStart {1} and b.indexid = c.indexid and c.jmarcid = d.jmarcid order by numrow",
                            FirstName(searchType),
                            If(searchLocID = "0", "", " and d.locationid=:Location"))
                    strFacetSQL = String.Format("select distinct pj.jmarcid from lib_i{0} ij, lib_p{0} pj join ({2}) facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) {1}", FirstName(searchType), If(searchLocID = "0", "", "and j.locationid=:Location"), facetComma)
                End If

            ' Uses the fixed lib_ijtitle and lib_pjtitle tables. It selects records whose
            ' lib_srljmarcindex.checkinid is null, the opposite of the ill_keyword branch.
            Case SearchFrom.title_browse
                If facetComma = "" Then
                    ' The location fragment sits between the rownum bounds and the join
                    ' conditions; SQL accepts this because all the conditions are joined with AND.
                    strSearchSQL = "select b.indexid, b.phrasedisplay keyword,rownum numrow,c.jmarcid as bibid from(select a.*,rownum numrow from(select ij.indexid,ij.phrasedisplay, ij.phrasesort from lib_ijtitle ij, lib_pjtitle pj where pj.jmarcid in(select lib_srljmarcindex.jmarcid from lib_srljmarcindex where checkinid is null)and ij.indexid = pj.indexid and lower(phrasesort) like lower(:Keyword)order by lpad(ij.numbersort, 10))a) b , lib_pjtitle c, lib_srljfilter d where numrow<=:RowStop and numrow>=:RowStart " & If(searchLocID = "0", "", " and d.locationid=:Location") & " and b.indexid = c.indexid and c.jmarcid = d.jmarcid order by numrow"
                    strTotalSQL = "select count(distinct ij.indexid) from lib_ijtitle ij, lib_pjtitle pj, lib_srljmarcindex c, lib_srljfilter d where lower(ij.phrasesort) like lower(:Keyword) and ij.indexid = pj.indexid and pj.jmarcid = c.jmarcid and c.jmarcid = d.jmarcid " & If(searchLocID = "0", "", " and d.locationid=:Location") & " and c.checkinid is null"
                    strFacetSQL = "select distinct pj.jmarcid from lib_ijtitle ij, lib_pjtitle pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.locationid=:Location")
                Else
                    strFacetSQL = String.Format("select distinct pj.jmarcid from lib_i{0} ij, lib_p{0} pj join ({1}) facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) {2}", FirstName(searchType), facetComma, If(searchLocID = "0", "", "and j.locationid=:Location"))
                End If

            ' Both ISSN types share one query. hit counts distinct jmarcid per index entry,
            ' restricted to checked-in records, and any location filter is applied on
            ' lib_srljfilter.
            Case SearchFrom.issn_keyword, SearchFrom.issn_browse
                If facetComma = "" Then
                    ' Ordered by padded numbersort, then phrasesort, like the other keyword lists,
                    ' before rownum is given in the enclosing query.
                    strSearchSQL = String.Format("select indexid, phrasedisplay keyword,hit from(select phrasedisplay, hit, ij.indexid, rownum as numrow from(select indexid,count(distinct jmarcid) as hit from(select ij.indexid,pj.jmarcid from lib_i{0} ij, lib_p{0} pj, lib_srljfilter jf, lib_srljmarcindex jm where ij.indexid = pj.indexid and jf.jmarcid = pj.jmarcid and (jf.jmarcid   =jm.jmarcid) and jm.checkinid is not null and lower(phrasedisplay) like lower(:Keyword) {1})group by indexid) indx,lib_i{0} ij where indx.indexid=ij.indexid order by lpad(ij.numbersort, 10),ij.phrasesort)where numrow<=:rowstop and numrow  >=:rowstart",
                                    FirstName(searchType),
                                    If(searchLocID = "0", "", "and jf.locationid=:Location"))
                    strTotalSQL = String.Format("select count(distinct ij.indexid) from lib_i{0} ij, lib_p{0} pj, lib_srljmarcindex c, lib_srljfilter d where lower(ij.phrasesort) like lower(:Keyword) and ij.indexid = pj.indexid and pj.jmarcid = c.jmarcid and c.jmarcid = d.jmarcid {1} and c.checkinid Is Not null",
                                    FirstName(searchType),
                                    If(searchLocID = "0", "", " and d.locationid=:Location"))
                    strFacetSQL = String.Format("select distinct pj.jmarcid from lib_i{0} ij, lib_p{0} pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) {1}", FirstName(searchType), If(searchLocID = "0", "", "and j.locationid=:Location"))
                Else
                    strFacetSQL = String.Format("select distinct pj.jmarcid from lib_i{0} ij, lib_p{0} pj join ({1}) facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) {2}", FirstName(searchType), facetComma, If(searchLocID = "0", "", "and j.locationid=:Location"))
                End If

            ' Matches the keyword against jmarcid itself rather than an index phrase, restricted
            ' to records with a non-null checkinid.
            Case SearchFrom.client_control_number
                If facetComma = "" Then
                    ' Numbers lib_pjtitle rows ordered by lowercase jmarcid, then joins the
                    ' requested page to the title index and the check-in table.
                    strSearchSQL = "select b.indexid, ij.phrasedisplay keyword, pj.jmarcid as bibid from (select rownum numrow, a.*from(select * from lib_pjtitle pj where lower(jmarcid) like lower (:Keyword) order by lower(jmarcid))a ) b , lib_ijtitle ij,  lib_pjtitle pj, lib_srljmarcindex c where numrow<=:RowStop and numrow>=:RowStart and b.indexid =ij.indexid and b.indexid = pj.indexid and pj.jmarcid =c.jmarcid and c.checkinid is not null order by numrow"
                    strTotalSQL = "select count(*)from lib_ijtitle a,lib_pjtitle b,lib_srljmarcindex c, lib_srljfilter d where lower(c.jmarcid) Like lower(:Keyword) and a.indexid   = b.indexid and b.jmarcid   = c.jmarcid and c.jmarcid = d.jmarcid " & If(searchLocID = "0", "", " and d.locationid=:Location") & " and c.checkinid Is Not null"
                    strFacetSQL = "select distinct pj.jmarcid from lib_ijtitle ij, lib_pjtitle pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.locationid=:Location")
                Else
                    strFacetSQL = String.Format("select distinct pj.jmarcid from lib_i{0} ij, lib_p{0} pj join ({1}) facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) {2}", FirstName(searchType), facetComma, If(searchLocID = "0", "", "and j.locationid=:Location"))
                End If

            ' Same shape as client_control_number, but it selects records whose checkinid is null.
            Case SearchFrom.title_import
                If facetComma = "" Then
                    strSearchSQL = "select b.indexid, ij.phrasedisplay keyword, pj.jmarcid as bibid from (select rownum numrow, a.*from(select * from lib_pjtitle pj where lower(jmarcid) like lower (:Keyword) order by lower(jmarcid))a ) b , lib_ijtitle ij,  lib_pjtitle pj, lib_srljmarcindex c where numrow<=:RowStop and numrow>=:RowStart and b.indexid =ij.indexid and b.indexid = pj.indexid and pj.jmarcid =c.jmarcid and c.checkinid is  null order by numrow"
                    strTotalSQL = "select count(*)from lib_ijtitle a,lib_pjtitle b,lib_srljmarcindex c, lib_srljfilter d where lower(c.jmarcid) Like lower(:Keyword) and a.indexid   = b.indexid and b.jmarcid   = c.jmarcid and c.jmarcid = d.jmarcid " & If(searchLocID = "0", "", " and d.locationid=:Location") & " and c.checkinid Is null"
                    strFacetSQL = "select distinct pj.jmarcid from lib_ijtitle ij, lib_pjtitle pj left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) " & If(searchLocID = "0", "", "and j.locationid=:Location")
                Else
                    strFacetSQL = String.Format("select distinct pj.jmarcid from lib_i{0} ij, lib_p{0} pj join ({1}) facet on pj.jmarcid=facet.jmarcid left join lib_srljfilter j on pj.jmarcid=j.jmarcid where ij.indexid=pj.indexid and lower(ij.keyword) like lower(:Keyword) {2}", FirstName(searchType), facetComma, If(searchLocID = "0", "", "and j.locationid=:Location"))
                End If

            ' Searches lib_bibinfo by bibid, leaving out holdings with 'd' as the leader's sixth
            ' character. With a location, only holdings at that location with controlstatus other
            ' than 0 qualify. Paging applies rownum <= RowStop inside and mynum >= RowStart
            ' outside.
            Case SearchFrom.bibid_keyword
                If facetComma = "" Then
                    strSearchSQL = "select b.bibid, b.bibid keyword, b.title, b.bibstatusid from (select rownum mynum, a.* from (select distinct f.bibid, f.title, f.bibstatusid from lib_bibinfo f left join lib_srlmarcholding i on f.bibid=i.bibid where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) " & If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0") & " order by lower(f.bibid)) a where rownum<=:RowStop) b where mynum>=:RowStart order by keyword "
                    strTotalSQL = "select count(distinct f.bibid) from lib_bibinfo f left join lib_srlmarcholding i on f.bibid=i.bibid where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) " & If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0")
                    strFacetSQL = "select distinct f.bibid from lib_bibinfo f left join lib_srlmarcholding i on f.bibid=i.bibid where lower(f.bibid) like lower(:Keyword) " & If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0")
                Else
                    ' The facet version joins the intersect result on f.bibid. Its format string
                    ' holds no {0}, so the FirstName argument is passed but not used.
                    strSearchSQL = String.Format("select b.bibid, b.bibid keyword, b.title, b.bibstatusid from (select rownum mynum, a.* from (select distinct f.bibid, f.title, f.bibstatusid from lib_bibinfo f join ({1}) facet on f.bibid=facet.bibid left join lib_srlmarcholding i on f.bibid=i.bibid where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) {2} order by lower(f.bibid)) a where rownum<=:RowStop) b where mynum>=:RowStart order by keyword ", FirstName(searchType), facetComma, If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0"))
                    strTotalSQL = String.Format("select count(distinct f.bibid) from lib_bibinfo f join ({0}) facet on f.bibid=facet.bibid left join lib_srlmarcholding i on f.bibid=i.bibid where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) {1}", facetComma, If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0"))
                    strFacetSQL = String.Format("select distinct f.bibid from lib_bibinfo f join ({0}) facet on f.bibid=facet.bibid left join lib_srlmarcholding i on f.bibid=i.bibid where substr(i.leader,6,1) <> 'd' and lower(f.bibid) like lower(:Keyword) {1}", facetComma, If(searchLocID = "0", "", "and i.locationid=:Location and controlstatus<>0"))
                End If

            ' Other search types get a new ListSQL with nothing assigned.
            Case Else
                Return New FrmSearchfromIssue.ListSQL
        End Select

        ' Each statement gets its own parameter list, because only the search statement has row
        ' bounds; the count and facet statements take just the keyword and optional location.
        Dim searchSQLParam As New List(Of BelsaVik.Database.SQLParam)
        ' The key is wrapped in % for a contains match, so "lancet" binds "%lancet%". Each
        ' statement lowercases both sides, so the match ignores case.
        searchSQLParam.Add(New BelsaVik.Database.SQLParam(":Keyword", String.Format("%{0}%", searchKey), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        ' :Location is bound only when the statements were built with the location fragment,
        ' keeping the bind names equal to the placeholders.
        If searchLocID <> "0" Then
            searchSQLParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        End If
        ' pageNo 1 with pageSize 20 gives RowStop 20 and RowStart 1; page 3 gives 60 and 41. Both
        ' bounds are bound as Varchar2 text.
        searchSQLParam.Add(New BelsaVik.Database.SQLParam(":RowStop", (pageNo * pageSize).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        searchSQLParam.Add(New BelsaVik.Database.SQLParam(":RowStart", ((pageNo - 1) * pageSize + 1).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

        Dim totalSQLParam As New List(Of BelsaVik.Database.SQLParam)
        totalSQLParam.Add(New BelsaVik.Database.SQLParam(":Keyword", String.Format("%{0}%", searchKey), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If searchLocID <> "0" Then
            totalSQLParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        End If

        Dim facetSQLParam As New List(Of BelsaVik.Database.SQLParam)
        facetSQLParam.Add(New BelsaVik.Database.SQLParam(":Keyword", String.Format("%{0}%", searchKey), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If searchLocID <> "0" Then
            facetSQLParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        End If

        Return New FrmSearchfromIssue.ListSQL With {.Search = strSearchSQL, .Total = strTotalSQL, .Facet = strFacetSQL, .SearchParam = searchSQLParam, .TotalParam = totalSQLParam, .FacetParam = facetSQLParam}
    End Function

    ''' <summary>
    ''' Builds and runs one alphabetical browse statement positioned at the search key. A pageNo of
    ''' 1 or more reads forward from the first index entry that sorts at or after the key. A pageNo
    ''' of 0 or less reads backward through the entries before it, using the absolute page number
    ''' for row bounds. Results go straight into searchResult.
    ''' </summary>
    Private Sub bindingAlpha(pageNo As Integer, pageSize As Integer)

        Dim searchType = searchPart.searchType
        Dim searchLocID = searchPart.searchLocID
        Dim searchKey = searchPart.searchKey
        ' Same leading-article removal as bindingKeyword; the next line also trims commas, which
        ' the keyword path keeps.
        searchKey = Regex.Replace(searchKey, "^(a|(an)|(the))\s", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        searchKey = searchKey.Trim(" "c, "."c, ","c)

        ' Cleared before the type switch, so the early Return cases and the error exit leave an
        ' empty result rather than the previous search's rows.
        searchResult = New List(Of FrmSearchfromIssue.SearchResult)
        strSQL = ""
        Select Case searchType
            'Browse To Be
            Case title_alpha, title_browse_alpha
                ' The table suffix is FirstName's result with _alpha and _browse removed, so the
                ' alpha and browse-alpha variants read the same lib_i and lib_p tables.
                Dim fromTable As String = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "")
                ' The key is turned into the same form as the index sort: its leading digits,
                ' where the first digit is not zero, are padded to 10 characters, and the
                ' lowercased rest of the key is appended. The two are compared under
                ' THAI_DICTIONARY collation. For "12 monkeys" that is "12" padded to 10 characters
                ' followed by "monkeys". Going backward uses < and descending order, so page -1
                ' holds the entries nearest before the key.
                If pageNo >= 1 Then
                    ' handle page down.
                    strSQL = String.Format("select phrasedisplay keyword,bibid, hit, hhit, indexid from (select phrasedisplay, bibid, hit, hhit, indexid, rownum numrow from (select phrasedisplay, bibid, hit,hhit, iT.indexid from (select indexid, bibid, count(distinct bibid) hit,count(distinct holdingID) hhit from (select  iT.indexid, pT.bibid,h.holdingID from lib_i{0} iT, lib_p{0} pT, lib_srlmarcholding h where iT.indexid = pT.indexid and nlssort(lpad(numbersort,10)||phrasesort, 'nls_sort=''THAI_DICTIONARY''') >= nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))), 'nls_sort=''THAI_DICTIONARY''') {1} and iT.indexid = pT.indexid and pT.bibid = H.bibid and substr(leader,6,1) <> 'd') group by indexid,bibid) indx, lib_i{0} iT where indx.indexid = iT.indexid order by lpad(iT.numbersort, 10), iT.phrasesort))where (numrow >= :RowStart) and (numrow <= :RowStop) ", fromTable, If(searchLocID = "0", "", "and h.locationid= :Location"))
                Else
                    ' handle page up.
                    strSQL = String.Format("select phrasedisplay keyword,bibid, hit, hhit, indexid from (select phrasedisplay, bibid, hit, hhit, indexid, rownum numrow from (select phrasedisplay, bibid, hit,hhit, iT.indexid from (select indexid, bibid, count(distinct bibid) hit,count(distinct holdingID) hhit from (select iT.indexid, pT.bibid,h.holdingID from lib_i{0} iT, lib_p{0} pT, lib_srlmarcholding h  where iT.indexid = pT.indexid and nlssort(lpad(numbersort,10)||phrasesort, 'nls_sort=''THAI_DICTIONARY''') < nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))), 'nls_sort=''THAI_DICTIONARY''') {1} and iT.indexid = pT.indexid and pT.bibid = H.bibid and substr(leader,6,1) <> 'd') group by indexid,bibid) indx, lib_i{0} iT where indx.indexid = iT.indexid order by lpad(iT.numbersort, 10) desc, iT.phrasesort desc)) where (numrow >= :RowStart) and (numrow <= :RowStop) ", fromTable, If(searchLocID = "0", "", "and h.locationid= :Location"))

                End If

                'ILL
            Case ill_keyword_alpha, ill_browse_alpha
                ' Also strips _import. It returns one row per index entry and jmarcid, with
                ' jmarcid aliased as bibid, for checked-in records only and with no hit counts.
                Dim fromTable As String = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "").Replace("_import", "")
                ' The location fragment is chosen by indexing a two-element array: index 0, the
                ' empty string, when searchLocID is "0", otherwise index 1. The other branches use
                ' If for the same choice.
                If pageNo >= 1 Then
                    ' handle page down.
                    strSQL = String.Format("select phrasedisplay keyword,jmarcid bibid ,indexid from(select phrasedisplay,jmarcid,indexid,rownum numrow from(select phrasedisplay,jmarcid,IT.indexid from(select indexid, jmarcid from(select/*+ USE_MERGE(PT,IT) */IT.indexid,PT.jmarcid from lib_srljfilter jF,lib_i{0} IT, lib_p{0} PT Left Join lib_srljmarcindex i On PT.jmarcid = i.jmarcid where IT.indexid = PT.indexid And i.jmarcid = jf.jmarcid And i.checkinid is not null And nlssort(lpad(IT.numbersort,10)||IT.phrasesort, 'nls_sort=''THAI_DICTIONARY''') >= nlssort(lpad(lower(trim(regexp_substr(:Keyword1,'^([1-9][0-9]*)'))),10)|| lower(trim(regexp_replace(:Keyword2,'^([1-9][0-9]*)'))), 'nls_sort=''THAI_DICTIONARY''')" & {"", "and jF.locationid=:Location"}(If(searchLocID = "0", 0, 1)) & ")) indx,lib_i{0} IT where indx.indexid = IT.indexid order by lpad(IT.numbersort, 10),iT.phrasesort))where(numrow >= : RowStart)And (numrow <= :RowStop) ",
                               fromTable)
                Else
                    ' handle page up.
                    strSQL = String.Format("select phrasedisplay keyword,jmarcid bibid ,indexid from(select phrasedisplay,jmarcid,indexid,rownum numrow from(select phrasedisplay,jmarcid,IT.indexid from(select indexid, jmarcid from(select/*+ USE_MERGE(PT,IT) */IT.indexid,PT.jmarcid from lib_srljfilter jF,lib_i{0} IT, lib_p{0} PT Left Join lib_srljmarcindex i On PT.jmarcid = i.jmarcid where IT.indexid = PT.indexid And i.jmarcid = jf.jmarcid And i.checkinid is not null And nlssort(lpad(IT.numbersort,10)||IT.phrasesort, 'nls_sort=''THAI_DICTIONARY''') < nlssort(lpad(lower(trim(regexp_substr(:Keyword1,'^([1-9][0-9]*)'))),10)|| lower(trim(regexp_replace(:Keyword2,'^([1-9][0-9]*)'))), 'nls_sort=''THAI_DICTIONARY''')" & {"", "and jF.locationid=:Location"}(If(searchLocID = "0", 0, 1)) & ")) indx,lib_i{0} IT where indx.indexid = IT.indexid order by lpad(IT.numbersort, 10) desc,iT.phrasesort desc))where(numrow >= : RowStart)And (numrow <= :RowStop) ",
                               fromTable)


                End If


                'Browse, Import Browse
            Case issn_keyword_alpha, issn_browse_alpha, title_browse_alpha_import, ill_import_browse_alpha
                ' These four types share one statement shape. hit counts distinct jmarcid per
                ' index entry among checked-in records, and the location is tested on the
                ' lib_srljmarcindex alias i.
                Dim fromTable As String = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "").Replace("_import", "")
                If pageNo >= 1 Then
                    ' handle page down.
                    strSQL = String.Format("select phrasedisplay keyword, hit, indexid from (select phrasedisplay, hit, indexid, rownum numrow from (select phrasedisplay, hit, iT.indexid from (select indexid, count(distinct jmarcid) hit from (select /*+ USE_MERGE(PT,IT) */ iT.indexid, pT.jmarcid from lib_srljfilter jF,lib_i{0} iT, lib_p{0} pT left join lib_srljmarcindex i on pT.jmarcid = i.jmarcid where iT.indexid = pT.indexid  and i.jmarcid = jf.jmarcid And i.checkinid is not null and nlssort(lpad(IT.numbersort,10)||IT.phrasesort, 'nls_sort=''THAI_DICTIONARY''') >= nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))), 'nls_sort=''THAI_DICTIONARY''') {1}) group by indexid) indx, lib_i{0} iT where indx.indexid = iT.indexid order by lpad(iT.numbersort, 10), iT.phrasesort)) where (numrow >= :RowStart) and (numrow <= :RowStop)", fromTable, If(searchLocID = "0", "", "and i.locationid=:Location"))
                Else
                    ' handle page up.
                    strSQL = String.Format("select phrasedisplay keyword, hit, indexid from (select phrasedisplay, hit, indexid, rownum numrow from (select phrasedisplay, hit, iT.indexid from (select indexid, count(distinct jmarcid) hit from (select /*+ USE_MERGE(PT,IT) */ iT.indexid, pT.jmarcid from lib_srljfilter jF,lib_i{0} iT, lib_p{0} pT left join lib_srljmarcindex i on pT.jmarcid = i.jmarcid where iT.indexid = pT.indexid  and i.jmarcid = jf.jmarcid And i.checkinid is not null and nlssort(lpad(IT.numbersort,10)||IT.phrasesort, 'nls_sort=''THAI_DICTIONARY''') < nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10) || lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))), 'nls_sort=''THAI_DICTIONARY''') {1}) group by indexid) indx, lib_i{0} iT where indx.indexid = iT.indexid order by lpad(iT.numbersort, 10) desc, iT.phrasesort desc)) where (numrow >= :RowStart) and (numrow <= :RowStop)", fromTable, If(searchLocID = "0", "", "and i.locationid=:Location"))

                End If


                'issn
            Case issn_alpha
                ' Compares the upper-cased ISSN/ISBN value with the key by sort order. Going
                ' backward, it sorts descending inside to take the nearest values below the key,
                ' and the outer ORDER BY re-sorts that page ascending for display.
                If pageNo >= 1 Then
                    strSQL = "select b.bibid, b.isbnissn keyword, f.title from (select rownum mynum, a.* from (select isbn.bibid, isbn.isbnissn from lib_bibisbn isbn left join lib_srlmarcholding i on isbn.bibid = i.bibid where substr(leader,6,1) <>'d' and (nlssort(upper(isbnissn)) >= nlssort(:Keyword)) " & If(searchLocID = "0", "", "and i.locationid=:Location and i.controlstatus<>0") & " order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')) a where rownum <= :RowStop ) b, lib_bibinfo f where (mynum >= :RowStart) and b.bibid = f.bibid"
                Else
                    strSQL = "select b.bibid, b.isbnissn keyword, f.title from (select rownum mynum, a.* from (select isbn.bibid, isbn.isbnissn from lib_bibisbn isbn left join lib_srlmarcholding i on isbn.bibid = i.bibid where substr(leader,6,1) <>'d' and  (nlssort(upper(isbnissn)) < nlssort(:Keyword)) " & If(searchLocID = "0", "", "and i.locationid=:Location and i.controlstatus<>0") & " order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''') desc) a where rownum <= :RowStop ) b, lib_bibinfo f where mynum >= :RowStart and b.bibid = f.bibid order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')"
                End If
                'ISSN Importe Browse (in process)
            Case issn_import_browse_alpha
                'Client Control
            Case client_control_number_alpha
                ' Returns with searchResult empty. issn_import_browse_alpha above builds no
                ' statement either, so it falls through with strSQL empty and runs nothing.
                Return


            Case ill_keyword
                ' ill_keyword, issn_keyword and issn_browse are sent to bindingKeyword by Search,
                ' so they do not come through this path from Search; reaching here just returns
                ' with the empty list.
                Return


            Case issn_keyword
                Return


            Case issn_browse
                Return

        End Select

        ' The parameter set must match the placeholders of the statement just built: the
        ' browse-by-sort-key statements use :Keyword1 and :Keyword2, and issn_alpha uses a single
        ' :Keyword.
        Dim sqlParam As New List(Of BelsaVik.Database.SQLParam)
        Select Case searchType
            Case title_alpha, title_browse_alpha, ill_keyword, ill_keyword_alpha, ill_browse_alpha, issn_keyword_alpha, issn_browse_alpha, title_browse_alpha_import, ill_import_browse_alpha

                ' Both keyword parameters get the same trimmed key; the statement reads one for
                ' its numeric prefix and the other for the remaining text.
                sqlParam.Add(New BelsaVik.Database.SQLParam(":Keyword1", searchKey, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                sqlParam.Add(New BelsaVik.Database.SQLParam(":Keyword2", searchKey, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                If searchLocID <> "0" Then
                    sqlParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                End If
                ' RowStart equals pageSize times the absolute pageNo minus (pageSize minus 1).
                ' With pageSize 20, pageNo -2 gives rows 21 to 40 counted backward from the key.
                ' pageNo 0 gives -19 to 0, which no rownum satisfies, so no rows come back.
                sqlParam.Add(New BelsaVik.Database.SQLParam(":RowStart", (pageSize * Math.Abs(pageNo) - (pageSize - 1)).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                sqlParam.Add(New BelsaVik.Database.SQLParam(":RowStop", (Math.Abs(pageNo) * pageSize).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            Case Else
                ' The key is bound as is, with no % wrapping, because it is compared by sort order
                ' rather than LIKE.
                sqlParam.Add(New BelsaVik.Database.SQLParam(":Keyword", searchKey, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                If searchLocID <> "0" Then
                    sqlParam.Add(New BelsaVik.Database.SQLParam(":Location", searchLocID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                End If
                ' Same bounds arithmetic as above: pageNo 3 with pageSize 20 gives RowStop 60 and
                ' RowStart 41.
                sqlParam.Add(New BelsaVik.Database.SQLParam(":RowStop", (pageSize * Math.Abs(pageNo)).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
                sqlParam.Add(New BelsaVik.Database.SQLParam(":RowStart", (pageSize * Math.Abs(pageNo) - (pageSize - 1)).ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

        End Select
        ' Skips the database entirely when the type switch built no statement.
        If strSQL <> "" Then
            Dim cmd As New BelsaVik.Database.DbExecute
            Dim r As DataTable = cmd.GetRows(strSQL, sqlParam.ToArray())
            If cmd.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 6, "1") & vbCrLf & cmd.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            searchResult = New List(Of FrmSearchfromIssue.SearchResult)

            ' Same column-to-field mapping as Search. None of the browse statements here returns
            ' jmarcid, itemid or bibstatusid, so those fields stay empty; the ill browse returns
            ' its jmarcid under bibid.
            searchResult = (From p In r
                           Select New FrmSearchfromIssue.SearchResult With {
                                                                            .indexid = If(r.Columns.Contains("indexid"), p.Item("indexid").ToString, ""),
                                                                            .likeKeyword = If(r.Columns.Contains("keyword"), p.Item("keyword").ToString, ""),
                                                                            .hit = If(r.Columns.Contains("hit"), p.Item("hit").ToString, ""),
                                                                            .hhit = If(r.Columns.Contains("hhit"), p.Item("hhit").ToString, ""),
                                                                            .bibid = If(r.Columns.Contains("bibid"), p.Item("bibid").ToString, ""),
                                                                            .jmarcid = If(r.Columns.Contains("jmarcid"), p.Item("jmarcid").ToString, ""),
                                                                            .title = If(r.Columns.Contains("title"), p.Item("title").ToString, ""),
                                                                            .itemid = If(r.Columns.Contains("itemid"), p.Item("itemid").ToString, ""),
                                                                            .bibstatusid = If(r.Columns.Contains("bibstatusid"), p.Item("bibstatusid").ToString, "")
                                                                            }
                            ).ToList
        End If

    End Sub
End Class
