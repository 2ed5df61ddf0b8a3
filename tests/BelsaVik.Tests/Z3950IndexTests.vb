Imports BelsaVik.Database
Imports Zoom.Net

''' <summary>
''' Search indexing into the Z39.50 server (IndexZ39.Service, as Cataloging runs it in process when
''' ServiceIndexZ39 is FALSE) against Zebra as test.sh starts it, with the parameters of
''' db/seed/search_servers.sql; found again the way FrmZSearch searches.
''' </summary>
Public Class Z3950IndexTests
    Public Sub New()
        DbConfig.Server = "127.0.0.1"
        DbConfig.Service = If(Environment.GetEnvironmentVariable("ELVERIX_DB"), "wulibph4")
        DbConfig.DbUser = "dbalib"
        DbConfig.DBPwd = "<DB_PASSWORD>"
    End Sub

    Private Shared Function Hits(ByVal title As String) As UInteger
        Dim conn As IConnection = IConnectionFactory.Create(Parameters.getParam("Z3950Server"), CInt(Parameters.getParam("Z3950Port")))
        conn.DatabaseName = Parameters.getParam("Z3950DB")
        conn.Syntax = RecordSyntax.USMARC
        Try
            Return conn.Search(IPrefixQueryFactory.Create("@attr 1=4 """ & title & """")).Size
        Finally
            conn.Dispose()
        End Try
    End Function

    <Fact>
    Public Sub SavedRecordIsIndexedThenReplaced()
        Dim word As String = "w" & Guid.NewGuid.ToString("N").Substring(0, 9)
        Dim bibid As String = TestSupport.AddBib("245|10|$aFirst " & word & " /")
        Dim db As New DbExecute

        Assert.True(New IndexZ39.Service().SpecificUpdate(bibid))
        Assert.Equal(1UI, Hits("First " & word))
        Assert.Equal("1", db.GetResult("select indexz39 from lib_bibindex where bibid=:bibid", New SQLParam(":bibid", bibid)))

        db.Execute("update lib_bibdirdf set subfield=:title where bibid=:bibid",
                   New SQLParam(":title", ChrW(31) & "aSecond " & word & " /"), New SQLParam(":bibid", bibid))
        Assert.True(New IndexZ39.Service().SpecificUpdate(bibid))
        Assert.Equal(0UI, Hits("First " & word))
        Assert.Equal(1UI, Hits("Second " & word))
    End Sub

    <Fact>
    Public Sub DeletedOrMergedRecordLeavesTheServer()
        Dim word As String = "w" & Guid.NewGuid.ToString("N").Substring(0, 9)
        Dim deleted As String = TestSupport.AddBib("245|10|$aDeleted " & word & " /")
        Dim merged As String = TestSupport.AddBib("245|10|$aMerged " & word & " /")
        Dim db As New DbExecute
        For Each bibid In {deleted, merged}
            Assert.True(New IndexZ39.Service().SpecificUpdate(bibid))
        Next
        Assert.Equal(2UI, Hits(word))
        ' Deleted as the MARC editor deletes (its rows gone first), merged away as FrmMergeBib leaves it
        Assert.True(db.executeProcedure("del_bib", New SQLParam(":BibID", deleted)))
        db.Execute("update lib_bibinfo set bibstatusid='0' where bibid=:bibid", New SQLParam(":bibid", merged))
        For Each bibid In {deleted, merged}
            Assert.True(New IndexZ39.Service().SpecificUpdate(bibid))
        Next
        Assert.Equal(0UI, Hits(word))
    End Sub
End Class
