Imports System.Threading

''' <summary>
''' FileUploader and FileOperator against the file server of stubs/files (FTP on 127.0.0.1 with
''' the lib_picparameter account, the same folder served over HTTP), as test.sh starts it.
''' </summary>
Public Class FileServerTests
    Private Const Url As String = "ftp://127.0.0.1/Review"

    Public Sub New()
        Database.DbConfig.Server = "127.0.0.1"
        Database.DbConfig.Service = If(Environment.GetEnvironmentVariable("ELVERIX_DB"), "wulibph4")
        Database.DbConfig.DbUser = "dbalib"
        Database.DbConfig.DBPwd = "<DB_PASSWORD>"
    End Sub

    Private Shared Function Wait(ByVal start As Action(Of FileUploader), ByVal upload As Boolean) As Tuple(Of Boolean, String)
        Dim done As New ManualResetEvent(False)
        Dim result As Tuple(Of Boolean, String) = Nothing
        Dim f As New FileUploader
        Dim handler = Sub(success As Boolean, message As String)
                          result = Tuple.Create(success, message)
                          done.Set()
                      End Sub
        If upload Then AddHandler f.UploadFileCompleted, handler Else AddHandler f.DownloadFileCompleted, handler
        start(f)
        Assert.True(done.WaitOne(30000), "no answer from the file server")
        Return result
    End Function

    <Fact>
    Public Sub UploadsListsDownloadsAndDeletes()
        Dim folder As String = "test" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim local As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(local, "ElveRix file server")
        Try
            Dim up = Wait(Sub(f) f.StartUpload(New FileUploader.UploadTarget(Url, local, folder, "note.txt")), True)
            Assert.True(up.Item1, up.Item2)

            Dim op As New FileOperator
            Assert.Equal("Success?note.txt*1", op.GetAllFile(Url, folder, RetrieveType.filename, SolrFilter.Begin))

            Dim copy As String = local & ".copy"
            Dim down = Wait(Sub(f) f.StartDownload(Url & "/" & folder & "/note.txt", copy), False)
            Assert.True(down.Item1, down.Item2)
            Assert.Equal("ElveRix file server", IO.File.ReadAllText(copy))
            IO.File.Delete(copy)

            Assert.Equal("Success", op.Delete(Url, folder & "/note.txt"))
            Assert.Equal("Success", op.GetAllFile(Url, folder, RetrieveType.filename, SolrFilter.Begin))
            Assert.NotEqual("Success", op.Delete(Url, folder & "/note.txt"))
        Finally
            IO.File.Delete(local)
        End Try
    End Sub
End Class
