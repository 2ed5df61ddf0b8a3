Imports System.Text.RegularExpressions

#Region "Cache Facet"
Public Class SearchFacet
    Private Const formID As Integer = 16

    ''' <summary>
    ''' With WithEvents, assigning a new worker moves the DoWork and RunWorkerCompleted handlers
    ''' onto it, so a worker replaced by a later Search no longer reaches these handlers.
    ''' </summary>
    Private WithEvents bgwFacet As System.ComponentModel.BackgroundWorker
    Public Event facetCompleted(value As Dictionary(Of FacetType, List(Of String)))

    Private _facetDict As Dictionary(Of FacetType, List(Of String))

    ''' <summary>
    ''' Only the keys are read here: any facet type present is skipped by DoWork, and the string
    ''' values are unused in this class.
    ''' </summary>
    Public Property existFacet As Dictionary(Of FacetType, String)

    Public Sub New()
        existFacet = New Dictionary(Of FacetType, String)
    End Sub

    ''' <summary>
    ''' Each call starts a fresh worker, and the result arrives only through facetCompleted.
    ''' </summary>
    Public Sub Search(ByVal strSQL As FrmSearch.ListSQL)
        If bgwFacet IsNot Nothing Then bgwFacet.Dispose()

        bgwFacet = New System.ComponentModel.BackgroundWorker()
        With bgwFacet
            .WorkerReportsProgress = True
            .WorkerSupportsCancellation = True

            'Starts the asynchronous operation.
            .RunWorkerAsync(strSQL)
        End With

    End Sub

    Private Sub bgwFacet_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwFacet.DoWork
        ' Leaves e.Result as Nothing, so facetCompleted is then raised with Nothing rather than an
        ' empty dictionary.
        If e.Argument Is Nothing OrElse Not TypeOf e.Argument Is FrmSearch.ListSQL Then Exit Sub

        Dim listSQL As FrmSearch.ListSQL = CType(e.Argument, FrmSearch.ListSQL)
        ' Facet is spliced in as a derived table that must expose a bibid column, which every
        ' query below joins on.
        Dim facet As String = listSQL.Facet

        Dim facetParam As List(Of BelsaVik.Database.SQLParam) = listSQL.FacetParam

        If facetParam Is Nothing Then
            facetParam = New List(Of BelsaVik.Database.SQLParam)
        End If

        ' This local shadows the field of the same name; the field is set only in the completed
        ' handler.
        Dim _facetDict As New Dictionary(Of FacetType, List(Of String))
        Dim sql As String = ""

        Dim row As DataTable
        Dim rowEnum As EnumerableRowCollection(Of DataRow)

        Dim _dbe As New BelsaVik.Database.DbExecute

        '1.Facet-Lib_Bibinfo List
        If Not _existFacet.ContainsKey(FacetType.Pubyear) Then

            sql = "select pubbeyear from lib_bibinfo a, (" & facet & ") b where a.bibid=b.bibid and pubbeyear is not null"

            row = _dbe.GetRows(sql, facetParam.ToArray)

            ' A query with no rows leaves its facet type out of the dictionary instead of adding
            ' an empty list.
            If row IsNot Nothing AndAlso row.Rows.Count > 0 Then
                rowEnum = row.AsEnumerable
                ' Keys are the first run of three or more digits, so "c2005." and "2005" both
                ' group as "2005", and rows without such a run are dropped. Keys sort as text, so
                ' "999" follows "2005". Three matching rows give "2005 (3)", and a count of 1234
                ' shows as "1,234".
                _facetDict.Add(FacetType.Pubyear, (From r In rowEnum
                                                   Group r By key = Regex.Match(r("pubbeyear").ToString, "[0-9]{3,}").ToString Into Group
                                                   Where Not key = ""
                                                   Order By key Ascending
                                                   Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If

        End If


        '2.Facet-Lib_Item List
        If Not _existFacet.ContainsKey(FacetType.Location) Then
            ' Joins through lib_item, so a location's count is the number of items held there, not
            ' of titles. The label is the initial and the name joined with " - ".
            sql = "select locationinitial||' - '||locationnamethai locationnamethai from lib_location a, lib_item b, (" & facet & ") c where b.bibid=c.bibid and a.locationid=b.locationid"
            row = _dbe.GetRows(sql, facetParam.ToArray)
            If row IsNot Nothing AndAlso row.Rows.Count > 0 Then
                rowEnum = row.AsEnumerable
                _facetDict.Add(FacetType.Location, (From r In rowEnum
                                                    Group r By key = r("locationnamethai").ToString Into Group
                                                    Order By key Ascending
                                                    Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If

        End If

        '3.Facet-lib_pauthor & Lib_Iauthor List
        If Not _existFacet.ContainsKey(FacetType.Author) Then
            ' Counts one per matching lib_pauthor row for each author heading; the subject query
            ' below has the same shape.
            sql = "select phrasedisplay from lib_iauthor a, lib_pauthor b, (" & facet & ") c where b.bibid=c.bibid and a.indexid=b.indexid"
            row = _dbe.GetRows(sql, facetParam.ToArray)
            If row IsNot Nothing AndAlso row.Rows.Count > 0 Then
                rowEnum = row.AsEnumerable
                _facetDict.Add(FacetType.Author, (From r In rowEnum
                                                  Group r By key = r("phrasedisplay").ToString Into Group
                                                  Order By key Ascending
                                                  Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If

        End If

        '4.Facet-Lib_Psubject & Lib_isubject List
        If Not _existFacet.ContainsKey(FacetType.Subject) Then
            sql = "select phrasedisplay from lib_isubject a, lib_psubject b, (" & facet & ") c where b.bibid=c.bibid and a.indexid=b.indexid"
            row = _dbe.GetRows(sql, facetParam.ToArray)
            If row IsNot Nothing AndAlso row.Rows.Count > 0 Then
                rowEnum = row.AsEnumerable
                _facetDict.Add(FacetType.Subject, (From r In rowEnum
                                                   Group r By key = r("phrasedisplay").ToString Into Group
                                                   Order By key Ascending
                                                   Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If

        End If

        '5.Facet-Lib_MaterialType List
        If Not _existFacet.ContainsKey(FacetType.Material) Then
            ' Material type and language come from lib_bibinfo itself, giving one count per row of
            ' the search subquery.
            sql = "select mattypename from lib_materialtype a, lib_bibinfo b, (" & facet & ") c where b.bibid=c.bibid and a.mattypeid=b.mattypeid"
            row = _dbe.GetRows(sql, facetParam.ToArray)
            If row IsNot Nothing AndAlso row.Rows.Count > 0 Then
                rowEnum = row.AsEnumerable
                _facetDict.Add(FacetType.Material, (From r In rowEnum
                                                    Group r By key = r("mattypename").ToString Into Group
                                                    Order By key Ascending
                                                    Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If

        End If

        '6.Facet-Lib_Language List
        If Not _existFacet.ContainsKey(FacetType.Language) Then
            sql = "select langnameeng from lib_language a, lib_bibinfo b, (" & facet & ") c where b.bibid=c.bibid and a.langcode=b.lang"
            row = _dbe.GetRows(sql, facetParam.ToArray)
            If row IsNot Nothing AndAlso row.Rows.Count > 0 Then
                rowEnum = row.AsEnumerable
                _facetDict.Add(FacetType.Language, (From r In rowEnum
                                                    Group r By key = r("langnameeng").ToString Into Group
                                                    Order By key Ascending
                                                    Select key & " (" & Group.Count.ToString("#,##0") & ")").ToList)
            End If

        End If

        ' Hands the dictionary to RunWorkerCompleted, where skipped or empty facet types have no
        ' key.
        e.Result = _facetDict
    End Sub

    ''' <summary>
    ''' Runs on the synchronization context that started the worker when it has one, such as a
    ''' form's UI thread. If DoWork threw, reading e.Result here rethrows that error.
    ''' </summary>
    Private Sub bgwFacet_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwFacet.RunWorkerCompleted
        _facetDict = CType(e.Result, Dictionary(Of FacetType, List(Of String)))
        RaiseEvent facetCompleted(_facetDict)
    End Sub

    ''' <summary>
    ''' Keys of both the result dictionary and existFacet.
    ''' </summary>
    Public Enum FacetType As Integer
        Author = 0
        Subject = 1
        Location = 2
        Pubyear = 3
        Material = 4
        Language = 5
    End Enum

End Class
#End Region
