''' <summary>
''' Same pattern for a one-character field. "#" preselects rdb1, while anything else preselects rdb4
''' and a numeric value loads the spinner. Confirming raises Success and then disposes the control.
''' </summary>
Public Class Usc14
    Public Event Success(ByVal value As String)

    Public Sub New(ByVal data As String)


        InitializeComponent()

        Select Case data
            Case "#"
                rdb1.Checked = True
            Case Else
                rdb4.Checked = True
                If IsNumeric(data) Then
                    ' Setting Value outside the spinner's Minimum–Maximum range throws.
                    nudNum.Value = CInt(data)
                End If
        End Select


    End Sub

    Private Sub rdb4_CheckedChanged(sender As Object, e As EventArgs) Handles rdb4.CheckedChanged
        nudNum.Enabled = rdb4.Checked
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb4.Checked
                ' Keeps only the first character of the spinner value, so 7 gives "7" and 12 gives
                ' "1".
                Dim strYymm As String = Mid(nudNum.Value & "#", 1, 1)
                RaiseEvent Success(strYymm)
        End Select

        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
