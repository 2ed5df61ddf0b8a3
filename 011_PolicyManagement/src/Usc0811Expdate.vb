''' <summary>
''' Designer-built control that edits a four-character code. The incoming string preselects a radio
''' choice. Confirming raises Success with either the chosen option's caption or a padded text-box
''' entry, then disposes the control. Cancelling disposes it without raising.
''' </summary>
Public Class Usc0811Expdate

    Public Event Success(ByVal value As String)


    Public Sub New(ByVal data As String)

        ' This call is required by the designer.
        InitializeComponent()

        Select Case data
            Case "####"
                rdb1.Checked = True
            Case "uuuu"
                rdb3.Checked = True
            Case Else
                rdb4.Checked = True
                ' Any other input selects rdb4, and non-numeric input leaves the text box with its
                ' designer text.
                If IsNumeric(data) Then
                    Txtyymm.Text = data
                End If
        End Select


    End Sub

    Private Sub rdb4_CheckedChanged(sender As Object, e As EventArgs) Handles rdb4.CheckedChanged
        Txtyymm.Enabled = rdb4.Checked
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click

        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb3.Checked
                RaiseEvent Success(rdb3.Text)
            Case rdb4.Checked
                ' Pads with "u" and cuts to four characters, so "25" gives "25uu" and "123456"
                ' gives "1234".
                Dim strYymm As String = Mid(Txtyymm.Text & "uuuu", 1, 4)
                RaiseEvent Success(strYymm)
        End Select

        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
