''' <summary>
''' Edits a one-character code: "#" selects rdb1, anything else selects rdb4 and seeds the numeric
''' box, and OK raises Success with rdb1's text or the number's first character, then disposes the
''' control; Cancel only disposes it.
''' </summary>
Public Class Usc14
    Event Success(ByVal value As String)
    Sub New(ByVal data As String)
        InitializeComponent()
        Select Case data
            Case "#"
                Me.rdb1.Checked = True
            Case Else
                Me.rdb4.Checked = True
                If IsNumeric(data) Then
                    ' CInt rounds fractional input, and the result must lie within nudNum's
                    ' Minimum and Maximum, or setting Value throws.
                    Me.nudNum.Value = CInt(data)
                End If
        End Select
    End Sub
    Private Sub rdb4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb4.CheckedChanged
        Me.nudNum.Enabled = Me.rdb4.Checked
    End Sub

    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        Select Case True
            Case Me.rdb1.Checked
                RaiseEvent Success(Me.rdb1.Text)
            Case Me.rdb4.Checked
                Dim returnValue As String
                ' Only the first character survives: 7 gives 7, and 12 gives 1.
                returnValue = Mid(Me.nudNum.Value & "#", 1, 1)
                RaiseEvent Success(returnValue)
        End Select
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
