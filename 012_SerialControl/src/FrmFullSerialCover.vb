' Shows one cover image fetched in the background. The constructor passes address, username and
' password to a BackgroundWorker, whose DoWork downloads the file to a fixed path next to the
' executable and returns that path. RunWorkerCompleted loads the picture into the picture box, or
' a built-in placeholder when no path came back.
Imports BelsaVik
Imports System.IO

Public Class FrmFullSerialCover
    Private Const formID As Integer = 53
    ''' <summary>
    ''' Set when the form closes, so a download that finishes afterwards leaves the disposed picture
    ''' box alone.
    ''' </summary>
    Private isClosed As Boolean = False

    Public Sub New(ByVal address As String, ByVal username As String, ByVal password As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.bgwCover.RunWorkerAsync(New String() {address, username, password})
    End Sub

    Private Sub bgwCover_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwCover.DoWork
        Try
            ' Array order follows the constructor: 0 is the address, 1 the username, 2 the
            ' password.
            Dim arg As String() = CType(e.Argument, String())

            Dim coverPath As String
            coverPath = My.Application.Info.DirectoryPath & "/fullcover.jpg"

            ' Removing an older copy first means a cover left by an earlier form is not shown in
            ' place of this download.
            If File.Exists(coverPath) Then
                File.Delete(coverPath)
            End If

            UpDownFTP.DownloadFile(arg(0), coverPath, arg(1), arg(2))
            e.Result = coverPath

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub bgwCover_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwCover.RunWorkerCompleted
        If isClosed Then
            Return
        End If
        Dim cover As Image = My.Resources.NoImageBook
        If e.Result IsNot Nothing AndAlso File.Exists(e.Result.ToString) Then
            cover = Image.FromFile(e.Result.ToString)
            ' Zoom is switched on only when the image is larger than the box in either dimension,
            ' so smaller covers keep the designer's size mode.
            If cover.Width > ptbCover.Width OrElse cover.Height > ptbCover.Height Then
                ptbCover.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If
        ptbCover.Image = cover
        ptbCover.Invalidate()
    End Sub

    Private Sub FrmFullBookCover_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        isClosed = True
        If ptbCover.Image IsNot Nothing Then
            ' Image.FromFile holds the file open until the image is disposed, and releasing it
            ' here lets the next form delete and rewrite fullcover.jpg.
            ptbCover.Image.Dispose()
        End If
    End Sub
End Class
