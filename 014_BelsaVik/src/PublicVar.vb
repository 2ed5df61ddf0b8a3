''' <summary>
''' Holds process-wide settings and state that any part of the application can read and set.
''' ModuleInfo describes one installed module, and ConnectionLost carries a SQL text, its parameters
''' and a shown flag.
''' </summary>
Public Module PublicVar
    Public MainForm As Form
    Public OfflineMode As Boolean = False
    Public ClientID As String = ""
    Public VirtualID As String = ""
    Public InstalledModule As List(Of ModuleInfo)
    Public DefaultFontSize As Single = 9.75
    Public BuildDate As String = "2019.07.30"
    Friend subfieldcode As String
    Public CurConnect As New ConnectionLost
    Public DBTimeout As Integer = 15
End Module
Public Class ModuleInfo
    Public ModuleID As String
    Public ModuleName As String
    Public ExecutePath As String
End Class
Public Class ConnectionLost
    Public LstSQL As String
    Public params() As Database.SQLParam
    Public Isshowed As Boolean = False
End Class
