Imports BelsaVik

Public Class Program
    <STAThread()> _
    Public Shared Sub Main()

        ' args(0) is the executable path. The version and build date are set only when exactly two
        ' more arguments are given.
        Dim args() As String = Environment.GetCommandLineArgs()
        If args.Count = 3 Then
            LocalSettings.Default.Version = args(1)
            LocalSettings.Default.BuildDate = args(2)

        End If


        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        ' As .NET Framework does: an exception in a screen's event shows its dialog and the program
        ' goes on, or ends at once on Abort (Mono's Application.Exit, called from a dialog's loop,
        ' closed the windows and left the process running).
        AddHandler Application.ThreadException, AddressOf ShowThreadException
        Application.Run(New FrmLogin)
    End Sub

    Private Shared Sub ShowThreadException(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Using dlg As New ThreadExceptionDialog(e.Exception)
            If dlg.ShowDialog() = DialogResult.Abort Then Environment.Exit(0)
        End Using
    End Sub
End Class
