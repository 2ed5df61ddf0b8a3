''' <summary>
''' Lets the user choose a six-character value and reports it through Success: rdb1 or rdb2 send
''' their caption, rdb3 sends the number box padded to six characters. Either button disposes the
''' control, but only confirming raises Success.
''' </summary>
Public Class Usc007MFilmDate

    Public Event Success(ByVal value As String)

    Public Sub New(ByVal data As String)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        nud17_22m.Value = CInt(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMM", True))
        ' Any input other than the two marker strings selects rdb3 and keeps the server yyyyMM
        ' default unless the input is numeric.
        Select Case data
            Case "------"
                rdb1.Checked = True
            Case "||||||"
                rdb2.Checked = True
            Case Else
                rdb3.Checked = True
                ' Numbers outside 1 to 999999 make this assignment throw.
                If IsNumeric(data) Then nud17_22m.Value = CInt(data)
        End Select
    End Sub

    Private Sub rdb3_CheckedChanged(sender As Object, e As EventArgs) Handles rdb3.CheckedChanged
        nud17_22m.Enabled = rdb3.Checked
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                ' Pads short values with dashes and keeps six characters, so 1234 gives "1234--".
                RaiseEvent Success(Mid(nud17_22m.Value.ToString & "------", 1, 6))
        End Select
        ' Disposal comes after RaiseEvent, so Success handlers run before the control is torn
        ' down.
        Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub
End Class
