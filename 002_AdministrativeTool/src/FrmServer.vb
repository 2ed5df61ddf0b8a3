' Reads the "Monitor" row of lib_fileurl when the form is built and points the wbsMonitor browser
' at its first value, warning the user if the query fails.
Imports BelsaVik
Imports BelsaVik.Validate
Imports BelsaVik.Database
Imports BelsaVik.ConvertType
Imports BelsaVik.Math
Imports BelsaVik.Process
Imports Oracle.ManagedDataAccess.Client
Public NotInheritable Class FrmServer

	Private Const formID As Integer = 2
    Dim picPath As String = ""
    Dim dwnPath As String = ""

	Sub New()
		InitializeComponent()
        setUrlPath()
        ' Needs picPath set by setUrlPath first.
        If picPath <> "" Then wbsMonitor.Url = New Uri(picPath)
	End Sub

    Private Sub setUrlPath()
        Dim DB As New DbExecute
        ' Joins both columns with '|' so one result returns both; neither value may contain '|'.
        Dim SQL As String = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
        Dim result As String = DB.GetResult(SQL, New SQLParam(":GroupName", "Monitor", OracleDbType.Varchar2, 100))
        ' An empty result with no error takes the Else branch, so picPath stays "" and no URL is
        ' set.
        If result = "" AndAlso DB.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") + vbNewLine + DB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            picPath = result.Split("|"c)(0)
            ' A result without '|' leaves dwnPath empty.
            If result.Contains("|") Then dwnPath = result.Split("|"c)(1)
        End If
    End Sub


End Class
