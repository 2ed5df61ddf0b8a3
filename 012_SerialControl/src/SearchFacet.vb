''' <summary>
''' Builds facet lists (publication year, location, subject, language) for a serial holding search
''' on a background thread and returns them through the facetCompleted event. Search discards any
''' previous worker and starts a new one with the search's ListSQL. DoWork runs one grouped query
''' per facet type that is not already a key in existFacet, skipping the others. RunWorkerCompleted
''' stores the resulting dictionary in _facetDict and raises the event.
''' </summary>
Public Class SearchFacet
    Const formID As Integer = 16
    Private WithEvents bgwFacet As System.ComponentModel.BackgroundWorker
    Event facetCompleted(ByVal value As Dictionary(Of FacetType, List(Of String)))
    Private _facetDict As Dictionary(Of FacetType, List(Of String))
    Property existFacet As New Dictionary(Of FacetType, String)


    Sub Search(ByVal strSQL As FrmMainHoldingSearch.ListSQL)


        ' Because bgwFacet is WithEvents, assigning a new worker unhooks the old one's handlers,
        ' so an earlier search still running no longer delivers its result here.
        If Not bgwFacet Is Nothing Then bgwFacet.Dispose()
        bgwFacet = New System.ComponentModel.BackgroundWorker
        bgwFacet.WorkerReportsProgress = True
        bgwFacet.WorkerSupportsCancellation = True

        bgwFacet.RunWorkerAsync(strSQL)

    End Sub

    Private Sub bgwFacet_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwFacet.DoWork
        ' Leaving early sets no e.Result, so facetCompleted is raised with Nothing.
        If e.Argument Is Nothing OrElse Not TypeOf (e.Argument) Is FrmMainHoldingSearch.ListSQL Then Exit Sub

        Dim strsql As FrmMainHoldingSearch.ListSQL = e.Argument
        ' Facet is SQL text spliced into each query as a subquery joined on bibid, and FacetParam
        ' supplies its bind values, or an empty list when it is Nothing.
        Dim facet = strsql.Facet
        Dim param = strsql.FacetParam
        If param Is Nothing Then param = New List(Of BelsaVik.Database.SQLParam)

        Dim _dict As New Dictionary(Of FacetType, List(Of String))
        Dim sql As String = ""
        Dim dtb As DataTable
        Dim exesql As BelsaVik.Database.DbExecute

        exesql = New BelsaVik.Database.DbExecute()

        ' Each facet query runs only when the type is absent from existFacet, read here through
        ' its backing field.
        If Not _existFacet.ContainsKey(FacetType.Pubyear) Then
            ' Every facet query keeps only holdings whose leader has no 'd' at position 6
            ' (1-based). All but the location query also require mattypeid '2'.
            sql = "select pubbeyear from lib_bibinfo a, (" & facet & ") b, lib_srlmarcholding c where a.bibid=b.bibid and mattypeid ='2' and a.bibid=c.bibid and substr(leader,6,1) <> 'd' and pubbeyear is not null"
            dtb = exesql.GetRows(sql, param.ToArray)
            If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 Then
                Dim enm = dtb.AsEnumerable
                ' The key is the first run of three or more digits, so "c1998." groups as "1998".
                ' Values with no such run give "" and are dropped. Each entry reads like "1998
                ' (1,234)", sorted as text.
                _dict.Add(FacetType.Pubyear, (From r In enm Group By key = System.Text.RegularExpressions.Regex.Match(r("pubbeyear").ToString, "[0-9]{3,}").ToString _
                       Into Group Where key <> ""
                       Order By key
                       Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If

        End If

        If Not _existFacet.ContainsKey(FacetType.Location) Then
            sql = "select locationinitial||' - '||locationnamethai locationnamethai from lib_location a, lib_srlmarcholding b, (" & facet & ") c where b.bibid=c.bibid and a.locationid=b.locationid and substr(leader,6,1) <> 'd'"
            dtb = exesql.GetRows(sql, param.ToArray)
            If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 Then
                Dim enm = dtb.AsEnumerable
                ' Groups by the full "initial - name" label, and entries are sorted as text.
                _dict.Add(FacetType.Location, (From r In enm Group By key = r("locationnamethai").ToString _
                        Into Group
                        Order By key
                        Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)

            End If
        End If

        If Not _existFacet.ContainsKey(FacetType.Subject) Then
            ' Each matching lib_psubject row counts once, so a title with several subjects adds to
            ' several entries.
            sql = "select phrasedisplay from lib_isubject a, lib_psubject b, (" & facet & ") c,lib_bibinfo d, lib_srlmarcholding e where b.bibid=c.bibid and a.indexid=b.indexid and b.bibid=d.bibid and mattypeid='2' and b.bibid=e.bibid and substr(leader,6,1) <> 'd'"
            dtb = exesql.GetRows(sql, param.ToArray)
            If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 Then
                Dim enm = dtb.AsEnumerable
                _dict.Add(FacetType.Subject, (From r In enm Group By key = r("phrasedisplay").ToString _
                       Into Group
                       Order By key
                       Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If
        End If

        If Not _existFacet.ContainsKey(FacetType.Language) Then
            sql = "select langnameeng from lib_language a, lib_bibinfo b, (" & facet & ") c,lib_srlmarcholding d where b.bibid=c.bibid and a.langcode=b.lang and mattypeid ='2' and b.bibid=d.bibid and substr(leader,6,1) <> 'd'"
            dtb = exesql.GetRows(sql, param.ToArray)
            If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 Then
                Dim enm = dtb.AsEnumerable
                _dict.Add(FacetType.Language, (From r In enm Group By key = r("langnameeng").ToString _
                       Into Group
                       Order By key
                       Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If
        End If

        ' A facet whose query returns no rows is left out of the dictionary, not added as an empty
        ' list.
        e.Result = _dict
    End Sub

    Private Sub bgwFacet_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwFacet.RunWorkerCompleted
        ' Runs after DoWork ends. The result is the dictionary DoWork built, or Nothing when it
        ' exited early.
        _facetDict = e.Result
        RaiseEvent facetCompleted(_facetDict)
    End Sub

    Enum FacetType
        Subject = 0
        Location = 1
        Pubyear = 2
        Language = 3
    End Enum
End Class
