''' <summary>
''' The login's offline copy (FrmLogin.SetOfflineDatabase): TableVersion says a table is behind,
''' ManageFile writes it to DbOffline/Catalog.xml, and the offline screens read it back, until the
''' table changes in the database.
''' </summary>
Public Class OfflineCacheTests
    Public Sub New()
        Database.DbConfig.Server = "127.0.0.1"
        Database.DbConfig.Service = If(Environment.GetEnvironmentVariable("ELVERIX_DB"), "wulibph4")
        Database.DbConfig.DbUser = "dbalib"
        Database.DbConfig.DBPwd = "<DB_PASSWORD>"
    End Sub

    <Fact>
    Public Sub WritesTheCopyOnceAndAgainAfterTheTableChanges()
        Dim folder As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "DbOffline")
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        Dim db As New Database.DbExecute
        db.Execute("delete from lib_country where cntycode='zz#'")
        db.Execute("insert into lib_country (cntycode, cntynamethai, cntynameeng) values ('zz#', 'ทดสอบ', 'Testland')")
        Try
            Assert.True(TableVersion.diffVersion("lib_country"))
            Dim ff As New ManageFile
            ff.WriteCountry()
            TableVersion.updVersion("lib_country")
            Assert.False(TableVersion.diffVersion("lib_country"))

            Assert.Equal("Testland", (From r In New ManageFile().Data.Country Where r.CntyCode = "zz#").Single.CntyNameEng)
            initialMARCLoad.loadCountryOffline()
            Assert.Equal("ทดสอบ", InitialLoadData.dsCat.Country.First(Function(r) r.CountryCode = "zz#").CountryNameThai)

            db.Execute("update lib_country set cntynameeng='Testland 2' where cntycode='zz#'")
            Assert.True(TableVersion.diffVersion("lib_country"))
        Finally
            db.Execute("delete from lib_country where cntycode='zz#'")
        End Try
    End Sub
End Class
