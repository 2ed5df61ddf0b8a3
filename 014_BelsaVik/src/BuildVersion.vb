' Writes timestamped lines to one log file per day and reads named settings from the lib_parameter
' table. mylog.Log gets today's path from resolveFileName, which creates the folder if needed,
' then creates or appends to the file, writes one line and closes it. LogError builds a message
' from an exception and passes it to Log, and Reset deletes today's file. Parameters looks up a
' key through Database.DbExecute and shows a warning when the value is empty or, in the Boolean
' form, is neither TRUE nor FALSE.
Imports Oracle.ManagedDataAccess.Client

Public Class mylog
    Dim fileName As String
    Dim objWriter As System.IO.StreamWriter

    Public Sub Log(ByVal msg As String)
        Try
            ' The file name is resolved on every call, so lines written after midnight go into the
            ' next day's file.
            fileName = resolveFileName()
            If (Not System.IO.File.Exists(fileName)) Then
                objWriter = System.IO.File.CreateText(fileName)
            Else
                objWriter = System.IO.File.AppendText(fileName)
            End If
            objWriter.WriteLine(Now.ToString("dd/MM/yyyy HH:mm:ss") & " : " & msg)
            objWriter.Close()
        Catch ex As Exception
        Finally
        End Try
    End Sub
    Public Sub LogError(ByVal ex As Exception, Optional ByVal FunctionName As String = "")
        Dim desc As String = "Exception " & ex.Message & " occured"
        If FunctionName <> "" Then desc = desc & " in " & FunctionName
        desc = desc & " [" & Now.ToLongDateString() & "]"
        Log(desc)
    End Sub
    Private Function resolveFileName() As String
        Dim fullfilename As String = ""
        Dim shortname As String = ""
        Dim filepath As String = ""
        Dim strSQL As String = ""
        filepath = "D:\belsavik\helplog"
        If (Not System.IO.Directory.Exists(filepath)) Then
            System.IO.Directory.CreateDirectory(filepath)
        End If
        If (Right(filepath, 1) <> "\") Then
            filepath = filepath & "\"
        End If
        ' The name is the current date in yyyyMMdd form followed by .log, so each calendar day
        ' gets its own file.
        fullfilename = filepath & Format(Now.Date, "yyyyMMdd") & ".log"
        Return fullfilename
    End Function
    Friend Sub Reset()
        Dim fullfilename As String = resolveFileName()
        Try
            System.IO.File.Delete(fullfilename)
        Catch ex As Exception
        End Try
    End Sub
End Class
Public Class Parameters
    Private Shared strSQL As String = ""
    Private Shared db As New Database.DbExecute
    Public Shared Function getParam(ByVal name As String) As String
        db = New Database.DbExecute
        strSQL = "select value from lib_parameter where lower(key)=:Key"
        ' The name is lowercased here and compared with lower(key) in SQL, so the match ignores
        ' case on both sides.
        Dim value As String = db.GetResult(strSQL, New Database.SQLParam(":Key", name.ToLower, OracleDbType.Varchar2, 100))
        If value = "" Then
            MessageBox.Show(String.Format("ไม่พบข้อมูลพารามิเตอร์ {0}", name), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End If
        Return value
    End Function
    Public Shared Function getParamBool(ByVal name As String) As Boolean
        db = New Database.DbExecute
        strSQL = "select value from lib_parameter where lower(key)=:Key"
        Dim value As String = db.GetResult(strSQL, New Database.SQLParam(":Key", name.ToLower, OracleDbType.Varchar2, 100))
        If value = "" Then
            MessageBox.Show(String.Format("ไม่พบข้อมูลพารามิเตอร์ {0}", name), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' UCase makes this check ignore case, so true and False are both accepted; any other text
        ' shows a warning and returns False.
        If UCase(value) = "TRUE" Then Return True
        If UCase(value) = "FALSE" Then Return False
        MessageBox.Show("กำหนดค่าพารามิเตอร์ " & name.ToLower & " ไม่ถูกต้อง (ค่าตั้งต้นคือ TRUE/FALSE)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return False
    End Function

End Class
