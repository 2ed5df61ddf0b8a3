''' <summary>
''' Lets the user pick one of two fixed options or a number; the constructor preselects from the
''' incoming value, OK raises Success with the choice and disposes, and Cancel disposes without
''' raising.
''' </summary>
Public Class Usc007HReduction

    Public Event Success(ByVal value As String)

    Public Sub New(ByVal data As String)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Select Case data
            Case "---"
                rdb1.Checked = True
            Case "|||"
                rdb2.Checked = True
            ' Any other string selects the numeric option, and non-numeric input falls back to 1.
            Case Else
                rdb3.Checked = True
                If IsNumeric(data) Then
                    nud06_08h.Value = CInt(data)
                Else
                    nud06_08h.Value = 1
                End If
        End Select
    End Sub


    Private Sub rdb3_CheckedChanged(sender As Object, e As EventArgs) Handles rdb3.CheckedChanged
        nud06_08h.Enabled = rdb3.Checked
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                ' Padded to three digits, so 7 gives "007".
                RaiseEvent Success(nud06_08h.Value.ToString("000"))
        End Select
        ' Runs after the event, so handlers see the value before disposal.
        Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub
End Class
