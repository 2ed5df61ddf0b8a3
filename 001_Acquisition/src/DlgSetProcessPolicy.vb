Public Class DlgSetProcessPolicy

    Public Property FlagAddProcess As Integer
    Public Property OrderID As String

    Dim acqRecord As New ACQ_RECORD
    Private Sub btnSaveProcess_Click(sender As Object, e As EventArgs) Handles btnSaveProcess.Click
        ' Names of only spaces still get saved.
        If tbxProcessName.Text.Length = 0 Then
            Exit Sub
        End If
        acqRecord.InsertProces(tbxProcessName.Text, FlagAddProcess.ToString, OrderID)
        ' On an error the box is shown and the dialog stays open; otherwise it closes with OK.
        If acqRecord.GETError <> "" Then
            MessageBox.Show(acqRecord.GETError)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
