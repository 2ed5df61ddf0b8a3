' Shared helpers that read a URL path from lib_fileurl, run a caller's SQL into a DataTable, and
' cut UTF-8 bytes to a byte limit. Database errors are shown in a message box with code 11.4.n.1,
' and then an empty string or the DataTable the query returned is passed back.
Imports BelsaVik.Database
Imports ODP = Oracle.ManagedDataAccess.Client

Public Class GlobalFunction
	Private Const formID As Integer = 4

	Public Shared Function setUrlPath() As String
		Dim SQL As String = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
		Dim db As New DbExecute
		Dim urlDownload As String = db.GetResult(SQL,
												 {New SQLParam(":GroupName", "Review File", ODP.OracleDbType.Varchar2, 100)})
		' An empty result with no error continues on; splitting an empty string returns an empty
		' path.
		If urlDownload = "" AndAlso db.GetError <> "" Then
			MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Return ""
		End If
		' The stored value is url|download, and only the part before the first pipe is returned.
		Dim arr() As String = urlDownload.Split("|"c)
		Dim path As String = arr(0)
		Return path
	End Function

	Public Shared Function getDataFromSQL(ByVal strSQL As String) As DataTable
		Dim dbExe As New DbExecute
		' The SQL runs with no parameters, exactly as given by the caller.
		Dim dt As DataTable = dbExe.GetRows(strSQL)
		If dt Is Nothing Then
			Dim s As String = dbExe.GetError
			If s <> "" Then
				MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "1") & vbNewLine & s, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End If
		End If
		' This may be Nothing when the query failed.
		Return dt
	End Function

	''' <summary>
	''' The text of bytes (UTF-8) up to limit bytes, ending on a whole character: a character
	''' whose bytes run past limit is left out.
	''' </summary>
	Public Shared Function Utf8Head(ByVal bytes As Byte(), ByVal limit As Integer) As String
		Dim cut As Integer = limit
		' Bytes of the form 10xxxxxx continue a character, so the loop steps back to a lead byte.
		' For example, with limit 4 and a 3-byte character starting at index 3, cut becomes 3. The
		' byte at index limit is read, so limit must be less than bytes.Length.
		While cut > 0 AndAlso (bytes(cut) And &HC0) = &H80
			cut -= 1
		End While
		Return System.Text.Encoding.UTF8.GetString(bytes, 0, cut)
	End Function
End Class
