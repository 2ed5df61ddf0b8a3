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
        ' The dialog closes after this handler returns, so any error box still shows first.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        If acqRecord.GETError <> "" Then
            MessageBox.Show(acqRecord.GETError)
        End If
    End Sub
End Class
