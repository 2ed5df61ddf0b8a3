Imports BelsaVik.Database

''' <summary>
''' Search indexing into Solr, through the catalogue's own SolrIndex and through the index service
''' (IndexSolr.Service, as Cataloging runs it in process), against the Solr stand-in as test.sh
''' starts it, with the parameters of db/seed/search_servers.sql.
''' </summary>
Public Class SolrIndexTests
    Public Sub New()
        DbConfig.Server = "127.0.0.1"
        DbConfig.Service = If(Environment.GetEnvironmentVariable("ELVERIX_DB"), "wulibph4")
        DbConfig.DbUser = "dbalib"
        DbConfig.DBPwd = "<DB_PASSWORD>"
    End Sub

    ''' <summary>Found by the title that the index took from 245$a.</summary>
    Private Shared Function Found(ByVal word As String) As Boolean
        Dim url As String = Parameters.getParam("solrurl") & "/select?wt=xml&q=" & Uri.EscapeDataString("title_a:""Solr " & word & """")
        Return New Net.WebClient().DownloadString(url).Contains("numFound=""1""")
    End Function

    ''' <summary>Runs a step of the job, which reports its failures in message boxes: none may show.</summary>
    Private Shared Function Quietly(ByVal job As Func(Of Boolean)) As Boolean
        Dim result As Boolean
        Assert.Empty(TestSupport.Answering("OK", Sub() result = job()))
        Return result
    End Function

    <Fact>
    Public Sub CatalogueRecordIsIndexedAndRemoved()
        Dim word As String = Guid.NewGuid.ToString("N")
        Dim bibid As String = TestSupport.AddBib("008|  |200101s2020    th            000 0 tha d", "245|10|$aSolr " & word & " /")
        Dim index As New SolrIndex
        Assert.True(index.UseSolr)
        Assert.True(Quietly(Function() index.CreateIndex(bibid, False)))
        Assert.True(Quietly(Function() index.ExistBib(bibid)))
        Assert.True(Found(word))

        Assert.True(Quietly(Function() index.RemoveIndex(bibid, False)))
        Assert.False(Quietly(Function() index.ExistBib(bibid)))
        Assert.False(Found(word))
    End Sub

    <Fact>
    Public Sub OpacIndexKeepsTheTitleAsCatalogued()
        Dim word As String = Guid.NewGuid.ToString("N")
        Dim bibid As String = TestSupport.AddBib("008|  |200101s2020    th            000 0 tha d", "245|10|$aSolr O'Neill " & word & " /")
        Dim index As New SolrIndex
        Assert.True(Quietly(Function() index.CreateIndex(bibid, False)))
        Dim db As New DbExecute
        Assert.NotEqual("0", db.GetResult("select count(*) from lib_opacindex where title=:title", New SQLParam(":title", "Solr O'Neill " & word & " /")))
    End Sub

    <Fact>
    Public Sub IndexServiceIndexesTheRecord()
        Dim word As String = Guid.NewGuid.ToString("N")
        Dim bibid As String = TestSupport.AddBib("008|  |200101s2020    th            000 0 tha d", "245|10|$aSolr " & word & " /")
        Assert.True(New IndexSolr.Service().SpecificUpdate(bibid))
        Assert.True(Found(word))
        Dim db As New DbExecute
        Assert.Equal("1", db.GetResult("select indexsolr from lib_bibindex where bibid=:bibid", New SQLParam(":bibid", bibid)))
    End Sub
End Class
