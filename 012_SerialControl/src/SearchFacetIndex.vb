Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports BelsaVik.Database
''' <summary>
''' The facet lists of the article index search (FrmMainJindxSearch): authors, subjects, branches,
''' publication years and languages of the indexed articles that the search's facet source
''' selects, counted and loaded in the background as SearchFacetFmIssue does for its screen.
''' The source selects jmarcid (article searches) or bibid (journal searches).
''' </summary>
Public Class SearchFacetIndex
    Public Enum FacetType
        Author = 0
        Subject = 1
        Location = 2
        Pubyear = 3
        Language = 4
    End Enum
    Private WithEvents bgwFacet As BackgroundWorker
    Public Event facetCompleted(ByVal value As Dictionary(Of FacetType, List(Of String)))
    Public Property existFacet As New Dictionary(Of FacetType, String)

    Public Sub Search(ByVal strSQL As FrmMainJindxSearch.ListSQL)
        If bgwFacet IsNot Nothing Then bgwFacet.Dispose()
        bgwFacet = New BackgroundWorker
        bgwFacet.RunWorkerAsync(strSQL)
    End Sub

    Private Sub bgwFacet_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwFacet.DoWork
        Dim objSQL As FrmMainJindxSearch.ListSQL = TryCast(e.Argument, FrmMainJindxSearch.ListSQL)
        If objSQL Is Nothing OrElse String.IsNullOrEmpty(objSQL.Facet) Then Exit Sub
        Dim param As SQLParam() = If(objSQL.FacetParam Is Nothing, New SQLParam() {}, objSQL.FacetParam.ToArray)
        ' The articles the source selects, with their filter rows, joined on the source's column.
        Dim key As String = If(Regex.IsMatch(objSQL.Facet, "^\s*select\s+distinct\s+[\w.]*jmarcid", RegexOptions.IgnoreCase), "jmarcid", "bibid")
        Dim articles As String = "lib_srljfilter f join (" & objSQL.Facet & ") src on f." & key & "=src." & key & " " &
            "join lib_srljmarcindex m on m.jmarcid=f.jmarcid and m.checkinid is not null "
        Dim facetDict As New Dictionary(Of FacetType, List(Of String))
        Dim db As New DbExecute
        Dim queries As New Dictionary(Of FacetType, String) From {
            {FacetType.Pubyear, "select f.pubbeyear val from " & articles & "where f.pubbeyear is not null"},
            {FacetType.Location, "select l.locationinitial||' - '||l.locationnamethai val from " & articles & "join lib_location l on l.locationid=f.locationid"},
            {FacetType.Author, "select a.phrasedisplay val from " & articles & "join lib_pjauthor p on p.jmarcid=f.jmarcid join lib_ijauthor a on a.indexid=p.indexid"},
            {FacetType.Subject, "select s.phrasedisplay val from " & articles & "join lib_pjsubject p on p.jmarcid=f.jmarcid join lib_ijsubject s on s.indexid=p.indexid"},
            {FacetType.Language, "select g.langnameeng val from " & articles & "join lib_language g on g.langcode=f.lang"}}
        For Each q In queries
            If existFacet.ContainsKey(q.Key) Then Continue For
            Dim dt As DataTable = db.GetRows(q.Value, param)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Continue For
            ' Years group on their first run of three or more digits ("c1998." gives 1998).
            Dim values = From r As DataRow In dt.Rows
                         Let v = If(q.Key = FacetType.Pubyear, Regex.Match(r("val").ToString, "[0-9]{3,}").Value, r("val").ToString)
                         Where v <> ""
                         Group By v Into Count()
                         Order By v
                         Select v & " (" & Count & ")"
            facetDict.Add(q.Key, values.ToList)
        Next
        e.Result = facetDict
    End Sub

    Private Sub bgwFacet_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwFacet.RunWorkerCompleted
        RaiseEvent facetCompleted(CType(e.Result, Dictionary(Of FacetType, List(Of String))))
    End Sub
End Class
