Imports BelsaVik.Database
Imports System.IO
Imports System.Xml.Linq

''' <summary>
''' Whether the workstation's copy of a table (ManageFile) is behind the database. The database
''' keeps each table's version in lib_tableversion, raised by the table's triggers on every
''' change; DbOffline/TableVersion.xml keeps the version each copy was last written at.
''' </summary>
Public Class TableVersion
    ''' <summary>The database versions diffVersion read, which updVersion records.</summary>
    Private Shared ReadOnly serverVersions As New Dictionary(Of String, String)

    Private Shared ReadOnly Property FilePath As String
        Get
            Return My.Application.Info.DirectoryPath & "/DbOffline/TableVersion.xml"
        End Get
    End Property

    ''' <summary>
    ''' True when the table's version in the database is not the one its copy was written at, or
    ''' the copy was never written. False when the database can't be read, so the copy stays.
    ''' </summary>
    Public Shared Function diffVersion(ByVal tableName As String) As Boolean
        Dim db As New DbExecute
        Dim version As String = db.GetResult("select version from lib_tableversion where tablename=:tablename", New SQLParam(":tablename", tableName.ToLower))
        If db.GetError <> "" Then Return False
        SyncLock serverVersions
            serverVersions(tableName.ToLower) = version
        End SyncLock
        Dim local As XElement = loadFile().Element(tableName.ToLower)
        Return local Is Nothing OrElse local.Value <> version
    End Function

    ''' <summary>Records that the copy of the table now holds the version diffVersion read.</summary>
    Public Shared Sub updVersion(ByVal tableName As String)
        Dim version As String = Nothing
        SyncLock serverVersions
            If Not serverVersions.TryGetValue(tableName.ToLower, version) Then
                version = New DbExecute().GetResult("select version from lib_tableversion where tablename=:tablename", New SQLParam(":tablename", tableName.ToLower))
            End If
        End SyncLock
        Dim versions As XElement = loadFile()
        versions.SetElementValue(tableName.ToLower, version)
        Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
        versions.Save(FilePath)
    End Sub

    Private Shared Function loadFile() As XElement
        If File.Exists(FilePath) Then Return XElement.Load(FilePath)
        Return New XElement("TableVersion")
    End Function
End Class
