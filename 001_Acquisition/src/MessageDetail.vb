' A message dialog form built on _inheritForm, with a ShowMessage overload taking detail text, an
' icon and a button code, and handlers for its Detail, Yes and Cancel buttons.
Imports BelsaVik

Public Class MessageDetail
    Inherits _inheritForm
    Public Overloads Function ShowMessage(ByVal text As String, ByVal caption As String, ByVal detail As String, ByVal icon As Bitmap, ByVal button As Integer) As DialogResult

    End Function

    Private Sub btDetail_Click(sender As Object, e As EventArgs) Handles btDetail.Click

    End Sub

    Private Sub btYes_Click(sender As Object, e As EventArgs) Handles btYes.Click

    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click

    End Sub
End Class
