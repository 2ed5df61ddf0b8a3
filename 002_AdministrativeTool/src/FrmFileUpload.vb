Imports BelsaVik
Imports BelsaVik.Database

''' <summary>
''' The files uploaded to the file server, per lib_fileurl group: folders open on double-click, Up
''' goes back, Delete removes a file through FileOperator.
''' </summary>
Public NotInheritable Class FrmFileUpload
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 13

    Private folder As String = ""

    Public Sub New()
        InitializeComponent()
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows("select groupname, url from lib_fileurl where url is not null order by groupname")
        If dt Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        cmbGroup.DisplayMember = "groupname"
        cmbGroup.ValueMember = "url"
        cmbGroup.DataSource = dt
    End Sub

    Public Overrides Sub Refresh()
        LoadFiles()
    End Sub

    Private Sub LoadFiles()
        dgvFile.Rows.Clear()
        If cmbGroup.SelectedValue Is Nothing Then Return
        lblPath.Text = CStr(cmbGroup.SelectedValue) & "/" & folder
        Dim result As String = New FileOperator().GetAllItem(CStr(cmbGroup.SelectedValue), folder, RetrieveType.filename, SolrFilter.Begin)
        Dim items() As String = result.Split("?"c)
        If items(0) <> "Success" Then
            ' A group nothing was uploaded to yet has no folder on the server: its list stays empty.
            lblPath.Text &= "  (" & result & ")"
            Return
        End If
        For Each item As String In items.Skip(1)
            Dim parts() As String = item.Split("*"c)
            dgvFile.Rows.Add(parts(0), If(parts(1) = "0", "Folder", "File"))
        Next
    End Sub

    Private Sub cmbGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGroup.SelectedIndexChanged
        folder = ""
        LoadFiles()
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        folder = If(folder.Contains("/"), folder.Substring(0, folder.LastIndexOf("/"c)), "")
        LoadFiles()
    End Sub

    Private Sub dgvFile_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFile.CellDoubleClick
        If e.RowIndex < 0 OrElse CStr(dgvFile.Rows(e.RowIndex).Cells(ColKind.Index).Value) <> "Folder" Then Return
        folder = (folder & "/" & CStr(dgvFile.Rows(e.RowIndex).Cells(ColName.Index).Value)).TrimStart("/"c)
        LoadFiles()
    End Sub

    Private Sub dgvFile_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFile.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> ColDelete.Index Then Return
        Dim row As DataGridViewRow = dgvFile.Rows(e.RowIndex)
        If CStr(row.Cells(ColKind.Index).Value) <> "File" Then Return
        Dim name As String = CStr(row.Cells(ColName.Index).Value)
        If MessageBox.Show(getMessage("ท่านต้องการลบไฟล์ ""{0}"" ใช่หรือไม่", name), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Dim result As String = New FileOperator().Delete(CStr(cmbGroup.SelectedValue), (folder & "/" & name).TrimStart("/"c))
        If result <> "Success" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "1") & vbCrLf & result, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        LoadFiles()
    End Sub
End Class
