''' <summary>
''' DbExecute's lost connection: the dialog FrmConLost tells why, its Retry reconnects and runs the
''' call again.
''' </summary>
Public Class ConnectionLostTests

    <Fact>
    Public Sub ALostConnectionIsRetriedFromItsDialog()
        TestSupport.SignIn()
        Dim password As String = Database.DbConfig.DBPwd
        Dim shown As String = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim dialog As FrmConLost = Application.OpenForms.OfType(Of FrmConLost).FirstOrDefault
                               If dialog Is Nothing Then Return
                               t.Stop()
                               shown = dialog.ErrorMsg
                               Database.DbConfig.DBPwd = password
                               CType(dialog.Controls.Find("btnRetry", True).Single, Button).PerformClick()
                           End Sub
        Database.DbConfig.DBPwd = "wrong"
        t.Start()
        Try
            Assert.Equal("1", New Database.DbExecute().GetResult("select count(*) from lib_systemcontrol where sysid = :id", New Database.SQLParam(":id", "26")))
        Finally
            t.Dispose()
            Database.DbConfig.DBPwd = password
        End Try
        Assert.StartsWith("ไม่สามารถเชื่อมต่อฐานข้อมูลได้", shown)
        Assert.False(PublicVar.CurConnect.Isshowed)
    End Sub
End Class
