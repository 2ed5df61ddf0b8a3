' Lets the user pick one value from a fixed list by typing or double-clicking, with the list box
' highlight following the typed text. Enter, double-click and Accept all go through
' btnAccept_Click. That handler raises Success with the first item whose text starts with the
' typed text, or with the starting value if no item matches, and then disposes the control.
Imports System.Windows.Forms

Public Class UscComboList

    Public Event Success(ByVal values As String)

    ''' <summary>
    ''' Holds the value passed in, returned unchanged when the typed text matches no list item.
    ''' </summary>
    Private prevValue As String = ""

    Sub New(ByVal list As List(Of String), ByVal value As String)
        InitializeComponent()
        prevValue = value

        txtValue.Text = value
        lsbValue.Items.AddRange(list.ToArray)
        ' FindString gives the first item starting with the text, or -1, which clears the
        ' selection.
        lsbValue.SelectedIndex = lsbValue.FindString(txtValue.Text)
        lsbValue.Select()
    End Sub

    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles btnAccept.Click
        Dim selectedValue As String = ""
        Dim nIndex As Integer = lsbValue.FindString(txtValue.Text)
        ' Typed text that no item starts with is never returned: with items "Minsk" and "Moscow",
        ' "mi" yields "Minsk" and "x" yields prevValue.
        If nIndex = -1 Then
            selectedValue = prevValue
        Else
            selectedValue = lsbValue.Items(nIndex).ToString
        End If

        RaiseEvent Success(selectedValue)
        Dispose()
    End Sub

    Private Sub lsbValue_DoubleClick(sender As Object, e As EventArgs) Handles lsbValue.DoubleClick
        If lsbValue.SelectedItem IsNot Nothing Then txtValue.Text = lsbValue.SelectedItem.ToString
        ' Runs even with no selection; txtValue's text then decides the result.
        btnAccept_Click(Nothing, EventArgs.Empty)
    End Sub

    Private Sub txtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles txtValue.KeyUp
        If e.KeyCode = Keys.Enter Then
            If lsbValue.SelectedItem IsNot Nothing Then txtValue.Text = lsbValue.SelectedItem.ToString
            btnAccept_Click(Nothing, EventArgs.Empty)
        Else
            ' Each key other than Enter moves the highlight to the first matching item.
            lsbValue.SelectedIndex = lsbValue.FindString(txtValue.Text)
        End If
    End Sub
End Class
