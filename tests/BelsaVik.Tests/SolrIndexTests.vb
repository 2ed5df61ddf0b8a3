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

    ''' <summary>A saved record: leader, 008 and 245, status 1 (shown).</summary>
    Private Shared Function AddBib() As String
        Dim bibid As String = "b" & Guid.NewGuid.ToString("N").Substring(0, 9)
        Dim db As New DbExecute
        db.Execute("insert into lib_bibleader (bibid, leader) values (:bibid, :leader)",
                   New SQLParam(":bibid", bibid), New SQLParam(":leader", "00000nam a2200000   4500"))
        db.Execute("insert into lib_bibdirdf (bibid, tagid, indicator1, indicator2, subfield, linenumber) values (:bibid, '008', ' ', ' ', :f008, 1)",
                   New SQLParam(":bibid", bibid), New SQLParam(":f008", "200101s2020    th            000 0 tha d"))
        db.Execute("insert into lib_bibdirdf (bibid, tagid, indicator1, indicator2, subfield, linenumber) values (:bibid, '245', '1', '0', :title, 2)",
                   New SQLParam(":bibid", bibid), New SQLParam(":title", ChrW(31) & "aSolr " & bibid & " /"))
        db.Execute("insert into lib_bibinfo (bibid, bibstatusid) values (:bibid, 1)", New SQLParam(":bibid", bibid))
        db.Execute("insert into lib_bibindex (bibid) values (:bibid)", New SQLParam(":bibid", bibid))
        Assert.Equal("", db.GetError)
        Return bibid
    End Function

    ''' <summary>Found by the title that the index took from 245$a.</summary>
    Private Shared Function Found(ByVal bibid As String) As Boolean
        Dim url As String = Parameters.getParam("solrurl") & "/select?wt=xml&q=" & Uri.EscapeDataString("title_a:""Solr " & bibid & """")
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
        Dim bibid As String = AddBib()
        Dim index As New SolrIndex
        Assert.True(index.UseSolr)
        Assert.True(Quietly(Function() index.CreateIndex(bibid, False)))
        Assert.True(Quietly(Function() index.ExistBib(bibid)))
        Assert.True(Found(bibid))

        Assert.True(Quietly(Function() index.RemoveIndex(bibid, False)))
        Assert.False(Quietly(Function() index.ExistBib(bibid)))
        Assert.False(Found(bibid))
    End Sub

    <Fact>
    Public Sub IndexServiceIndexesTheRecord()
        Dim bibid As String = AddBib()
        Assert.True(New IndexSolr.Service().SpecificUpdate(bibid))
        Assert.True(Found(bibid))
        Dim db As New DbExecute
        Assert.Equal("1", db.GetResult("select indexsolr from lib_bibindex where bibid=:bibid", New SQLParam(":bibid", bibid)))
    End Sub
End Class
