Public Class FrmConLost
    Inherits _inheritForm
    Friend errormessage As String

    Public Property ErrorMsg() As String
        Get
            Return errormessage
        End Get
        Set(ByVal value As String)
            errormessage = value
        End Set
    End Property
    Private Sub FrmConLost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In VB, Nothing compares equal to "", so an unset message leaves the text box unchanged.
        If errormessage <> "" Then
            txterr.Text = errormessage
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Ends every form of the program, not only this dialog, unless one refuses to close. Under
        ' Mono this dialog's own loop takes the quit message, and the process ended no loop: it
        ' is ended here.
        Dim closing As New System.ComponentModel.CancelEventArgs
        Application.Exit(closing)
        If Not closing.Cancel Then Environment.Exit(0)
    End Sub

    Private Sub btnRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetry.Click
        Dim db As Database.DbExecute = New Database.DbExecute
        If db.OpenConn(db.Conn) Then
            ' Under ShowDialog this closes the dialog and returns Retry to the caller; on failure
            ' it stays open.
            DialogResult = Windows.Forms.DialogResult.Retry
        Else
            MessageBox.Show(db.GetError)
        End If

    End Sub

   Private Sub lbdetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If pnldetails.Visible Then
            pnldetails.Visible = False
        Else
            pnldetails.Visible = True

        End If
    End Sub

End Class
