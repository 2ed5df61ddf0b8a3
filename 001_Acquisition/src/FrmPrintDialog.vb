''' <summary>
''' Modal dialog that asks whether printing completed. It reports the answer through _Complete as 1
''' or 0, with DialogResult OK after the OK button and Retry for every other way of closing.
''' </summary>
Public Class FrmPrintDialog
    Dim status As Integer = 0
    Public Property _Complete() As Integer
        Get
            Return status
        End Get
        Set(ByVal value As Integer)
            status = value
        End Set
    End Property
    ''' <summary>
    ''' Only the second check decides the stored value: status is 0 when rdbNotComplete is checked
    ''' and 1 otherwise.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If rdbPrintComplete.Checked = True Then
            status = 1
        Else
            status = 0
        End If
        If rdbNotComplete.Checked = True Then
            status = 0
        Else
            status = 1
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel clears status and reports Retry rather than Cancel.
        status = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
    End Sub

    Private Sub FrmPrintDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close that did not come through OK, such as the title-bar button, is turned into
        ' Retry, so callers only ever see OK or Retry.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Retry
        End If
    End Sub
End Class
