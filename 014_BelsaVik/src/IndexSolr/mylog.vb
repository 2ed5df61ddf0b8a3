' Appends timestamped text lines to a per-day log file beside the application, with one file per
' logType. Each Log call resolves today's file name, opens the file, writes one line and closes
' it, so no handle is held between calls. LogError formats an exception message and passes it to
' Log, and Reset deletes today's file.
Imports System.IO
Imports System.Globalization
Namespace IndexSolr
Friend Class mylog

    Public Enum logType
        IndexApp = 0
        IndexSolr = 1
        IndexZ39 = 2
    End Enum

    Public Sub New(ByVal _fileType As logType)
        fileType = _fileType
    End Sub

    Private fileName As String
    Private objWriter As StreamWriter
    Private fileType As logType

    Friend Sub Log(ByVal msg As String)
        ' Any failure, including directory creation or file access, is swallowed, so logging never
        ' throws to the caller.
        Try
            fileName = resolveFileName()

            If Not File.Exists(fileName) Then
                objWriter = File.CreateText(fileName)
            Else
                objWriter = File.AppendText(fileName)
            End If

            'Write a line of text.
            objWriter.WriteLine(Now.ToString("dd/MM/yyyy HH:mm:ss", New CultureInfo("th-TH")) & " : " & msg)

            'Close the stream.
            objWriter.Close()
        Catch ex As Exception
        Finally
        End Try
    End Sub

    Friend Sub LogError(ByVal ex As Exception, Optional ByVal FunctionName As String = "")
        Dim errMsg As String = "Exception " & ex.Message & " occured"
        If FunctionName <> "" Then
            errMsg &= " in " & FunctionName
        End If
        errMsg &= " [" & Now.ToLongDateString & "]"

        Log(errMsg)
    End Sub

    Private Function resolveFileName() As String
        Dim result As String = ""
        Dim formatStr As String = ""
        Dim logDir As String = ""
        Dim uploadDir As String = ""

        logDir = My.Application.Info.DirectoryPath & "/logSolr"

        'check directory
        If Not Directory.Exists(logDir) Then
            Directory.CreateDirectory(logDir)
        End If

        ' Ensures a trailing backslash so the file name can be appended directly.
        If Right(logDir, 1) <> "\" Then
            logDir &= "\"
        End If

        If fileType = logType.IndexApp Then
            ' The date uses the th-TH culture, whose default calendar is Thai Buddhist, so the
            ' year is in the Buddhist Era. An IndexSolr logger writes to a file named with that
            ' date followed by _solr.log.
            result = logDir & Now.ToString("yyyyMMdd", New CultureInfo("th-TH")) & "_app.log"
        ElseIf fileType = logType.IndexSolr Then
            result = logDir & Now.ToString("yyyyMMdd", New CultureInfo("th-TH")) & "_solr.log"
        ElseIf fileType = logType.IndexZ39 Then
            result = logDir & Now.ToString("yyyyMMdd", New CultureInfo("th-TH")) & "_z39.log"
        End If


        Return result
    End Function

    ''' <summary>
    ''' Deletes only today's file for this logger's type and ignores any error.
    ''' </summary>
    Friend Sub Reset()
        Dim fn As String = resolveFileName()
        Try
            File.Delete(fn)
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
