Imports BelsaVik.Database

''' <summary>The create-list jobs, opened from the part's two menus as the shell opens them.</summary>
Public Class ListJobTests
    Private ReadOnly db As New DbExecute

    Public Sub New()
        Session.SignIn()
    End Sub

    <Fact>
    Public Sub Smoke()
        For Each node In {"mnuCreateList", "mnuReviewFile"}
            Dim f = Session.OpenFromMenu(New CreateList.FrmMenu(True), node)
            Assert.NotNull(f)
            f.Close()
        Next
        For Each node In {"mnuGlobalUpdate", "mnuRollback"}
            Dim f = Session.OpenFromMenu(New CreateList.FrmMenu(False), node)
            Assert.NotNull(f)
            f.Close()
        Next
    End Sub
End Class
