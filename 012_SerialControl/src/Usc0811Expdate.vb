''' <summary>
''' Edits a four-character code: the constructor selects a radio button from the incoming code, and
''' OK raises Success with that button's text or the text box contents fitted to four characters,
''' then disposes the control; Cancel only disposes it.
''' </summary>
Public Class Usc0811Expdate
    Event Success(ByVal value As String)
    Sub New(ByVal data As String)
        InitializeComponent()
        Select Case data
            Case "####"
                Me.rdb1.Checked = True
            Case "uuuu"
                Me.rdb3.Checked = True
            Case Else
                Me.rdb4.Checked = True
                ' Non-numeric codes still select rdb4 but leave the text box at its designer
                ' value.
                If IsNumeric(data) Then
                    Me.Txtyymm.Text = data
                End If
        End Select
    End Sub
    Private Sub rdb4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb4.CheckedChanged
        Me.Txtyymm.Enabled = Me.rdb4.Checked
    End Sub

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        Select Case True
            Case Me.rdb1.Checked
                RaiseEvent Success(Me.rdb1.Text)
            Case Me.rdb3.Checked
                RaiseEvent Success(Me.rdb3.Text)
            Case Me.rdb4.Checked
                Dim returnValue As String
                ' Pads with u and cuts to four characters: 25 gives 25uu, 123456 gives 1234, and
                ' an empty box gives uuuu.
                returnValue = Mid(Me.Txtyymm.Text & "uuuu", 1, 4)
                RaiseEvent Success(returnValue)
        End Select
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
