' Appends timestamped lines to one log file per day and per log kind, where the kind is fixed when
' the logger is constructed. Each Log call recomputes the path through resolveFileName, which
' creates the logApp folder if needed, then opens, writes and closes the file, so no handle is
' held between calls. LogError formats an exception into a message and passes it through Log.
' Reset deletes the current day's file for the same kind.
Imports System.IO
Imports System.Globalization
Namespace IndexApp
Class mylog
    Public Enum logType
        IndexApp = 0
        IndexSolr
        IndexZ39
    End Enum
    Private fileName As String
    Private objWriter As StreamWriter
    Private fileType As logType
    Public Sub New(ByVal _fileType As logType)
        fileType = _fileType
    End Sub

    Friend Sub Log(ByVal msg As String)
        ' Any failure to build the path or to open or write the file is caught and dropped, so Log
        ' does not pass errors to its caller.
        Try

            fileName = resolveFileName()
            If Not File.Exists(fileName) Then
                objWriter = File.CreateText(fileName)
            Else
                objWriter = File.AppendText(fileName)
            End If
            ' The timestamp is formatted with the th-TH culture, so its year follows that
            ' culture's calendar; the date part of the file name uses the same culture.
            objWriter.WriteLine(Now.ToString("dd/MM/yyyy HH:mm:ss", New CultureInfo("th-TH")) & " : " & msg)

            objWriter.Close()
        Catch ex As Exception

        Finally

        End Try
    End Sub

    Friend Sub LogError(ByVal ex As Exception, Optional ByVal FunctionName As String = "")
        Dim err As String = "Exception " & ex.Message & " occured"
        If FunctionName <> "" Then
            err = err & " in " & FunctionName
        End If
        err = err & " [" & Now.ToLongDateString & "]"
        Log(err)
    End Sub

    Private Function resolveFileName() As String
        Dim ret As String = ""
        Dim DirPath As String = ""

        DirPath = My.Application.Info.DirectoryPath & "/logApp"

        'create directory to store created file
        If Not Directory.Exists(DirPath) Then
            Directory.CreateDirectory(DirPath)
        End If

        If Right(DirPath, 1) <> "\" Then
            DirPath = DirPath & "\"
        End If

        If fileType = logType.IndexApp Then
            ret = DirPath & Now.ToString("yyyyMMdd", New CultureInfo("th-TH")) & "_app.log"
        ElseIf fileType = logType.IndexSolr Then
            ret = DirPath & Now.ToString("yyyyMMdd", New CultureInfo("th-TH")) & "_solr.log"
        ElseIf fileType = logType.IndexZ39 Then
            ret = DirPath & Now.ToString("yyyyMMdd", New CultureInfo("th-TH")) & "_z39.log"
        End If
        Return ret
    End Function
    Friend Sub Reset()
        Dim fname As String = resolveFileName()
        Try
            System.IO.File.Delete(fname)
        Catch ex As Exception

        End Try
    End Sub
End Class

End Namespace
