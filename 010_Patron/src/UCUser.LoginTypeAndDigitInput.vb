' Limits typing in txtsip2pwd to digits, backspace, Enter and period by marking any other key
' press as handled; it also declares the logintype codes.
Partial Public Class UCUser
    Inherits UserControl

    Private Enum logintype
        mailLogin = 1
        Login1_3 = 2
        LDAPwithReturn = 3
        LDAPReturnNothing = 4
    End Enum

    Private Sub txtMobile_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsip2pwd.KeyPress
        Dim KAsc As Short = Asc(e.KeyChar)
        ' True from CheckDigitOnly means reject, so Handled discards the key: 'a' (97) is dropped,
        ' '5' (53) goes through.
        e.Handled = CheckDigitOnly(KAsc)
    End Sub

    Public Function CheckDigitOnly(ByVal index As Integer) As Boolean
        '48-57 numerical keys
        '8 = backspace
        '13 = Enter
        '46 = period
        Select Case index
            Case 48 To 57, _
            8, _
            13, _
            46
                Return False
            Case Else
                Return True
        End Select
    End Function

End Class
