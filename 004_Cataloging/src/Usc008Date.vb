' Lets the user choose a four-character date code: one of three fixed codes via rdb1 to rdb3, or a
' year from nudDate via rdb4. The constructor preselects the button matching the incoming code,
' and Accept raises Success with the chosen text before both buttons dispose the control.
Imports System.Windows.Forms

Public Class Usc008Date

    Public Event Success(ByVal value As String)

    Sub New(ByVal data As String)
        InitializeComponent()
        ' Starts the spinner at the server's current year, so a non-numeric code still shows a
        ' usable year.
        nudDate.Value = CInt(BelsaVik.Dates.DateTime.GetServerDateTime("yyyy", True))

        Select Case data
            Case "####"
                rdb1.Checked = True
            Case "||||"
                rdb2.Checked = True
            Case "uuuu"
                rdb3.Checked = True
            Case Else
                rdb4.Checked = True
                ' Any unrecognised code selects the year option; only a numeric code replaces the
                ' server year.
                If IsNumeric(data) Then nudDate.Value = CInt(data)
        End Select
    End Sub

    Private Sub rdb4_CheckedChanged(sender As Object, e As EventArgs) Handles rdb4.CheckedChanged
        nudDate.Enabled = rdb4.Checked
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        Select Case True
            Case rdb1.Checked
                RaiseEvent Success(rdb1.Text)
            Case rdb2.Checked
                RaiseEvent Success(rdb2.Text)
            Case rdb3.Checked
                RaiseEvent Success(rdb3.Text)
            Case rdb4.Checked
                ' Pads the year with "u" and keeps four characters: 1985 gives "1985", 85 gives
                ' "85uu".
                Dim strResult As String = Mid(nudDate.Value.ToString & "uuuu", 1, 4)
                RaiseEvent Success(strResult)
        End Select
        ' Disposing comes after RaiseEvent, so handlers read the value while the control still
        ' exists.
        Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub
End Class
