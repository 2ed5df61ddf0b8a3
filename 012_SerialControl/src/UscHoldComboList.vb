''' <summary>
''' A list-picking control: typing in the text box moves the list selection to the first matching
''' item, and accepting raises Success with a matched list item, or the starting value when nothing
''' matches, then disposes the control.
''' </summary>
Public Class UscHoldComboList
    Public Event Success(values As String)
    ''' <summary>
    ''' Keeps the value given to the constructor, returned when the typed text matches no item.
    ''' </summary>
    Private prevValue As String = ""
    Public Sub New(list As List(Of String), value As String)

        ' This call is required by designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        prevValue = value
        txtValue.Text = value
        lsbValue.Items.AddRange(list.ToArray)
        lsbValue.SelectedIndex = lsbValue.FindString(txtValue.Text)
        lsbValue.Select()
    End Sub
    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles btnAccept.Click
        Dim ret As String = ""
        Dim index As Integer = lsbValue.FindStringExact(txtValue.Text)
        ' An exact match wins over a prefix match, so with items "abc" and "ab", typing "ab"
        ' returns "ab".
        If index = -1 Then index = lsbValue.FindString(txtValue.Text)
        If index = -1 Then
            ret = prevValue
        Else
            ret = lsbValue.Items(index).ToString

        End If
        RaiseEvent Success(ret)
        Dispose()
    End Sub
    Private Sub lsbValue_DoubleClick(sender As Object, e As EventArgs) Handles lsbValue.DoubleClick
        If lsbValue.SelectedItem IsNot Nothing Then txtValue.Text = lsbValue.SelectedItem.ToString
        btnAccept_Click(Nothing, EventArgs.Empty)
    End Sub
    Private Sub txtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles txtValue.KeyUp
        If e.KeyCode = Keys.Enter Then
            If lsbValue.SelectedItem IsNot Nothing Then txtValue.Text = lsbValue.SelectedItem.ToString
            btnAccept_Click(Nothing, EventArgs.Empty)
        Else
            ' FindString gives -1 when no item starts with the text, which clears the selection.
            lsbValue.SelectedIndex = lsbValue.FindString(txtValue.Text)
        End If

    End Sub
End Class
