''' <summary>Offline, the server date comes from the clock, in the Buddhist era when asked for Thai.</summary>
Public Class DateTests
    <Fact>
    Public Sub OfflineThaiDatesCountTheBuddhistEra()
        Dim offline As Boolean = PublicVar.OfflineMode
        PublicVar.OfflineMode = True
        Try
            Dim thai As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
            Dim western As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", False)
            Assert.Equal(CInt(western.Substring(0, 4)) + 543, CInt(thai.Substring(0, 4)))
            Assert.Equal(western.Substring(4), thai.Substring(4))
            Assert.Equal("31/12/2567", Dates.DateTime.to_ShortDate("25671231"))
        Finally
            PublicVar.OfflineMode = offline
        End Try
    End Sub
End Class
