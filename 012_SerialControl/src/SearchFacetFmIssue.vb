' Builds facet lists (publication year, location, author, subject and language) for an issue
' search on a background thread. Search starts a new BackgroundWorker with the caller's query
' object. DoWork wraps that object's Facet SQL as a subquery in one query per facet that
' existFacet does not already hold, groups the rows and formats each group as "value (count)".
' RunWorkerCompleted stores the finished dictionary and raises facetCompleted with it. Callers
' fill existFacet before calling Search, because DoWork reads it on the worker thread to decide
' which facets to skip.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports BelsaVik.Database
Public Class SearchFacetFmIssue
    Private Const formID As Integer = 16
    Public Enum FacetType
        Author = 0
        Subject = 1
        Location = 2
        Pubyear = 3
        Language = 4
    End Enum
    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to each new worker that Search assigns to
    ''' this field.
    ''' </summary>
    Private WithEvents bgwFacet As BackgroundWorker
    Public Event facetCompleted(ByVal value As Dictionary(Of FacetType, List(Of String)))
    Private _facetDict As Dictionary(Of FacetType, List(Of String))
    ''' <summary>
    ''' A key here stops the matching facet query from running. The string values are not read in
    ''' this class.
    ''' </summary>
    Public Property existFacet As New Dictionary(Of FacetType, String)

    ''' <summary>
    ''' Each call disposes the previous worker and starts a fresh one, passing the query object
    ''' through as the DoWork argument.
    ''' </summary>
    Public Sub Search(ByVal strSQL As FrmSearchfromIssue.ListSQL)
        If bgwFacet IsNot Nothing Then bgwFacet.Dispose()
        bgwFacet = New BackgroundWorker
        bgwFacet.WorkerReportsProgress = True
        bgwFacet.WorkerSupportsCancellation = True
        bgwFacet.RunWorkerAsync(strSQL)
    End Sub

    Private Sub bgwFacet_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwFacet.DoWork
        ' Any other argument type ends the work without setting e.Result, so facetCompleted is
        ' raised with Nothing.
        If e.Argument Is Nothing OrElse Not (TypeOf e.Argument Is FrmSearchfromIssue.ListSQL) Then Exit Sub
        Dim objSQL As FrmSearchfromIssue.ListSQL = CType(e.Argument, FrmSearchfromIssue.ListSQL)
        Dim strFrom As String = objSQL.Facet
        Dim param As List(Of SQLParam) = objSQL.FacetParam
        ' One parameter list serves every facet query, since each one embeds the same strFrom
        ' text.
        If param Is Nothing Then param = New List(Of SQLParam)
        ' A facet gets a key only when it is not skipped and its query returns rows, so readers of
        ' this dictionary must not assume all five keys exist.
        Dim facetDict As New Dictionary(Of FacetType, List(Of String))
        Dim sql As String = ""
        Dim dt As DataTable
        Dim q As EnumerableRowCollection(Of DataRow)
        Dim db As New DbExecute

        '==================================================================== published_date 
        If Not Me._existFacet.ContainsKey(FacetType.Pubyear) Then
            sql = "select pubbeyear from lib_srljfilter a, " &
                "(" & strFrom & ") b, lib_srljmarcindex c " &
                "where a.jmarcid=b.jmarcid " &
                "and c.checkinid is not null " &
                "and pubbeyear is not null"
            dt = db.GetRows(sql, param.ToArray)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                q = dt.AsEnumerable
                ' Each year is cut down to its first run of three or more digits. For example,
                ' "c1998." groups as "1998", and a value with no such run gives "", which the
                ' Where clause drops. Four rows with that year appear as "1998 (4)".
                facetDict.Add(FacetType.Pubyear, _
                (From p In q
                       Group p By key = Regex.Match(p.Field(Of String)("pubbeyear"), "[0-9]{3,}").ToString Into Group
                Where key <> ""
                Order By key
                Select key & " (" & Group.Count & ")").ToList)
            End If
        End If
        '================================================= ตำแหน่ง
        If Not Me._existFacet.ContainsKey(FacetType.Location) Then
            sql = "select locationinitial||' - '||locationnamethai locationnamethai " &
                "from lib_location a, lib_srljfilter b, " &
                "(" & strFrom & ") c " &
                "where b.bibid=c.bibid and a.locationid=b.locationid and b.checkinid is not null"
            dt = db.GetRows(sql, param.ToArray)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                q = dt.AsEnumerable
                ' The key is the column built in SQL as initial, " - " and name, so identical
                ' pairs collapse into one entry with their row count.
                facetDict.Add(FacetType.Location, _
                         (From p In q
                         Group p By key = p.Field(Of String)("locationnamethai") Into Group
                         Order By key
                         Select key & " (" & Group.Count & ")").ToList)
            End If
        End If
        '===================================================================== author 
        If Not Me._existFacet.ContainsKey(FacetType.Author) Then
            sql = "select phrasedisplay from lib_ijauthor a, " &
                "lib_pjauthor b, " &
                "(" & strFrom & ") c," &
                "lib_srljfilter d, lib_srljmarcindex e " &
                "where a.indexid=b.indexid and b.jmarcid=c.jmarcid and b.jmarcid=d.jmarcid and e.checkinid is not null"
            dt = db.GetRows(sql, param.ToArray)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                q = dt.AsEnumerable
                ' Only author counts use a thousands separator, so 1234 shows as "1,234". ToString
                ' on the row value turns a null column into "" instead of failing.
                facetDict.Add(FacetType.Author, _
                (From p In q
                       Group p By key = p("phrasedisplay").ToString Into Group
                Order By key
                Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If
        End If
        '================================================================ subject 
        If Not Me._existFacet.ContainsKey(FacetType.Subject) Then
            sql = "select phrasedisplay from lib_ijsubject a, " &
                "lib_pjsubject b, " &
                "(" & strFrom & ") c,lib_srljfilter d, lib_srljmarcindex e " &
                "where b.jmarcid=c.jmarcid and a.indexid=b.indexid and b.jmarcid=d.jmarcid and e.checkinid is not null"
            dt = db.GetRows(sql, param.ToArray)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                q = dt.AsEnumerable
                facetDict.Add(FacetType.Subject, _
                         (From p In q
                        Group p By key = p.Field(Of String)("phrasedisplay") Into Group
                        Order By key
                        Select key & " (" & Group.Count & ")").ToList)
            End If
        End If
        '================================================================ language 
        If Not Me._existFacet.ContainsKey(FacetType.Language) Then
            sql = "select langnameeng from lib_language a, lib_srljfilter b, " &
                "(" & strFrom & ") c,lib_srljmarcindex d " &
                "where b.jmarcid=c.jmarcid and a.langcode=b.lang  and b.jmarcid=d.jmarcid and d.checkinid is not null"
            dt = db.GetRows(sql, param.ToArray)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                q = dt.AsEnumerable
                facetDict.Add(FacetType.Language, _
                        (From p In q
                        Group p By key = p.Field(Of String)("langnameeng") Into Group
                        Order By key
                        Select key & " (" & Group.Count & ")").ToList)
            End If
        End If
        ' The dictionary is handed back through e.Result, and RunWorkerCompleted reads it on the
        ' caller's side.
        e.Result = facetDict
    End Sub

    Private Sub bgwFacet_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwFacet.RunWorkerCompleted
        ' Reading e.Result rethrows when DoWork ended with an exception, so the event below is
        ' raised only after DoWork returns normally.
        _facetDict = CType(e.Result, Dictionary(Of FacetType, List(Of String)))
        RaiseEvent facetCompleted(_facetDict)
    End Sub
End Class
