' Runs catalog searches for a search form: a caller stores one search with AddCommand, may narrow
' it with facet choices through AddFacet, then calls Search with a page number and reads
' searchResult, plus totalRecord for keyword searches. Keyword-style search types go to
' bindingKeyword, which turns them into three SQL texts: a page of matches, a total count and a
' list of matching bibids. The bibid query is handed to a SearchFacet, and that object's
' completion event is passed on as facetLoadCompleted. All other types go to bindingAlpha, which
' builds one browse query that starts at the keyword and pages forward or backward by the sign of
' the page number. In both paths, values are written into the SQL text by replacing :Name tokens
' with quoted literals, and database errors are shown in a message box with a dotted code rather
' than thrown.
Imports System.Text.RegularExpressions
Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' An instance keeps state between calls: the current CommandPart, the accumulated facet choices
''' inside facetSearch, and the last results. A new Search replaces the results but keeps the facet
''' choices, since nothing in this class clears them.
''' </summary>
Public Class SearchBasic

    ''' <summary>
    ''' Second field of the dotted code shown in every error message box raised by this class.
    ''' </summary>
    Private Const formID As Integer = 16
    ''' <summary>
    ''' Holds the browse query built by bindingAlpha. It is reset to empty at the start of each
    ''' browse, so a search type without a browse case leaves it empty and no query runs.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' The three lookup lists are supplied by the form and are read only when building facet
    ''' filters. They turn a facet's display name (LocationName, LangName, MattypeName) into the ID
    ''' or code stored in the tables.
    ''' </summary>
    Private listLocation As List(Of FrmSearch.Locations)
    Private listMattype As List(Of FrmSearch.Mattypes)
    Private listLanguage As List(Of FrmSearch.Languages)
    ''' <summary>
    ''' Created once in the constructor and kept for the object's lifetime. Its existFacet
    ''' collection is the set of active facet filters read by bindingKeyword, and its Search method
    ''' receives the bibid query of each keyword search.
    ''' </summary>
    Private facetSearch As SearchFacet

    ''' <summary>
    ''' Raised with the facet dictionary each time facetSearch raises facetCompleted. The
    ''' constructor wires this up, so handlers attached here see every facet result of the keyword
    ''' path.
    ''' </summary>
    Public Event facetLoadCompleted(ByVal facet As Dictionary(Of SearchFacet.FacetType, List(Of String)))

    ''' <summary>
    ''' Page size, passed as rowsPerPage to both query builders. It fixes the row window; for
    ''' example, 20 gives rows 41 to 60 for page 3.
    ''' </summary>
    Property perpage As Integer
    ''' <summary>
    ''' Set only by the keyword path, from the count query. A browse search leaves the value of the
    ''' previous keyword search in place.
    ''' </summary>
    Property totalRecord As Integer
    ''' <summary>
    ''' Replaced with a new list at each search. A row whose query lacks a column gets "" for that
    ''' field, so a missing column and an empty value look the same to consumers.
    ''' </summary>
    Property searchResult As List(Of FrmSearch.SearchResult)
    ''' <summary>
    ''' The search that Search runs, so AddCommand must set it first. As a structure its default has
    ''' searchKey Nothing, which the keyword clean-up regex rejects with an ArgumentNullException.
    ''' </summary>
    Property searchPart As CommandPart

    ''' <summary>
    ''' Stores the lookup lists and page size, and forwards facetSearch's completion event. Outside
    ''' code can therefore subscribe here instead of to facetSearch.
    ''' </summary>
    Sub New(ByVal listLocation As List(Of FrmSearch.Locations), ByVal listMattype As List(Of FrmSearch.Mattypes), ByVal listLanguage As List(Of FrmSearch.Languages), ByVal perpage As Integer)
        Me.listLocation = listLocation
        Me.listMattype = listMattype
        Me.listLanguage = listLanguage
        Me.perpage = perpage

        facetSearch = New SearchFacet
        ' The lambda re-raises the event with the same dictionary instance it received, unchanged.
        AddHandler facetSearch.facetCompleted, Sub(ByVal value As Dictionary(Of SearchFacet.FacetType, List(Of String)))
                                                   RaiseEvent facetLoadCompleted(value)
                                               End Sub

    End Sub

    ''' <summary>
    ''' Replaces the whole search in one step. It does not clear facet choices or results, so facets
    ''' added earlier still narrow the next keyword search. A searchLocID of "0" means no location
    ''' filter in every query builder.
    ''' </summary>
    Public Sub AddCommand(ByVal searchKey As String, ByVal searchType As SearchFrom, ByVal searchLocID As String)
        searchPart = New CommandPart With {.searchKey = searchKey, .searchType = searchType, .searchLocID = searchLocID}
    End Sub

    ''' <summary>
    ''' Returns True only when the exact key/value pair was absent and has been added; an identical
    ''' repeat returns False and changes nothing. All stored choices are later combined with
    ''' intersect, so each added facet narrows keyword results further.
    ''' </summary>
    Public Function AddFacet(ByVal facet As KeyValuePair(Of SearchFacet.FacetType, String)) As Boolean
        If Not facetSearch.existFacet.Contains(facet) Then
            facetSearch.existFacet.Add(facet.Key, facet.Value)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Dispatches on searchType: the nine listed types run the keyword path with a count first, and
    ''' every other type runs the browse path. pageNo is 1-based for the keyword path, while for
    ''' browse its sign picks the direction.
    ''' </summary>
    Public Sub Search(ByVal pageNo As Integer)

        Dim db As DbExecute = New DbExecute()

        Select Case searchPart.searchType
            Case SearchFrom.searchName, _
                SearchFrom.searchAuthor, _
                SearchFrom.searchSubject, _
                SearchFrom.searchBarcode, _
                SearchFrom.searchItemID, _
                SearchFrom.searchAccession, _
                SearchFrom.searchControlNo, _
                SearchFrom.searchRecID, _
                SearchFrom.searchCallNo

                ' The list is reset before counting, so an error on the count or a zero total
                ' leaves searchResult empty instead of holding the previous page.
                searchResult = New List(Of FrmSearch.SearchResult)

                ' querySet carries the page query, the count query and the bibid query, each with
                ' its values already written into the text by bindValues.
                Dim querySet As FrmSearch.ListSQL = bindingKeyword(pageNo, perpage)

                ' The count runs first, and the page query runs only when the count is above zero,
                ' which skips a round trip for searches with no hits.
                totalRecord = db.ExecuteScalar(querySet.Total, querySet.TotalParam.ToArray)
                If db.GetError <> "" Then
                    ' The last part of the dotted code is "2" for a count failure and "3" for a
                    ' page failure, so the message shows which query failed.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 4, "2") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If totalRecord > 0 Then

                    Dim dt As DataTable = db.GetRows(querySet.Search, querySet.SearchParam.ToArray)
                    If db.GetError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 4, "3") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                    searchResult = New List(Of FrmSearch.SearchResult)
                    ' Each DataRow becomes a SearchResult, and a field is read only when the query
                    ' returned that column. The search types select different columns: heading
                    ' searches return indexid, keyword and hit, while barcode searches return
                    ' bibid, keyword, title and itemid.
                    searchResult = (From r As DataRow In dt Select New FrmSearch.SearchResult With {
                                    .indexid = If(dt.Columns.Contains("indexid") = True, r.Item("indexid").ToString, ""),
                                    .likeKeyword = If(dt.Columns.Contains("keyword") = True, r.Item("keyword").ToString, ""),
                                    .hit = If(dt.Columns.Contains("hit") = True, r.Item("hit").ToString, ""),
                                    .bibid = If(dt.Columns.Contains("bibid") = True, r.Item("bibid").ToString, ""),
                                    .title = If(dt.Columns.Contains("title") = True, r.Item("title").ToString, ""),
                                    .itemid = If(dt.Columns.Contains("itemid") = True, r.Item("itemid").ToString, ""),
                                    .bibstatusid = If(dt.Columns.Contains("bibstatusid") = True, r.Item("bibstatusid").ToString, "")
                            }).ToList
                End If

                ' The query set is passed to the facet search after the page is loaded, even when
                ' the total is zero. The facet lists reach callers through facetLoadCompleted when
                ' facetSearch raises facetCompleted.
                facetSearch.Search(querySet)

            Case Else
                ' Browse-style types take this path, which fills searchResult but does not set
                ' totalRecord.
                bindingAlpha(pageNo, perpage)
        End Select
    End Sub

    ''' <summary>
    ''' Builds the page, count and bibid SQL for one keyword search. Facet choices become an
    ''' intersect of bibid subqueries, and the query variant is picked by search type, by whether
    ''' facets are set and by whether a location is chosen. The placeholders :Keyword, :Location,
    ''' :RowStart and :RowStop are replaced with literals at the end.
    ''' </summary>
    Private Function bindingKeyword(ByVal pageNo As Integer, ByVal rowsPerPage As Integer) As FrmSearch.ListSQL

        Dim queryfacet As String = ""
        ' Each facet becomes a subquery returning bibids. Joining them with intersect keeps only
        ' records that satisfy every chosen facet; for example, an author facet plus a language
        ' facet leaves the bibids present in both lists.
        If facetSearch.existFacet IsNot Nothing AndAlso facetSearch.existFacet.Count > 0 Then
            Dim listFacet As List(Of String) = New List(Of String)
            For Each facet As KeyValuePair(Of SearchFacet.FacetType, String) In facetSearch.existFacet
                Select Case facet.Key
                    Case SearchFacet.FacetType.Author
                        ' Author and subject facets match phrasedisplay exactly against the
                        ' trimmed value. Single quotes are doubled, so O'Brien stays inside the
                        ' literal as 'O''Brien'.
                        listFacet.Add("(select bibid from lib_iauthor, lib_pauthor where lib_iauthor.indexid=lib_pauthor.indexid and lib_iauthor.phrasedisplay='" & facet.Value.Trim.Replace("'", "''") & "')")
                    Case SearchFacet.FacetType.Location
                        ' Location, language and material facets carry a display name, which the
                        ' lookup list maps to the stored ID by exact match on the trimmed value.
                        ' The location subquery also requires controlstatus<>0 on the item, as the
                        ' main location queries do.
                        Dim locID As String = listLocation.FirstOrDefault(Function(o As FrmSearch.Locations) o.LocationName = facet.Value.Trim).LocationID
                        listFacet.Add("(select bibid from lib_item where lib_item.controlstatus<>0 and lib_item.locationid='" & locID & "')")
                    Case SearchFacet.FacetType.Subject
                        listFacet.Add("(select bibid from lib_isubject, lib_psubject where lib_isubject.indexid=lib_psubject.indexid and lib_isubject.phrasedisplay='" & facet.Value.Trim.Replace("'", "''") & "')")
                    Case SearchFacet.FacetType.Language
                        Dim langCode As String = listLanguage.FirstOrDefault(Function(o As FrmSearch.Languages) o.LangName = facet.Value.Trim).LangCode
                        listFacet.Add("(select bibid from lib_bibinfo where lib_bibinfo.lang='" & langCode & "')")
                    Case SearchFacet.FacetType.Material
                        Dim mattypeID As String = listMattype.FirstOrDefault(Function(o As FrmSearch.Mattypes) o.MattypeName = facet.Value.Trim).MattypeID
                        listFacet.Add("(select bibid from lib_bibinfo where lib_bibinfo.mattypeid='" & mattypeID & "')")
                    Case SearchFacet.FacetType.Pubyear
                        ' The publication-year facet compares against the first run of three or
                        ' more digits in pubbeyear, so a stored "c1999." matches the facet value
                        ' "1999".
                        listFacet.Add("(select bibid from lib_bibinfo where regexp_substr(lib_bibinfo.pubbeyear, '[0-9]{3,}')='" & facet.Value.Trim.Replace("'", "''") & "')")
                End Select
            Next

            ' With a single facet the result is just that subquery. The joined string is then
            ' spliced into the main SQL as a derived table named facet.
            queryfacet = String.Join(" intersect ", listFacet.ToArray)

        End If

        Dim searchType As SearchFrom = searchPart.searchType
        Dim searchLocID As String = searchPart.searchLocID
        Dim searchKeyword As String = searchPart.searchKey
        ' Drops one leading article followed by whitespace, ignoring case, then trims spaces and
        ' periods from the ends. "The Cat." becomes "Cat", while "Anatomy" is kept because no
        ' whitespace follows "a" or "an".
        searchKeyword = Regex.Replace(searchKeyword, "^(a|(an)|(the))\s", "", RegexOptions.IgnoreCase).Trim(" "c, "."c)

        Dim strIndexSQL As String = ""
        Dim strTotalSQL As String = ""
        Dim strFacetSQL As String = ""

        Select Case searchType
            ' For name, author and subject searches, the table pair comes from
            ' FirstName(searchType) as lib_i<name> and lib_p<name>, linked by indexid. The page
            ' query counts distinct bibids per indexid as hit and sorts by numbersort padded to 10
            ' and phrasesort padded to 100. rownum is assigned in the outer select over the
            ' already-sorted rows, so numrow follows the sort, and RowStart..RowStop picks the
            ' page.
            Case SearchFrom.searchName, SearchFrom.searchAuthor, SearchFrom.searchSubject
                If queryfacet = "" Then
                    If searchLocID = "0" Then
                        strIndexSQL = "" & _
                                      "select indexid, phrasedisplay keyword, hit from (select indexid, phrasedisplay, hit, rownum as numrow from (" & _
                                      "select phrasedisplay, hit, it.indexid from " & _
                                        "(" & _
                                        "select indexid, count(distinct bibid) as hit from " & _
                                           "(" & _
                                           "select it.indexid, pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt " & _
                                            "where it.indexid=pt.indexid and lower(it.keyword) like :Keyword " & _
                                           ") " & _
                                        "group by indexid" & _
                                        ") indx, lib_i" & FirstName(searchType) & " it where indx.indexid=it.indexid " & _
                                        "order by lpad(it.numbersort, 10), rpad(it.phrasesort, 100))) " & _
                                        "where numrow<=:RowStop and numrow>=:RowStart "


                        ' The count is of distinct index entries, which is one per row the page
                        ' query can list, while the facet query returns the distinct bibids behind
                        ' them.
                        strTotalSQL = "select count(distinct it.indexid) from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt " & _
                                        "where it.indexid=pt.indexid and lower(it.keyword) like :Keyword "


                        strFacetSQL = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt " & _
                                        "where it.indexid=pt.indexid and lower(it.keyword) like :Keyword "
                    Else
                        ' Location variant: the conditions on i.locationid and controlstatus sit
                        ' in WHERE, so only bibids with an active item at that location remain
                        ' despite the left join. The count and bibid queries carry the same
                        ' filter, so all three agree.
                        strIndexSQL = "" & _
                                      "select indexid, phrasedisplay keyword, hit from (select indexid, phrasedisplay, hit, rownum as numrow from (" & _
                                      "select phrasedisplay, hit, it.indexid from " & _
                                        "(" & _
                                        "select indexid, count(distinct bibid) as hit from " & _
                                           "(" & _
                                           "select it.indexid, pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt left join lib_item i on pt.bibid=i.bibid " & _
                                            "where it.indexid=pt.indexid and lower(it.keyword) like :Keyword and i.locationid=:Location and controlstatus<>0 " & _
                                           ") " & _
                                        "group by indexid" & _
                                        ") indx, lib_i" & FirstName(searchType) & " it where indx.indexid=it.indexid " & _
                                        "order by lpad(it.numbersort, 10), rpad(it.phrasesort, 100))) " & _
                                        "where numrow<=:RowStop and numrow>=:RowStart "


                        strTotalSQL = "select count(distinct it.indexid) from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt left join lib_item i on pt.bibid=i.bibid " & _
                                        "where it.indexid=pt.indexid and lower(it.keyword) like :Keyword and i.locationid=:Location and controlstatus<>0 "


                        strFacetSQL = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt left join lib_item i on pt.bibid=i.bibid " & _
                                        "where it.indexid=pt.indexid and lower(it.keyword) like :Keyword and i.locationid=:Location and controlstatus<>0 "
                    End If
                Else
                    If searchLocID = "0" Then
                        ' Facet variant: joining the link table to the intersect subquery limits
                        ' the counted bibids to faceted records, so hit reflects only records that
                        ' also pass every facet.
                        strIndexSQL = "" & _
                                      "select indexid, phrasedisplay keyword, hit from (select indexid, phrasedisplay, hit, rownum as numrow from (" & _
                                      "select phrasedisplay, hit, it.indexid from " & _
                                        "(" & _
                                        "select indexid, count(distinct bibid) as hit from " & _
                                           "(" & _
                                           "select it.indexid, pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & queryfacet & ") facet on pt.bibid=facet.bibid " & _
                                            "where it.indexid=pt.indexid and lower(it.keyword) like :Keyword " & _
                                           ") " & _
                                        "group by indexid" & _
                                        ") indx, lib_i" & FirstName(searchType) & " it where indx.indexid=it.indexid " & _
                                        "order by lpad(it.numbersort, 10), rpad(it.phrasesort, 100))) " & _
                                        "where numrow<=:RowStop and numrow>=:RowStart "


                        strTotalSQL = "select count(distinct it.indexid) from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & queryfacet & ") facet on pt.bibid=facet.bibid " & _
                                        "where it.indexid=pt.indexid and lower(it.keyword) like :Keyword "


                        strFacetSQL = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & queryfacet & ") facet on pt.bibid=facet.bibid " & _
                                        "where it.indexid=pt.indexid and lower(it.keyword) like :Keyword "
                    Else
                        ' Both filters at once: the facet join narrows the bibids, and the item
                        ' join then requires an active item at the chosen location.
                        strIndexSQL = "" & _
                                      "select indexid, phrasedisplay keyword, hit from (select indexid, phrasedisplay, hit, rownum as numrow from (" & _
                                      "select phrasedisplay, hit, it.indexid from " & _
                                        "(" & _
                                        "select indexid, count(distinct bibid) as hit from " & _
                                           "(" & _
                                           "select it.indexid, pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & queryfacet & ") facet on pt.bibid=facet.bibid " & _
                                             "left join lib_item i on pt.bibid=i.bibid where it.indexid=pt.indexid and lower(it.keyword) like :Keyword and i.locationid=:Location and controlstatus<>0 " & _
                                           ") " & _
                                        "group by indexid" & _
                                        ") indx, lib_i" & FirstName(searchType) & " it where indx.indexid=it.indexid " & _
                                        "order by lpad(it.numbersort, 10), rpad(it.phrasesort, 100))) " & _
                                        "where numrow<=:RowStop and numrow>=:RowStart "


                        strTotalSQL = "select count(distinct it.indexid) from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & queryfacet & ") facet on pt.bibid=facet.bibid " & _
                                        "left join lib_item i on pt.bibid=i.bibid where it.indexid=pt.indexid and lower(it.keyword) like :Keyword and i.locationid=:Location and controlstatus<>0 "


                        strFacetSQL = "select distinct pt.bibid from lib_i" & FirstName(searchType) & " it, lib_p" & FirstName(searchType) & " pt join (" & queryfacet & ") facet on pt.bibid=facet.bibid " & _
                                        "left join lib_item i on pt.bibid=i.bibid where it.indexid=pt.indexid and lower(it.keyword) like :Keyword and i.locationid=:Location and controlstatus<>0 "
                    End If
                End If
            ' Barcode, itemID and accession searches share one shape. Matching items are sorted,
            ' cut at RowStop by rownum, then cut at RowStart by mynum, and joined to lib_bibinfo
            ' for the title. The location condition is appended only when searchLocID is not "0".
            Case SearchFrom.searchBarcode
                If queryfacet = "" Then
                    strIndexSQL = "select b.bibid, b.barcode keyword, f.title, b.itemid from (" & _
                                   "select rownum mynum, a.* from " & _
                                        "(select itemid, bibid, barcode from lib_item where lower(barcode) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " " & _
                                        "and controlstatus<>0 order by lower(barcode)) a " & _
                                   "where rownum<=:RowStop) b, lib_bibinfo f where mynum>=:RowStart and b.bibid=f.bibid " & _
                                   "order by rpad(keyword, 100) "


                    ' Counts matching items rather than distinct records, since each item is its
                    ' own result row. The facet query, by contrast, lists distinct bibids.
                    strTotalSQL = "select count(bibid) from lib_item where lower(barcode) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"


                    strFacetSQL = "select distinct bibid from lib_item where lower(barcode) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"
                Else
                    ' With facets, the item table is joined to the intersect subquery, so only
                    ' items of faceted records are listed, counted and passed on.
                    strIndexSQL = "select b.bibid, b.barcode keyword, f.title, b.itemid from (" & _
                                   "select rownum mynum, a.* from " & _
                                        "(select itemid, lib_item.bibid, barcode from lib_item join (" & queryfacet & ") facet on lib_item.bibid=facet.bibid where lower(barcode) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " " & _
                                        "and controlstatus<>0 order by lower(barcode)) a " & _
                                   "where rownum<=:RowStop) b, lib_bibinfo f where mynum>=:RowStart and b.bibid=f.bibid " & _
                                   "order by rpad(keyword, 100) "


                    strTotalSQL = "select count(lib_item.bibid) from lib_item join (" & queryfacet & ") facet on lib_item.bibid=facet.bibid where lower(barcode) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"


                    strFacetSQL = "select distinct lib_item.bibid from lib_item join (" & queryfacet & ") facet on lib_item.bibid=facet.bibid where lower(barcode) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"
                End If
            Case SearchFrom.searchItemID
                If queryfacet = "" Then
                    ' Same shape as the barcode case, keyed on itemid; the keyword column is the
                    ' itemid itself.
                    strIndexSQL = "select b.bibid, b.itemid keyword, f.title, b.itemid from (" & _
                                   "select rownum mynum, a.* from " & _
                                        "(select itemid, bibid from lib_item where lower(itemid) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " " & _
                                        "and controlstatus<>0 order by lower(itemid)) a " & _
                                   "where rownum<=:RowStop) b, lib_bibinfo f where mynum>=:RowStart and b.bibid=f.bibid " & _
                                   "order by rpad(keyword, 100) "


                    strTotalSQL = "select count(itemid) from lib_item where lower(itemid) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"


                    strFacetSQL = "select distinct bibid from lib_item where lower(itemid) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"
                Else
                    strIndexSQL = "select b.bibid, b.itemid keyword, f.title, b.itemid from (" & _
                                   "select rownum mynum, a.* from " & _
                                        "(select itemid, lib_item.bibid from lib_item join (" & queryfacet & ") facet on lib_item.bibid=facet.bibid where lower(itemid) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " " & _
                                        "and controlstatus<>0 order by lower(itemid)) a " & _
                                   "where rownum<=:RowStop) b, lib_bibinfo f where mynum>=:RowStart and b.bibid=f.bibid " & _
                                   "order by rpad(keyword, 100) "


                    strTotalSQL = "select count(lib_item.bibid) from lib_item join (" & queryfacet & ") facet on lib_item.bibid=facet.bibid where lower(itemid) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"


                    strFacetSQL = "select distinct lib_item.bibid from lib_item join (" & queryfacet & ") facet on lib_item.bibid=facet.bibid where lower(itemid) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"
                End If
            Case SearchFrom.searchAccession
                If queryfacet = "" Then
                    ' Same shape as the barcode case, keyed on accessionno.
                    strIndexSQL = "select b.bibid, b.accessionno keyword, f.title, b.itemid from (" & _
                                   "select rownum mynum, a.* from " & _
                                        "(select itemid, bibid, accessionno from lib_item where lower(accessionno) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " " & _
                                        "and controlstatus<>0 order by lower(accessionno)) a " & _
                                   "where rownum<=:RowStop) b, lib_bibinfo f where mynum>=:RowStart and b.bibid=f.bibid " & _
                                   "order by rpad(keyword, 100) "


                    strTotalSQL = "select count(bibid) from lib_item where lower(accessionno) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"


                    strFacetSQL = "select distinct bibid from lib_item where lower(accessionno) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"
                Else
                    strIndexSQL = "select b.bibid, b.accessionno keyword, f.title, b.itemid from (" & _
                                   "select rownum mynum, a.* from " & _
                                        "(select itemid, lib_item.bibid, accessionno from lib_item join (" & queryfacet & ") facet on lib_item.bibid=facet.bibid where lower(accessionno) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " " & _
                                        "and controlstatus<>0 order by lower(accessionno)) a " & _
                                   "where rownum<=:RowStop) b, lib_bibinfo f where mynum>=:RowStart and b.bibid=f.bibid " & _
                                   "order by rpad(keyword, 100) "


                    strTotalSQL = "select count(lib_item.bibid) from lib_item join (" & queryfacet & ") facet on lib_item.bibid=facet.bibid where lower(accessionno) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"


                    strFacetSQL = "select distinct lib_item.bibid from lib_item join (" & queryfacet & ") facet on lib_item.bibid=facet.bibid where lower(accessionno) like :Keyword " & (If(searchLocID = "0", "", "and locationid=:Location")) & " and controlstatus<>0"
                End If
            Case SearchFrom.searchControlNo
                If queryfacet = "" Then
                    If searchLocID = "0" Then
                        ' Control-number searches match lib_bibinfo.bibid directly. distinct keeps
                        ' one row per record even when the location join brings in several items
                        ' of the same record.
                        strIndexSQL = "select b.bibid, b.bibid keyword, b.title, b.bibstatusid from (" & _
                                            "select rownum mynum, a.* from " & _
                                            "(select distinct f.bibid, f.title, f.bibstatusid from lib_bibinfo f where lower(f.bibid) like :Keyword order by lower(f.bibid)) a where rownum<=:RowStop" & _
                                            ") b where mynum>=:RowStart order by rpad(keyword, 100) "


                        strTotalSQL = "select count(distinct f.bibid) from lib_bibinfo f where lower(f.bibid) like :Keyword "


                        strFacetSQL = "select distinct f.bibid from lib_bibinfo f where lower(f.bibid) like :Keyword "
                    Else
                        ' With a location chosen, a record appears only if it has an active item
                        ' there.
                        strIndexSQL = "select b.bibid, b.bibid keyword, b.title, b.bibstatusid from (" & _
                                            "select rownum mynum, a.* from " & _
                                            "(select distinct f.bibid, f.title, f.bibstatusid from lib_bibinfo f " & _
                                            "left join lib_item i on f.bibid=i.bibid where lower(f.bibid) like :Keyword and locationid=:Location and controlstatus<>0 order by lower(f.bibid)" & _
                                            ") a where rownum<=:RowStop) b where mynum>=:RowStart order by rpad(keyword, 100) "


                        strTotalSQL = "select count(distinct f.bibid) from lib_bibinfo f " & _
                                            "left join lib_item i on f.bibid=i.bibid where lower(f.bibid) like :Keyword and i.locationid=:Location and controlstatus<>0 "


                        strFacetSQL = "select distinct f.bibid from lib_bibinfo f " & _
                                            "left join lib_item i on f.bibid=i.bibid where lower(f.bibid) like :Keyword and i.locationid=:Location and controlstatus<>0 "
                    End If
                Else
                    If searchLocID = "0" Then
                        strIndexSQL = "select b.bibid, b.bibid keyword, b.title, b.bibstatusid from (" & _
                                            "select rownum mynum, a.* from " & _
                                            "(select distinct f.bibid, f.title, f.bibstatusid from lib_bibinfo f join (" & queryfacet & ") facet on f.bibid=facet.bibid where lower(f.bibid) like :Keyword order by lower(f.bibid)" & _
                                            ") a where rownum<=:RowStop) b where mynum>=:RowStart order by rpad(keyword, 100) "


                        strTotalSQL = "select count(distinct f.bibid) from lib_bibinfo f join (" & queryfacet & ") facet on f.bibid=facet.bibid where lower(f.bibid) like :Keyword "


                        strFacetSQL = "select distinct f.bibid from lib_bibinfo f join (" & queryfacet & ") facet on f.bibid=facet.bibid where lower(f.bibid) like :Keyword "
                    Else
                        strIndexSQL = "select b.bibid, b.bibid keyword, b.title, b.bibstatusid from (" & _
                                            "select rownum mynum, a.* from " & _
                                            "(select distinct f.bibid, f.title, f.bibstatusid from lib_bibinfo f join (" & queryfacet & ") facet on f.bibid=facet.bibid " & _
                                            "left join lib_item i on f.bibid=i.bibid where lower(f.bibid) like :Keyword and locationid=:Location and controlstatus<>0 order by lower(f.bibid)" & _
                                            ") a where rownum<=:RowStop) b where mynum>=:RowStart order by rpad(keyword, 100) "


                        strTotalSQL = "select count(distinct f.bibid) from lib_bibinfo f join (" & queryfacet & ") facet on f.bibid=facet.bibid " & _
                                            "left join lib_item i on f.bibid=i.bibid where lower(f.bibid) like :Keyword and i.locationid=:Location and controlstatus<>0 "


                        strFacetSQL = "select distinct f.bibid from lib_bibinfo f join (" & queryfacet & ") facet on f.bibid=facet.bibid " & _
                                            "left join lib_item i on f.bibid=i.bibid where lower(f.bibid) like :Keyword and i.locationid=:Location and controlstatus<>0 "
                    End If
                End If
            Case SearchFrom.searchCallNo
                ' Call numbers matching the pattern are optionally restricted, by an inner join,
                ' to bibids with an active item at the location, then paged by mynum. The left
                ' join to lib_bibinfo keeps call numbers whose record has no bibinfo row, with a
                ' null title. Facet choices are not applied here, and strFacetSQL stays empty.
                strIndexSQL = "select src.bibid, src.callnum keyword, f.title, src.bibid from ( "
                strIndexSQL += "select * from ( "
                strIndexSQL += "select rownum mynum, dar.* from ( "
                strIndexSQL += "select c.* from ( "
                strIndexSQL += "(select bibid, callnum from lib_icallnumber where lower(callnum) like :Keyword) c "
                strIndexSQL += If(searchLocID = "0", "", "join (select distinct(bibid) from lib_item where locationid=:Location and controlstatus<>0) i on c.bibid=i.bibid ")
                strIndexSQL += ") order by lower(callnum) "
                strIndexSQL += ") dar)  where mynum>=:RowStart and mynum<=:RowStop "
                strIndexSQL += ") src left join lib_bibinfo f on src.bibid=f.bibid order by keyword "

                ' The count applies the same location join, so it counts the call-number rows the
                ' page query pages through.
                strTotalSQL = "select count(c.bibid) from ( "
                strTotalSQL += "(select bibid from lib_icallnumber where lower(callnum) like :Keyword) c  "
                strTotalSQL += If(searchLocID = "0", "", "join (select distinct(bibid) from lib_item where locationid=:Location and controlstatus<>0) i on c.bibid=i.bibid")
                strTotalSQL += ")"

            Case Else
                ' Types without a case here, including searchRecID from Search's list, get a
                ' ListSQL with no query text set.
                Return New FrmSearch.ListSQL()
        End Select

        ' For heading searches, commas become spaces and one pass then collapses double spaces.
        ' "Smith, John" becomes "Smith  John" and then "Smith John", but a run of three spaces
        ' still leaves two. This runs after the SQL is built because only the bound keyword value
        ' changes.
        Select Case searchType
            Case SearchFrom.searchName, SearchFrom.searchAuthor, SearchFrom.searchSubject
                searchKeyword = searchKeyword.Replace(",", " ")
                searchKeyword = searchKeyword.Replace("  ", " ")
        End Select

        ' Keyword is lowercased to match lower(...) in the queries and wrapped in % for a contains
        ' match, so "Cat" becomes '%cat%'. For page 3 at 20 rows per page, RowStart is (3-1)*20+1
        ' = 41 and RowStop is 3*20 = 60.
        Dim keywordValues As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
            {"Keyword", String.Concat("'%", searchKeyword.ToLower.Replace("'", "''"), "%'")},
            {"Location", toSqlLiteral(searchLocID)},
            {"RowStart", CStr((pageNo - 1) * rowsPerPage + 1)},
            {"RowStop", CStr(pageNo * rowsPerPage)}
        }

        ' All three texts are bound with the same values. A token absent from a text, such as
        ' :Location when no location is chosen, is simply not used.
        strIndexSQL = bindValues(strIndexSQL, keywordValues)
        strTotalSQL = bindValues(strTotalSQL, keywordValues)
        strFacetSQL = bindValues(strFacetSQL, keywordValues)

        Return New FrmSearch.ListSQL With {.Search = strIndexSQL, .Total = strTotalSQL, .Facet = strFacetSQL}
    End Function

    ''' <summary>
    ''' Wraps a value in single quotes and doubles any inner quote; Nothing becomes the empty
    ''' literal ''. For example, O'Brien gives 'O''Brien'.
    ''' </summary>
    Private Shared Function toSqlLiteral(ByVal value As String) As String
        Return String.Concat("'", If(value, "").Replace("'", "''"), "'")
    End Function

    ''' <summary>
    ''' Replaces each colon followed by word characters with the dictionary value for that name, and
    ''' leaves unknown names as written. The greedy \w+ reads :Keyword1 as the name Keyword1, not
    ''' Keyword plus "1", so the keyword keys stay distinct. Matches are found in the original text
    ''' only, so an inserted value containing a colon is not treated as a placeholder.
    ''' </summary>
    Private Shared Function bindValues(ByVal sql As String, ByVal values As Dictionary(Of String, String)) As String
        Return Regex.Replace(sql, ":(\w+)", Function(m As Match) If(values.ContainsKey(m.Groups(1).Value), values(m.Groups(1).Value), m.Value))
    End Function

    ''' <summary>
    ''' Builds and runs one browse query listing entries in sort order from the keyword. A pageNo of
    ''' 1 or more pages forward through entries at or after the keyword. Zero or a negative pageNo
    ''' pages backward through entries before it, counting away from the keyword. Results go
    ''' straight into searchResult, and totalRecord is not touched.
    ''' </summary>
    Private Sub bindingAlpha(ByVal pageNo As Integer, ByVal rowsPerPage As Integer)
        Dim searchType As SearchFrom = searchPart.searchType
        Dim searchLocID As String = searchPart.searchLocID
        Dim searchKeyword As String = searchPart.searchKey
        ' Same article removal as the keyword path, except that commas are also trimmed from the
        ' ends.
        searchKeyword = Regex.Replace(searchKeyword, "^(a|(an)|(the))\s", "", RegexOptions.IgnoreCase).Trim(" "c, "."c, ","c)

        searchResult = New List(Of FrmSearch.SearchResult)


        strSQL = ""

        Select Case searchType
            Case searchType.searchName_alpha, searchType.searchAuthor_alpha, searchType.searchSubject_alpha, searchType.searchName_browse, searchType.searchAuthor_browse, searchType.searchSubject_browse
                ' The _alpha and _browse suffixes are removed from the name, so browse types read
                ' the same index and link tables as the keyword types.
                Dim strSearchType As String = FirstName(searchType).Replace("_alpha", "").Replace("_browse", "")
                If searchLocID = "0" Then
                    If pageNo >= 1 Then
                        ' The keyword is split into a leading whole number (digits starting 1-9)
                        ' and the rest, rebuilt in the padded number-plus-phrase form used by
                        ' numbersort and phrasesort. For example, "12 angry men" gives "12"
                        ' left-padded to 10 characters followed by "angry men". Both sides pass
                        ' through nlssort with the THAI_DICTIONARY linguistic sort, so the >= test
                        ' compares by that collation. The USE_MERGE comment is an optimizer hint
                        ' for a merge join of the two tables.
                        strSQL = "select phrasedisplay keyword, hit, indexid from (select phrasedisplay, hit, indexid, rownum numrow from (select phrasedisplay, hit, iT.indexid from (select indexid, count(distinct bibid) hit from (select /*+ USE_MERGE(PT,IT) */ iT.indexid, pT.bibid " & _
                        "from lib_i" & strSearchType & " iT, lib_p" & strSearchType & " pT " & _
                        "where iT.indexid = pT.indexid " & _
                        "and nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') >= " & _
                        "nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10)||lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " & _
                        ") group by indexid) indx, lib_i" & strSearchType & " iT where indx.indexid = iT.indexid order by lpad(iT.numbersort, 10), rpad(iT.phrasesort, 100))) where (numrow >= :RowStart) and (numrow <= :RowStop)"
                    Else

                        ' Backward page: entries strictly before the keyword are sorted
                        ' descending, so numrow 1 is the entry nearest the keyword and page -1
                        ' takes the nearest rowsPerPage entries. No outer re-sort follows, so
                        ' these rows come back in descending order.
                        strSQL = "select phrasedisplay keyword, hit, indexid from (select phrasedisplay, hit, indexid, rownum numrow from (select phrasedisplay, hit, iT.indexid " & _
                        "from (select indexid, count(distinct bibid) hit from (select /*+ USE_MERGE(PT,IT) */ iT.indexid, pT.bibid " & _
                        "from lib_i" & strSearchType & " iT, lib_p" & strSearchType & " pT " & _
                        "where iT.indexid = pT.indexid " & _
                        "and nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') < " & _
                        "nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10)||lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " & _
                        ") group by indexid) indx, lib_i" & strSearchType & " iT where indx.indexid = iT.indexid " & _
                        "order by lpad(iT.numbersort, 10) desc, rpad(iT.phrasesort, 100) desc)) where (numrow >= :RowStart) and (numrow <= :RowStop)"

                    End If
                Else
                    If pageNo >= 1 Then
                        ' Location variant: the conditions on i in WHERE mean only entries with an
                        ' active item at the location appear or count toward hit.
                        strSQL = "select phrasedisplay keyword, hit, indexid from (select phrasedisplay, hit, indexid, rownum numrow from (select phrasedisplay, hit, iT.indexid " & _
                        "from (select indexid, count(distinct bibid) hit from (select /*+ USE_MERGE(PT,IT) */ iT.indexid, pT.bibid " & _
                        "from lib_i" & strSearchType & " iT, lib_p" & strSearchType & " pT " & _
                        "left join lib_item i on pT.bibid = i.bibid " & _
                        "where iT.indexid = pT.indexid " & _
                        "and nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') >= " & _
                        "nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10)||lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " & _
                        "and i.locationid=:Location and i.controlstatus<>0 " & _
                        ") group by indexid) indx, lib_i" & strSearchType & " iT where indx.indexid = iT.indexid " & _
                        "order by lpad(iT.numbersort, 10), rpad(iT.phrasesort, 100))) where (numrow >= :RowStart) and (numrow <= :RowStop)"
                    Else

                        strSQL = "select phrasedisplay keyword, hit, indexid from (select phrasedisplay, hit, indexid, rownum numrow from (select phrasedisplay, hit, iT.indexid " & _
                        "from (select indexid, count(distinct bibid) hit from (select /*+ USE_MERGE(PT,IT) */ iT.indexid, pT.bibid " & _
                        "from lib_i" & strSearchType & " iT, lib_p" & strSearchType & " pT " & _
                        "left join lib_item i on pT.bibid = i.bibid " & _
                        "where iT.indexid = pT.indexid " & _
                        "and nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') < " & _
                        "nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))),10)||lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " & _
                        "and i.locationid=:Location and i.controlstatus<>0 " & _
                        ") group by indexid) indx, lib_i" & strSearchType & " iT where indx.indexid = iT.indexid " & _
                        "order by lpad(iT.numbersort, 10) desc, rpad(iT.phrasesort, 100) desc)) where (numrow >= :RowStart) and (numrow <= :RowStop)"
                    End If

                End If

            Case SearchFrom.searchISBN
                If searchLocID = "0" Then
                    If pageNo >= 1 Then
                        ' ISBN/ISSN browse compares the keyword against nlssort of the uppercased
                        ' isbnissn and joins each row to lib_bibinfo for the title. The backward
                        ' variants re-sort their page ascending at the end.
                        strSQL = "select b.bibid, b.isbnissn keyword, f.title from (select rownum mynum, a.* from (select isbn.bibid, isbn.isbnissn " & _
                        "from lib_bibisbn isbn " & _
                        "where (nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''') >= nlssort(:Keyword, 'nls_sort=''THAI_DICTIONARY''')) " & _
                        "order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')) a where rownum <= :RowStop ) b, lib_bibinfo f where (mynum >= :RowStart) and b.bibid = f.bibid"
                    Else
                        strSQL = "select b.bibid, b.isbnissn keyword, f.title from (select rownum mynum, a.* from (select isbn.bibid, isbn.isbnissn " & _
                        "from lib_bibisbn isbn " & _
                        "where (nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''') < nlssort(:Keyword, 'nls_sort=''THAI_DICTIONARY''')) " & _
                        "order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''') desc) a where rownum <= :RowStop ) b, lib_bibinfo f where mynum >= :RowStart and b.bibid = f.bibid " & _
                        "order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')"
                    End If
                Else
                    If pageNo >= 1 Then
                        strSQL = "" & _
  "select b.bibid, b.isbnissn keyword, f.title from (select rownum mynum, a.* from (select isbn.bibid, isbn.isbnissn " & _
          "from lib_bibisbn isbn left join lib_item i on isbn.bibid = i.bibid " & _
          "where (nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''') >= nlssort(:Keyword, 'nls_sort=''THAI_DICTIONARY''')) and i.locationid=:Location and i.controlstatus<>0 " & _
          "order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')) a where rownum <= :RowStop ) b, lib_bibinfo f " & _
          "where (mynum >= :RowStart) and b.bibid = f.bibid"
                    Else
                        strSQL = "" & _
  "select b.bibid, b.isbnissn keyword, f.title from (select rownum mynum, a.* from (select isbn.bibid, isbn.isbnissn " & _
          "from lib_bibisbn isbn left join lib_item i on isbn.bibid = i.bibid " & _
          "where (nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''') < nlssort(:Keyword, 'nls_sort=''THAI_DICTIONARY''')) and i.locationid=:Location and i.controlstatus<>0 " & _
          "order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''') desc) a where rownum <= :RowStop ) b, lib_bibinfo f " & _
          "where mynum >= :RowStart and b.bibid = f.bibid " & _
          "order by nlssort(upper(isbnissn), 'nls_sort=''THAI_DICTIONARY''')"
                    End If
                End If

            Case SearchFrom.searchTitle
                If pageNo >= 1 Then
                    ' Title browse inner-joins lib_srlmarcholding, so only titles whose record has
                    ' holding rows are listed. Rows with 'd' at position 6 of leader are skipped,
                    ' and only postings with tagid '245' count. hit counts distinct records and
                    ' hhit counts holdings, and the location filter applies to the holding's
                    ' locationid.
                    strSQL = "select phrasedisplay keyword, indexid, hit from (select phrasedisplay, hit, indexid, rownum numrow, hhit " & _
                             "from (select phrasedisplay, hit, iT.indexid, hhit from (select indexid, count(distinct bibid) hit, count(holdingid) hhit " & _
                             "from (select iT.indexid, pT.bibid, holdingid " & _
                             "from lib_ititle iT, lib_ptitle pT, lib_srlmarcholding h " & _
                             "where nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') >= nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))), 10)||lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " & _
                             "and iT.indexid = pT.indexid and pT.bibid = H.bibid and substr(leader,6,1) <> 'd' and pt.tagid = '245' " & If(searchLocID = "0", "", "and h.locationid=:Location") & ") group by indexid) indx, lib_ititle iT where indx.indexid = iT.indexid " & _
                             "order by lpad(iT.numbersort, 10), rpad(iT.phrasesort, 100))) where (numrow >= :RowStart) and (numrow <= :RowStop)"
                Else
                    ' The backward title page is re-sorted by phrasedisplay at the end, so it
                    ' displays ascending even though it was selected nearest-first.
                    strSQL = "select phrasedisplay keyword, indexid, hit from (select phrasedisplay, hit, indexid, rownum numrow, hhit from (select phrasedisplay, hit, iT.indexid, hhit " & _
                             "from (select indexid, count(distinct bibid) hit, count(holdingid) hhit from (select iT.indexid, pT.bibid, holdingid from lib_ititle iT, lib_ptitle pT, lib_srlmarcholding h " & _
                             "where nlssort(lpad(numbersort,10)||phrasesort,'nls_sort=''THAI_DICTIONARY''') < nlssort(lpad(lower(trim(regexp_substr(:Keyword1, '^([1-9][0-9]*)'))), 10)||lower(trim(regexp_replace(:Keyword2, '^([1-9][0-9]*)'))),'nls_sort=''THAI_DICTIONARY''') " & _
                             "and iT.indexid = pT.indexid and pT.bibid = H.bibid and substr(leader,6,1) <> 'd' and pt.tagid = '245' " & If(searchLocID = "0", "", "and h.locationid=:Location") & ") " & _
                             "group by indexid) indx, lib_ititle iT " & _
                             "where indx.indexid = iT.indexid " & _
                             "order by lpad(iT.numbersort, 10) desc, rpad(iT.phrasesort, 100) desc)) " & _
                             "WHERE (numrow >= :RowStart) and (numrow <= :RowStop) order by phrasedisplay"

                End If

            Case SearchFrom.searchCallNo_alpha
                ' The keyword is normalized by the configured callnumber scheme (LC, DC or local)
                ' so it compares with callnumsort. Only this type keeps the keyword's case when
                ' bound.
                Select Case BelsaVik.Parameters.getParam("callnumber").ToUpper
                    Case "LC"
                        searchKeyword = BelsaVik.CallNo.normalizedLC(searchKeyword)
                    Case "DC"
                        searchKeyword = BelsaVik.CallNo.normalizedDC(searchKeyword)
                    Case Else
                        searchKeyword = BelsaVik.CallNo.normalizedLocalCall(searchKeyword)
                End Select
                If searchLocID = "0" Then
                    If pageNo >= 1 Then
                        ' distinct applies to the whole selected row, so each call-number index
                        ' entry appears once. The page is cut by rownum and then mynum as
                        ' elsewhere.
                        strSQL = "select b.bibid, b.callnum keyword, f.title from " & _
                                 "(select rownum mynum, a.* from (select distinct(iC.indexid), iC.callnum, iC.callnumsort, iC.bibid " & _
                                 "from lib_icallnumber iC where callnumsort >= :Keyword order by iC.callnumsort) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                                 "where (mynum >= :RowStart) and (b.bibid = f.bibid)"
                    Else
                        ' Backward variant: rows are selected nearest-first by descending
                        ' callnumsort, then re-sorted ascending by callnumsort for display.
                        strSQL = "select b.bibid, b.callnum keyword, f.title from " & _
                                 "(select rownum mynum, a.* from (select distinct(iC.indexid), iC.callnum, iC.callnumsort, iC.bibid " & _
                                 "from lib_icallnumber iC where callnumsort < :Keyword order by iC.callnumsort desc) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                                 "where (mynum >= :RowStart) and (B.bibid = f.bibid) order by b.callnumsort"
                    End If
                Else

                    If pageNo >= 1 Then
                        strSQL = "select b.bibid, b.callnum keyword, f.title from " & _
                                 "(select rownum mynum, a.* from (select distinct(iC.indexid), iC.callnum, iC.callnumsort, iC.bibid " & _
                                 "from lib_icallnumber iC left join lib_item i on iC.bibid = i.bibid where callnumsort >= :Keyword and i.locationid=:Location and i.controlstatus<>0 order by iC.callnumsort) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                                 "where (mynum >= :RowStart) and (b.bibid = f.bibid)"
                    Else
                        strSQL = "select b.bibid, b.callnum keyword, f.title from " & _
                                 "(select rownum mynum, a.* from (select distinct(iC.indexid), iC.callnum, iC.callnumsort, iC.bibid " & _
                                 "from lib_icallnumber iC left join lib_item i on iC.bibid = i.bibid where callnumsort < :Keyword and i.locationid=:Location and i.controlstatus<>0 order by iC.callnumsort desc) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                                 "where (mynum >= :RowStart) and (B.bibid = f.bibid) order by b.callnumsort"
                    End If
                End If
            Case SearchFrom.searchBarcode_alpha
                If pageNo >= 1 Then
                    ' Barcode, itemID and accession browses apply upper() to both sides, so the
                    ' lowercased keyword literal still compares without regard to case. Their
                    ' backward variants sort the page back into ascending phrase order.
                    strSQL = "select b.itemid, b.bibid, b.phrase keyword, f.title from (select rownum mynum, a.* from (select i.itemid, i.bibid, i.barcode phrase from lib_item i " & _
                             "where upper(i.barcode) >= upper(:Keyword) " & (If(searchLocID = "0", "", "and i.locationid=:Location")) & " and i.controlstatus<>0 order by upper(i.barcode)) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                             "where (mynum >= :RowStart) and (b.bibid = f.bibid)"
                Else
                    strSQL = "select b.itemid, b.bibid, b.phrase keyword, f.title from (select rownum mynum, a.* from (select i.itemid, i.bibid, i.barcode phrase from lib_item i " & _
                             "where upper(i.barcode) < upper(:Keyword) " & (If(searchLocID = "0", "", "and i.locationid=:Location")) & " and i.controlstatus<>0 order by upper(i.barcode) desc) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                             "where (mynum >= :RowStart) and (b.bibid = f.bibid) order by phrase"
                End If

            Case SearchFrom.searchControlNo_alpha
                If searchLocID = "0" Then
                    If pageNo >= 1 Then
                        ' Control-number browse compares bibid with the keyword directly, with no
                        ' case folding on the column, while the keyword itself is bound
                        ' lowercased.
                        strSQL = "select b.bibid, b.phrase keyword, b.title, b.bibstatusid from (select rownum mynum, a.* from (select distinct f.bibid, f.bibid phrase, title, f.bibstatusid from lib_bibinfo f " & _
                                 "where (f.bibid >= :Keyword) " & _
                                 "order by f.bibid) a where rownum <= :RowStop) b where (mynum >= :RowStart)"
                    Else
                        strSQL = "select b.bibid, b.phrase keyword, b.title, b.bibstatusid from (select rownum mynum, a.* from (select distinct f.bibid, f.bibid phrase, title, f.bibstatusid from lib_bibinfo f " & _
                                 "where (f.bibid < :Keyword) " & _
                                 "order by f.bibid desc) a where rownum <= :RowStop) b where (mynum >= :RowStart) order by phrase"
                    End If
                Else
                    If pageNo >= 1 Then
                        strSQL = "select b.bibid, b.phrase keyword, b.title, b.bibstatusid from (select rownum mynum, a.* from (select distinct f.bibid, f.bibid phrase, title, f.bibstatusid from lib_bibinfo f " & _
                                 "left join lib_item i on f.bibid = i.bibid where (f.bibid >= :Keyword) and i.locationid=:Location and i.controlstatus<>0 order by f.bibid) a where rownum <= :RowStop) b where (mynum >= :RowStart)"
                    Else
                        strSQL = "select b.bibid, b.phrase keyword, b.title, b.bibstatusid from (select rownum mynum, a.* from (select distinct f.bibid, f.bibid phrase, title, f.bibstatusid from lib_bibinfo f " & _
                                 "left join lib_item i on f.bibid = i.bibid where (f.bibid < :Keyword) and i.locationid=:Location and i.controlstatus<>0 order by f.bibid desc) a where rownum <= :RowStop) b where (mynum >= :RowStart) order by phrase"
                    End If
                End If

            Case SearchFrom.searchItemID_alpha
                If pageNo >= 1 Then
                    strSQL = "select b.itemid, b.bibid, b.phrase keyword, f.title from (select rownum mynum, a.* from (select i.itemid, i.bibid, i.itemid phrase from lib_item i " & _
                             "where upper(i.itemid) >= upper(:Keyword) " & (If(searchLocID = "0", "", "and i.locationid=:Location")) & " and i.controlstatus<>0 order by upper(i.itemid)) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                             "where (mynum >= :RowStart) and (b.bibid = f.bibid)"
                Else
                    strSQL = "select b.itemid, b.bibid, b.phrase keyword, f.title from (select rownum mynum, a.* from (select i.itemid, i.bibid, i.itemid phrase from lib_item i " & _
                             "where upper(i.itemid) < upper(:Keyword) " & (If(searchLocID = "0", "", "and i.locationid=:Location")) & " and i.controlstatus<>0 order by upper(i.itemid) desc) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                             "where (mynum >= :RowStart) and (b.bibid = f.bibid) order by phrase"
                End If

            Case SearchFrom.searchAccession_alpha
                If pageNo >= 1 Then
                    strSQL = "select b.itemid, b.bibid, b.phrase keyword, f.title from (select rownum mynum, a.* from (select i.itemid, i.bibid, i.accessionno phrase from lib_item i " & _
                             "where upper(i.accessionno) >= upper(:Keyword) " & (If(searchLocID = "0", "", "and i.locationid=:Location")) & " and i.controlstatus<>0 order by upper(i.accessionno)) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                             "where (mynum >= :RowStart) and (b.bibid = f.bibid)"
                Else
                    strSQL = "select b.itemid, b.bibid, b.phrase keyword, f.title from (select rownum mynum, a.* from (select i.itemid, i.bibid, i.accessionno phrase from lib_item i " & _
                             "where upper(i.accessionno) < upper(:Keyword) " & (If(searchLocID = "0", "", "and i.locationid=:Location")) & " and i.controlstatus<>0 order by upper(i.accessionno) desc) a where rownum <= :RowStop) b, lib_bibinfo f " & _
                             "where (mynum >= :RowStart) and (b.bibid = f.bibid) order by phrase"
                End If

        End Select

        Select Case searchType
            Case SearchFrom.searchName, SearchFrom.searchAuthor, SearchFrom.searchSubject
                searchKeyword = searchKeyword.Replace(",", " ")
                searchKeyword = searchKeyword.Replace("  ", " ")
        End Select

        Dim keywordLiteral As String
        ' Call-number browse binds its normalized keyword unchanged; every other browse type binds
        ' the keyword lowercased.
        If searchType = searchType.searchCallNo_alpha Then
            keywordLiteral = toSqlLiteral(searchKeyword)
        Else
            keywordLiteral = toSqlLiteral(searchKeyword.ToLower)
        End If
        ' Row bounds use the absolute page number, so page 2 and page -2 cover the same positions
        ' in opposite directions: at 20 rows both give RowStart 20*2-19 = 21 and RowStop 40. Page
        ' 0 gives RowStop 0, which no row number satisfies, so it returns no rows. Keyword1 and
        ' Keyword2 carry the same literal as Keyword for queries that use the keyword twice.
        Dim alphaValues As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
            {"Keyword1", keywordLiteral},
            {"Keyword2", keywordLiteral},
            {"Keyword", keywordLiteral},
            {"Location", toSqlLiteral(searchLocID)},
            {"RowStart", CStr(rowsPerPage * (Math.Abs(pageNo)) - (rowsPerPage - 1))},
            {"RowStop", CStr(Math.Abs(pageNo) * rowsPerPage)}
        }
        strSQL = bindValues(strSQL, alphaValues)

        ' A type with no browse case leaves strSQL empty, so no query runs and searchResult stays
        ' the empty list set earlier.
        If strSQL <> "" Then

            Dim db As DbExecute = New DbExecute()

            ' No parameter array is passed because every value is already written into the text.
            Dim dt As DataTable = db.GetRows(strSQL)
            If db.GetError <> "" Then
                ' On error the message uses its own dotted code, and the empty list set earlier
                ' remains the result.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            searchResult = New List(Of FrmSearch.SearchResult)


            ' Same column-guarded mapping as the keyword path: item browses carry itemid,
            ' control-number browses carry bibstatusid, and heading browses carry indexid and hit.
            searchResult = (From r As DataRow In dt Select New FrmSearch.SearchResult With {
                        .indexid = If(dt.Columns.Contains("indexid") = True, r.Item("indexid").ToString, ""),
                        .likeKeyword = If(dt.Columns.Contains("keyword") = True, r.Item("keyword").ToString, ""),
                        .hit = If(dt.Columns.Contains("hit") = True, r.Item("hit").ToString, ""),
                        .bibid = If(dt.Columns.Contains("bibid") = True, r.Item("bibid").ToString, ""),
                        .title = If(dt.Columns.Contains("title") = True, r.Item("title").ToString, ""),
                        .itemid = If(dt.Columns.Contains("itemid") = True, r.Item("itemid").ToString, ""),
                        .bibstatusid = If(dt.Columns.Contains("bibstatusid") = True, r.Item("bibstatusid").ToString, "")
                        }).ToList
        End If
    End Sub

    ''' <summary>
    ''' One search request as stored by AddCommand: the raw key, which each builder cleans later;
    ''' the SearchFrom type that picks the query; and the location ID, where "0" means all
    ''' locations.
    ''' </summary>
    Public Structure CommandPart
        Property searchKey As String
        Property searchType As BelsaVik.SearchFrom
        Property searchLocID As String
    End Structure
End Class
