' Appends timestamped lines to a daily log file, one file per logType, in a logZ39 folder under
' the application directory. Every Log call resolves the file name again, so a run that crosses
' midnight moves to a new file. Each call opens the writer, writes one line and closes it.
Imports System.IO
Imports System.Globalization

Namespace IndexZ39
Public Class mylog
    Private fileName As String
    Private objWriter As StreamWriter
    Enum logType
        IndexApp
        IndexSolr
        IndexZ39
    End Enum
    Private fileType As logType

    Public Sub New(_fileType As logType)
        fileType = _fileType
    End Sub

    ''' <summary>
    ''' Any failure while opening or writing is swallowed, so logging never raises to the caller.
    ''' </summary>
    Friend Sub Log(msg As String)
        Try
            fileName = resolveFileName()
            If Not (File.Exists(fileName)) Then
                objWriter = File.CreateText(fileName)
            Else
                objWriter = File.AppendText(fileName)
            End If
            ' Timestamps use the th-TH culture, whose default calendar is the Thai Buddhist one,
            ' so years read 543 above the Gregorian year. The file names use the same culture.
            objWriter.WriteLine(Now.ToString("dd/MM/yyyy HH:mm:ss", New System.Globalization.CultureInfo("th-TH")) + " : " + msg)
            objWriter.Close()
        Catch ex As Exception
        Finally

        End Try

    End Sub

    Friend Sub LogError(ex As Exception, Optional FunctionName As String = "")
        Dim sLog As String = "Exception " + ex.Message + " occured"
        If FunctionName <> "" Then
            sLog += " in " + FunctionName
        End If
        sLog += " [" + Now.ToLongDateString + "]"
        Log(sLog)
    End Sub

    ''' <summary>
    ''' Creates the folder when it is missing. The file name is the date as yyyyMMdd followed by
    ''' _app, _solr or _z39.
    ''' </summary>
    Private Function resolveFileName() As String
        resolveFileName = ""
        Dim myfullname As String = ""
        Dim mypath As String = ""
        Dim myfile As String = ""
        mypath = My.Application.Info.DirectoryPath & "/logZ39"
        If Not Directory.Exists(mypath) Then
            Directory.CreateDirectory(mypath)
        End If
        If Right(mypath, 1) <> "\" Then
            mypath &= "\"
        End If
        If fileType = logType.IndexApp Then
            Return mypath & Now.ToString("yyyyMMdd", New System.Globalization.CultureInfo("th-TH")) + "_app.log"
        ElseIf fileType = logType.IndexSolr Then
            Return mypath & Now.ToString("yyyyMMdd", New System.Globalization.CultureInfo("th-TH")) + "_solr.log"
        ElseIf fileType = logType.IndexZ39 Then
            Return mypath & Now.ToString("yyyyMMdd", New System.Globalization.CultureInfo("th-TH")) + "_z39.log"
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Deletes today's file for this type, and any error from the delete is ignored.
    ''' </summary>
    Friend Sub Reset()
        Dim f As String = resolveFileName()
        Try
            File.Delete(f)
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
