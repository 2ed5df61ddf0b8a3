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
        Application.Run(New FrmLogin)
    End Sub
End Class
