Imports BelsaVik.Database
''' <summary>
''' Cancels the claim of one claimed issue (checkstatus 31): the issue gets the claim-cancelled
''' status 49 and the reason typed here as its note.
''' </summary>
Public Class FrmCancelClaim
    Private Const formID As Integer = 137
    Private ReadOnly checkinID As String

    Public Sub New(ByVal checkinID As String, ByVal issueText As String)
        InitializeComponent()
        Me.checkinID = checkinID
        lblIssue.Text = issueText
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim db As New DbExecute
        db.Execute("update lib_srlcheckin set checkstatus=49, note=:note where checkinid=:checkinid and checkstatus=31",
                   New SQLParam() {New SQLParam(":note", txtNote.Text.Trim, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 4000), New SQLParam(":checkinid", checkinID)})
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
