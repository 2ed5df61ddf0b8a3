Imports BelsaVik.Database
''' <summary>
''' The advanced search of FrmSearchfromIssue: the condition rows (and/or, not, field, operation,
''' value, group) become one query over the articles of checked-in issues (lib_srljfilter), paged,
''' with the facet source SearchFacetFmIssue counts from.
''' </summary>
Public Class SearchAdvanceFmIssue
    Const formID As Integer = 16
    Private listLocation As List(Of FrmSearchfromIssue.Locations)
    Private listLanguage As List(Of FrmSearchfromIssue.Languages)
    Private searchFacet As New SearchFacetFmIssue
    Public Event facetLoadCompleted(facet As Dictionary(Of SearchFacetFmIssue.FacetType, List(Of String)))

    Public Property perpage As Integer
    Public Property totalRecord As Integer
    Public Property searchResult As New List(Of FrmSearchfromIssue.SearchResult)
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

    Public Sub New(listLocation As List(Of FrmSearchfromIssue.Locations), listLanguage As List(Of FrmSearchfromIssue.Languages), perpage As Integer)
        Me.listLocation = listLocation
        Me.listLanguage = listLanguage
        Me.perpage = perpage
        AddHandler searchFacet.facetCompleted, Sub(value) RaiseEvent facetLoadCompleted(value)
    End Sub

    Public Sub AddCommand(andOr As String, negative As Boolean, field As String, fieldtype As BelsaVik.AdvSearchFrom, operation As String, value As String, group As String)
        searchPart.Add(New CommandPart With {.andOr = andOr, .negative = negative, .field = field, .fieldtype = fieldtype, .operation = operation, .value = value, .group = group})
    End Sub

    Public Function AddFacet(facet As KeyValuePair(Of SearchFacetFmIssue.FacetType, String)) As Boolean
        If searchFacet.existFacet.Contains(facet) Then Return False
        searchFacet.existFacet.Add(facet.Key, facet.Value)
        Return True
    End Function

    Public Sub Search(pageNo As Integer)
        Dim sql As FrmSearchfromIssue.ListSQL = GenerateSQL(pageNo)
        Dim db As New DbExecute
        searchResult = New List(Of FrmSearchfromIssue.SearchResult)
        totalRecord = db.ExecuteScalar(sql.Total, sql.TotalParam.ToArray)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If totalRecord > 0 Then
            Dim dt As DataTable = db.GetRows(sql.Search, sql.SearchParam.ToArray)
            If dt IsNot Nothing Then
                searchResult = (From r As DataRow In dt.Rows Select New FrmSearchfromIssue.SearchResult With {
                    .jmarcid = r("jmarcid").ToString, .bibid = r("bibid").ToString, .title = r("title").ToString,
                    .likeKeyword = r("title").ToString, .hit = "1"}).ToList
            End If
        End If
        searchFacet.Search(sql)
    End Sub

    ''' <summary>The column each field searches; the branch and language fields take the chosen id or code.</summary>
    Private Function FieldColumn(t As BelsaVik.AdvSearchFrom) As String
        Select Case t
            Case BelsaVik.AdvSearchFrom.Jnl_Title : Return "lower(b.title)"
            Case BelsaVik.AdvSearchFrom.Serial_ArticleTitle : Return "lower(f.title)"
            Case BelsaVik.AdvSearchFrom.Serial_Creator : Return "lower(f.author)"
            Case BelsaVik.AdvSearchFrom.Serial_Subject : Return "lower((select max(s.phrasedisplay) from lib_pjsubject p, lib_ijsubject s where p.indexid=s.indexid and p.jmarcid=f.jmarcid))"
            Case BelsaVik.AdvSearchFrom.Jnl_Issn : Return "lower((select max(isbnissn) from lib_bibisbn i where i.bibid=f.bibid))"
            Case BelsaVik.AdvSearchFrom.Loc_Id : Return "f.locationid"
            Case BelsaVik.AdvSearchFrom.Jnl_Language : Return "f.lang"
            Case Else : Return "f.bibid"
        End Select
    End Function

    Private Function GenerateSQL(pageNo As Integer) As FrmSearchfromIssue.ListSQL
        Dim prms As New List(Of SQLParam)
        Dim groups As New Dictionary(Of String, String)
        For Each part In searchPart
            If part.value = "" AndAlso part.operation <> "Is null" AndAlso part.operation <> "Is not null" Then Continue For
            Dim value As String = part.value
            If part.fieldtype = BelsaVik.AdvSearchFrom.Loc_Id Then
                value = If(listLocation.FirstOrDefault(Function(l) l.LocationName = part.value) Is Nothing, part.value, listLocation.First(Function(l) l.LocationName = part.value).LocationID)
            ElseIf part.fieldtype = BelsaVik.AdvSearchFrom.Jnl_Language Then
                value = If(listLanguage.FirstOrDefault(Function(l) l.LangName = part.value) Is Nothing, part.value, listLanguage.First(Function(l) l.LangName = part.value).LangCode)
            End If
            Dim col As String = FieldColumn(part.fieldtype)
            Dim name As String = ":v" & prms.Count
            Dim cond As String
            Select Case part.operation
                Case "Is null" : cond = col & " is null"
                Case "Is not null" : cond = col & " is not null"
                Case "Like" : cond = col & " like " & name : prms.Add(New SQLParam(name, "%" & value.ToLower & "%"))
                Case "Start with" : cond = col & " like " & name : prms.Add(New SQLParam(name, value.ToLower & "%"))
                Case "End with" : cond = col & " like " & name : prms.Add(New SQLParam(name, "%" & value.ToLower))
                Case "<>" : cond = col & " <> " & name : prms.Add(New SQLParam(name, value.ToLower))
                Case Else : cond = col & " = " & name : prms.Add(New SQLParam(name, If(col.StartsWith("lower"), value.ToLower, value)))
            End Select
            If part.negative Then cond = "not (" & cond & ")"
            Dim g As String = If(part.group, "")
            Dim op As String = If(part.andOr = "Or", " or ", " and ")
            If Not groups.ContainsKey(g) Then
                groups.Add(g, If(groups.Count = 0, "", op) & "(" & cond)
            Else
                groups(g) &= op & cond
            End If
        Next
        Dim where As String = String.Join("", groups.Values.Select(Function(v) v & ")"))
        If where = "" Then where = "1=1"
        Dim from As String = "from lib_srljfilter f join lib_srljmarcindex m on m.jmarcid=f.jmarcid and m.checkinid is not null " &
            "left join lib_bibinfo b on b.bibid=f.bibid where " & where
        Dim stopRow As Integer = pageNo * perpage
        Return New FrmSearchfromIssue.ListSQL With {
            .Total = "select count(distinct f.jmarcid) " & from, .TotalParam = prms,
            .Search = "select * from (select x.*, rownum numrow from (select distinct f.jmarcid, f.bibid, f.title " & from & " order by f.title) x) where numrow between " & (stopRow - perpage + 1) & " and " & stopRow,
            .SearchParam = prms,
            .Facet = "select distinct f.jmarcid, f.bibid " & from, .FacetParam = prms}
    End Function
End Class
