Imports BelsaVik.Database
Imports System.Drawing.Imaging
''' <summary>
''' Uploads the cover of one checked-in issue to the "Book Cover" file server: the picked image as
''' images/n/p-fc-a.jpg and its thumbnail p-fc-t.gif, n being the bib number and p = n, holding id
''' and check-in id (the names FrmAddArticles and the check-in grid look for), then marks the
''' issue's picflag.
''' </summary>
Public Class FrmSrlCover
    Private Const formID As Integer = 138
    Private ReadOnly bibID, holdID, checkinID As String
    Private WithEvents uploader As New BelsaVik.FileUploader
    Private tempFiles As New List(Of String)

    Public Sub New(ByVal bibID As String, ByVal holdID As String, ByVal checkinID As String, ByVal title As String)
        InitializeComponent()
        Me.bibID = bibID : Me.holdID = holdID : Me.checkinID = checkinID
        lblIssue.Text = title
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using dlg As New OpenFileDialog With {.Filter = "Images|*.jpg;*.jpeg;*.png;*.gif;*.bmp"}
            If dlg.ShowDialog = DialogResult.OK Then
                txtFile.Text = dlg.FileName
                picCover.ImageLocation = dlg.FileName
            End If
        End Using
    End Sub

    Private Sub btnUpload_Click(sender As Object, e As EventArgs) Handles btnUpload.Click
        If Not IO.File.Exists(txtFile.Text) Then
            MessageBox.Show(getMessage("กรุณาเลือกไฟล์รูปปก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim url As String = New DbExecute().GetResult("select url from lib_fileurl where groupname=:GroupName", New SQLParam(":GroupName", "Book Cover"))
        If url = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim no As String = CInt(System.Text.RegularExpressions.Regex.Replace(bibID, "\D", "")).ToString
        Dim picname As String = no & holdID & checkinID
        Dim targets As New List(Of BelsaVik.FileUploader.UploadTarget)
        Using img As Image = Image.FromFile(txtFile.Text)
            For Each part In {Tuple.Create("-fc-a.jpg", New Size(600, 800), ImageFormat.Jpeg), Tuple.Create("-fc-t.gif", New Size(160, 160), ImageFormat.Gif)}
                Dim ratio As Double = Math.Min(1.0, Math.Min(part.Item2.Width / img.Width, part.Item2.Height / img.Height))
                Dim file As String = IO.Path.GetTempFileName()
                Using bmp As New Bitmap(img, Math.Max(1, CInt(img.Width * ratio)), Math.Max(1, CInt(img.Height * ratio)))
                    bmp.Save(file, part.Item3)
                End Using
                tempFiles.Add(file)
                targets.Add(New BelsaVik.FileUploader.UploadTarget(url, file, "images/" & no, picname & part.Item1))
            Next
        End Using
        btnUpload.Enabled = False
        Cursor = Cursors.WaitCursor
        uploader.StartUpload(targets.ToArray)
    End Sub

    Private Sub uploader_UploadFileCompleted(success As Boolean, message As String) Handles uploader.UploadFileCompleted
        Cursor = Cursors.Default
        btnUpload.Enabled = True
        For Each f In tempFiles
            IO.File.Delete(f)
        Next
        tempFiles.Clear()
        If Not success Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbNewLine & message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Call New DbExecute().Execute("update lib_srlcheckin set picflag=1 where checkinid=:checkinid", New SQLParam(":checkinid", checkinID))
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
