''' <summary>
''' Picker for 007/03-04 of a tactile material (class of braille writing): one code for each of the 2
''' positions, shown as "code - name".
''' </summary>
Public Class Usc007FBrailleClass

    Public Event Success(ByVal value As String)

    Public Sub New(ByVal data As String)
        InitializeComponent()

        Dim boxes() As ComboBox = {cmb1, cmb2}
        For i As Integer = 0 To boxes.Length - 1
            ' A code not in the list, or a short value, selects the first entry (blank).
            boxes(i).SelectedIndex = Math.Max(boxes(i).FindString(Mid(data & New String("#"c, boxes.Length), i + 1, 1)), 0)
        Next
    End Sub

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        RaiseEvent Success(String.Concat(cmb1.Text.First, cmb2.Text.First))
        Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub
End Class
