' Records the outcome of one acquisition claim, identified by the claim id given to the
' constructor. The user picks OK or No, and the note box is editable only while No is selected.
' Save writes the status and note to lib_acqclaimdoc, then closes with OK only if the write
' succeeded. Cancel closes with Retry.
Imports BelsaVik.Database
Imports BelsaVik
Imports BelsaVik._inheritForm

Public Class DlgClaimStatus
    Inherits _inheritForm
    Dim formId As Integer = GlobalVar._DlgClaimStatus
    Dim _claimid As String = ""
    Dim strSQL As String = ""

    Dim objClass As New AcqClass
    Public Sub New(ByVal claimid As String)
        InitializeComponent()
        _claimid = claimid
    End Sub

    Private Function UpdateClaimStatus() As Boolean
        Dim db As New BelsaVik.Database.DbExecute
        Try
            ' state stays 0 when neither button is checked; No gives 2 and OK gives 1, and OK is
            ' tested last so it would win if both were checked.
            Dim state As Integer = 0
            If rdbNo.Checked Then
                state = 2
            End If

            If rdbOK.Checked Then
                state = 1
            End If


            strSQL = "update lib_acqclaimdoc set"
            strSQL &= " claimstatus=" & state
            strSQL &= " ,note='" & objClass.ReTextToInsert(txtNote.Text) & "'"
            ' Quotes are doubled inside the literal, so a claim id O'B is written as 'O''B'.
            strSQL &= " where claimid='" & _claimid.Replace("'", "''") & "'"
            db.Execute(strSQL)

            ' Database failures come back through db.GetError rather than as an exception, so both
            ' paths show the same code.
            If db.GetError = "" Then
                Return True
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

    End Function


    Private Sub rdbOK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbOK.CheckedChanged
        ' Only the newly checked button acts, so each handler sets the note box for its own
        ' choice; the text of a disabled note is still saved.
        If rdbOK.Checked = True Then
            txtNote.BackColor = SystemColors.Control
            txtNote.Enabled = False
        End If

    End Sub

    Private Sub rdbNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbNo.CheckedChanged
        If rdbNo.Checked = True Then
            txtNote.BackColor = SystemColors.Window
            txtNote.Enabled = True
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The caller sees Retry, not Cancel, when the user backs out.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim flag As Boolean = UpdateClaimStatus()
        ' On failure the dialog stays open with the user's choices intact, because DialogResult is
        ' set only here.
        If flag = True Then
            MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
