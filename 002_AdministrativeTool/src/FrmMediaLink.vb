Imports BelsaVik
Imports BelsaVik.Database
Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' The electronic links (856 $u) of the catalogue: Check asks each address and shows whether it
''' answers; Edit opens FrmEditLink, which tests the new address before the field is saved.
''' </summary>
Public NotInheritable Class FrmMediaLink
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 12

    Public Sub New()
        InitializeComponent()
        LoadLinks()
    End Sub

    Public Overrides Sub Refresh()
        LoadLinks()
    End Sub

    Private Sub LoadLinks()
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows("select bibid, linenumber, subfield from lib_bibdirdf where tagid='856' order by bibid, linenumber")
        If dt Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        dgvLink.Rows.Clear()
        For Each dr As DataRow In dt.Rows
            Dim data As String = dr("subfield").ToString
            For Each m As Match In Regex.Matches(data, "(?<=\x1Fu)[^\x1F]+")
                dgvLink.Rows.Add(dr("bibid").ToString, dr("linenumber").ToString, m.Value.Trim, "", data)
            Next
        Next
    End Sub

    ''' <summary>True when the address answers without an error status.</summary>
    Private Shared Function linkWorks(link As String) As Boolean
        If link.ToLower.StartsWith("www.") Then link = "http://" & link
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(link), HttpWebRequest)
            request.Timeout = 15000
            Using request.GetResponse()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        If bgwCheck.IsBusy Then Return
        btnCheck.Enabled = False
        bgwCheck.RunWorkerAsync((From r As DataGridViewRow In dgvLink.Rows Select CStr(r.Cells(ColUrl.Index).Value)).ToList)
    End Sub

    Private Sub bgwCheck_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwCheck.DoWork
        Dim links = CType(e.Argument, List(Of String))
        For i As Integer = 0 To links.Count - 1
            bgwCheck.ReportProgress(i, linkWorks(links(i)))
        Next
    End Sub

    Private Sub bgwCheck_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwCheck.ProgressChanged
        If e.ProgressPercentage >= dgvLink.Rows.Count Then Return
        Dim ok As Boolean = CBool(e.UserState)
        With dgvLink.Rows(e.ProgressPercentage).Cells(ColStatus.Index)
            .Value = If(ok, "OK", getMessage("ไม่สามารถใช้งานได้"))
            .Style.ForeColor = If(ok, Color.Green, Color.Red)
        End With
    End Sub

    Private Sub bgwCheck_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwCheck.RunWorkerCompleted
        btnCheck.Enabled = True
    End Sub

    Private Sub dgvLink_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLink.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> ColEdit.Index OrElse bgwCheck.IsBusy Then Return
        Dim row As DataGridViewRow = dgvLink.Rows(e.RowIndex)
        Dim f As New FrmEditLink(CStr(row.Cells(ColData.Index).Value), CStr(row.Cells(ColUrl.Index).Value))
        If f.ShowDialog = DialogResult.OK Then
            Dim db As New DbExecute
            db.Execute("update lib_bibdirdf set subfield=:Subfield where bibid=:BibID and tagid='856' and linenumber=:Line",
                       New SQLParam(":Subfield", f.getData),
                       New SQLParam(":BibID", CStr(row.Cells(ColBibID.Index).Value)),
                       New SQLParam(":Line", CStr(row.Cells(ColLine.Index).Value), Oracle.ManagedDataAccess.Client.OracleDbType.Int32))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            LoadLinks()
        End If
    End Sub
End Class
