<System.ComponentModel.ToolboxItem(False)> _
Public Class Usc1719

    Public Event Success(ByVal value As String)

    Public Sub New(ByVal data As String)
        InitializeComponent()

        ' Non-numeric data leaves the box empty, so confirming it unchanged reports "001".
        If IsNumeric(data) Then
            TxtNum.Text = data
        End If
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        ' Appends "001" and keeps the first three characters, so empty gives "001", "5" gives
        ' "500" and "1234" gives "123".
        Dim num As String = Mid(TxtNum.Text & "001", 1, 3)
        RaiseEvent Success(num)
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub TxtNum_LostFocus(sender As Object, e As EventArgs) Handles TxtNum.LostFocus
        If IsNumeric(TxtNum.Text) Then
            ' Pads to three digits, so "7" becomes "007" before Success reads it.
            TxtNum.Text = Format(CInt(TxtNum.Text), "000")
        Else
            MessageBox.Show(" ระบุเป็นตัวเลข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtNum.Text = ""
        End If
    End Sub

End Class
