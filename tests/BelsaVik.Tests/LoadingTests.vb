''' <summary>Loading.Show runs its work off the calling thread and hands back what the work sets.</summary>
Public Class LoadingTests
    <Fact>
    Public Sub RunsTheWorkWithItsArgumentsAndReturnsTheResult()
        Dim caller As Integer = Threading.Thread.CurrentThread.ManagedThreadId
        Dim result = Loading.Show(Sub(sender As Object, e As LoadingEventArgs)
                                      e.Window.Message = "Counting ..."
                                      e.Window.Progress = 50
                                      Assert.NotEqual(caller, Threading.Thread.CurrentThread.ManagedThreadId)
                                      e.Result = CInt(e.Arguments(0)) + CInt(e.Arguments(1))
                                  End Sub, "Please wait ...", 40, 2)
        Assert.Equal(42, result)
    End Sub

    <Fact>
    Public Sub AFailingWorkRaisesItsErrorToTheCaller()
        Assert.Throws(Of InvalidOperationException)(Sub() Loading.Show(Sub(s As Object, e As LoadingEventArgs)
                                                                            Throw New InvalidOperationException("no file")
                                                                        End Sub, "Please wait ..."))
    End Sub
End Class
