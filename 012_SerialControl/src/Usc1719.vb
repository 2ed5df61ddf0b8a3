''' <summary>
''' A numeric-entry control whose accept button raises Success with a three-character code and then
''' disposes the control; cancel disposes it without raising anything. The constructor fills the box
''' only when the passed data is numeric, and leaving the box zero-pads it to three digits.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class Usc1719
    Public Event Success(value As String)

    Public Sub New(data As String)

        ' This call is required by the designer.  
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.  
        If IsNumeric(data) Then TxtNum.Text = data
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        If TxtNum.Text <> "" AndAlso Not IsNumeric(TxtNum.Text) Then
            MessageBox.Show(" ระบุเป็นตัวเลข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Empty text gives "001", "007" stays "007", and a longer entry such as "1234" is cut to
        ' "123".
        Dim ret As String = Mid(TxtNum.Text & "001", 1, 3)
        RaiseEvent Success(ret)
        Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub

    Private Sub TxtNum_LostFocus(sender As Object, e As EventArgs) Handles TxtNum.LostFocus
        If IsNumeric(TxtNum.Text) Then
            TxtNum.Text = Format(CInt(TxtNum.Text), "000")
        Else
            MessageBox.Show(" ระบุเป็นตัวเลข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtNum.Text = ""
        End If
    End Sub
End Class
