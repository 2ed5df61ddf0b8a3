' Shows a shared context menu when a data row is right-clicked in one of the form's grids, and
' records which grid was clicked so menu handlers can act on it. Filters keystrokes in the
' amount-paid box, and calls CirMod.ChangeKeyBoard with "E" when the amount or page box gets
' focus.
Imports WALAI.BelsaVik
Imports WALAI.BelsaVik.BelsaVikCommon
Imports Circulation.CirEntityCirculation
Imports Microsoft.Reporting.WinForms
Imports WALAI
Partial Public Class FrmCirReturn
    Inherits BelsaVik._inheritForm
    Implements ItfCirculation

    Friend WithEvents cmuItem As System.Windows.Forms.ContextMenuStrip

    ''' <summary>
    ''' Set on any mouse button press over a non-empty grid, not only right-clicks. It keeps the
    ''' last such grid until another press replaces it.
    ''' </summary>
    Private dgvrigthclick As DataGridView

    Private Sub dgvReturnAll_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvReturnAll.MouseDown, dgvLost.MouseDown, dgvItemHold.MouseDown, dgvBorrow.MouseDown, dgvHardBlock.MouseDown, dgvSoftBlock.MouseDown, dgvReturnFine.MouseDown
        Dim _sender As DataGridView = DirectCast(sender, DataGridView)
        If (_sender.Rows.Count > 0) Then
            dgvrigthclick = _sender
            If (e.Button = Windows.Forms.MouseButtons.Right) Then
                Dim oHitTestInfo As DataGridView.HitTestInfo = Me.dgvrigthclick.HitTest(e.X, e.Y)
                ' HitTest gives RowIndex -1 over headers or empty space, so a right-click on a
                ' column header shows no menu.
                If (oHitTestInfo.RowIndex > -1 And oHitTestInfo.RowIndex <= dgvrigthclick.Rows.Count - 1) Then
                    cmuItem.Show(Me.dgvrigthclick, New Point(e.X, e.Y))
                End If
            End If
        End If
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtamountpay.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Control codes 0–31 (such as Backspace) pass. So do comma (44), period (46), digits
        ' (48–57) and Delete (127). Any other key, such as "a" (97), reaches e.Handled = True and
        ' is discarded.
        If (KeyAscii >= 0) And (KeyAscii <= 31) Then
            Return
        End If
        If (KeyAscii = 44 Or KeyAscii = 46) Then
            Return
        End If
        If (KeyAscii >= 48 And KeyAscii <= 57) Then
            Return
        End If
        If (KeyAscii = 127) Then
            Return
        End If
        e.Handled = True
    End Sub


    Private Sub textboxEng_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtamountpay.GotFocus, txtPage.GotFocus
        CirMod.ChangeKeyBoard("E")
    End Sub

End Class
