''' <summary>
''' Follows a FileUploader's upload for the form that started it: blupload holds whether the upload
''' succeeded, and a failed upload's message is shown.
''' </summary>
Public Class CloseLoading
    Public blupload As Boolean

    Public Sub blUploadFileCompleted(ByVal success As Boolean, ByVal message As String)
        blupload = success
        If Not success Then
            MessageBox.Show(message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
