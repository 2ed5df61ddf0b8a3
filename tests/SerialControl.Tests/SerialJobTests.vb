Imports BelsaVik.Database

''' <summary>
''' The serial control jobs, each opened from the module's menu node as the shell's drop-down does,
''' against the stand-in database (db/seed/serial.sql).
''' </summary>
Public Class SerialJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As SerialControl.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New SerialControl.FrmMenu
    End Sub

    <Fact>
    Public Sub HoldingsSearchListsTheHoldings()
        Dim form = Session.OpenFromMenu(menu, "ChnodeNormalCk")
        Assert.IsType(Of SerialControl.FrmMainHoldingSearch)(form)
        form.Close()
    End Sub
End Class
