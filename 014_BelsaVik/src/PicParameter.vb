' Looks up one row of lib_picparameter by id and returns through ByRef arguments a base path built
' from its server address and folder, plus the user name, password and report header. The SQL text
' and database helper are shared fields reused by every call.
Imports Oracle.ManagedDataAccess.Client

Public Class PicParameter
    Private Shared strSQL As String = ""
    Private Shared db As New Database.DbExecute
    Public Shared Sub loadFtpPath(ByVal parameterid As String, ByVal IsFTP As Boolean, ByRef picpath As String, ByRef picusername As String, ByRef picpassword As String, Optional ByRef reportHeadertext As String = "")

        strSQL = "select * from lib_picparameter where parameterid = :parameterid"
        Dim dt As DataTable = db.GetRows(strSQL, New Database.SQLParam(":parameterid", parameterid, OracleDbType.Varchar2, 100))
        ' On a failed or empty lookup a warning box showing db.GetError appears, and every ByRef
        ' output keeps the value the caller passed in.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            MessageBox.Show("ไม่พบข้อมูลพารามิเตอร์รูปภาพ :" & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Only the first row is read; an empty table is reported above
        ' before Rows(0) is reached.
        If IsFTP Then
            If dt.Rows(0)("serveraddr").ToString <> "" Then
                picpath = "ftp://" & dt.Rows(0)("serveraddr").ToString

            End If
        Else
            If dt.Rows(0)("serveraddr").ToString <> "" Then
                picpath = "http://" & dt.Rows(0)("serveraddr").ToString

            End If
        End If
        ' An empty serveraddr leaves picpath as the caller passed it, and the folder is still
        ' appended; with IsFTP, server srv and folder img give the FTP prefix followed by srv/img.
        If dt.Rows(0)("folderpath").ToString <> "" Then
            picpath = picpath & "/" & dt.Rows(0)("folderpath").ToString

        End If
        picusername = dt.Rows(0)("picusername").ToString
        picpassword = dt.Rows(0)("picpassword").ToString
        reportHeadertext = dt.Rows(0)("reportHeader").ToString
    End Sub

End Class
