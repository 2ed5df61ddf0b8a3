Public Class DebugTmp
    Public Sub Probe()
        Session.SignIn()
        Dim menu As New SerialControl.FrmMenu
        For Each n In Environment.GetEnvironmentVariable("NODES").Split(","c)
            Try
                Dim said As New List(Of String)
                Dim f As Form = Nothing
                said = Session.Answering("OK", Sub() f = Session.OpenFromMenu(menu, n))
                Console.WriteLine(n & " -> " & If(f Is Nothing, "nothing", f.GetType.Name) & " msgs: " & String.Join("|", said))
            Catch ex As Exception
                Console.WriteLine(n & " FAIL " & ex.ToString)
            End Try
        Next
    End Sub
End Class
