''' <summary>
''' Dialog that copies the unit structure of a source budget into a target budget. The constructor
''' stores both budget ids and the source status, fills in the year boxes, and turns each side's
''' status code into a checked radio button. Saving finds the source budget's top-level unit and
''' passes it to AcqPolicy.GetPastBudget. On success it sets COPYFLAG=1 on the target budget and
''' closes with OK. If the source budget has borrowing details, the user must first accept them in
''' DlgBorrowingDetail. A refused or failed copy leaves the dialog open, while Cancel or an
''' exception closes it with Retry.
''' </summary>
Public Class DlgCopyBudgetStruct

    Private Const FormID As Integer = 137

    Dim strSQL As String = ""
    Dim objPolicy As New AcqPolicy
    Dim _sourceBudgetid As Integer = 0
    Dim _targetBudgetid As String = ""
    Dim _sourceStatus As String = ""

    Public Sub New(ByVal sourceYear As String, ByVal sourceBudgetid As Integer, ByVal sourceStatus As String, ByVal targetYear As String, ByVal targetBudgetid As String, ByVal targetStatus As String)
        InitializeComponent()

        _sourceBudgetid = sourceBudgetid
        _targetBudgetid = targetBudgetid
        _sourceStatus = sourceStatus

        'years
        Me.txtSourceYear.Text = sourceYear
        Me.txtTargetYear.Text = targetYear

        'source
        Select Case sourceStatus
            ' Codes "0" to "3" each check one source button. Any other value leaves the group as
            ' the designer set it, and the target group below follows the same rule.
            Case "0" : Me.rdnSwait.Checked = True
            Case "1" : Me.rdnSopen.Checked = True
            Case "2" : Me.rdnSclose.Checked = True
            Case "3" : Me.rdnSbefore.Checked = True
        End Select
        'target
        Select Case targetStatus
            Case "0" : Me.rdnTwait.Checked = True
            Case "1" : Me.rdnTopen.Checked = True
            Case "2" : Me.rdnTclose.Checked = True
            Case "3" : Me.rdnTbefore.Checked = True
        End Select
    End Sub

    Private Sub btnViewStruct_Click(sender As System.Object, e As System.EventArgs) Handles btnViewStruct.Click
        ' Shows the source budget's structure modally, and Using disposes the form once it is
        ' closed.
        Using dlg As Form = New DlgBudgetStruct(Me.txtSourceYear.Text, _sourceBudgetid, _sourceStatus)
            dlg.ShowDialog()
        End Using
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry, the same result as an exception during save, so a caller cannot
        ' tell them apart by DialogResult.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try
            Dim dbExe As New BelsaVik.Database.DbExecute()
            Dim dtTable As New DataTable
            dtTable = objPolicy.BorrowingDetail(_sourceBudgetid, "")
            ' With no borrowing rows, or no table at all, the copy runs at once. Otherwise it
            ' waits for the user's OK on the borrowing detail dialog.
            If dtTable Is Nothing OrElse dtTable.Rows.Count = 0 Then
                ' Picks the unit with PARENTUNIT=0 linked to the source budget, and GetResult
                ' returns that single value as a string.
                strSQL = "SELECT U.UNITID FROM LIB_ACQUNITPOLICY UC,LIB_ACQBUDGET B,LIB_ACQUNIT U " & _
                         "WHERE UC.BUDGETID=" & _sourceBudgetid & " AND U.PARENTUNIT=0 AND UC.BUDGETID=B.BUDGETID AND UC.UNITID=U.UNITID"
                Dim uid As String = dbExe.GetResult(strSQL)
                ' On False, Exit Sub returns without closing or setting DialogResult, so the user
                ' can try again or cancel.
                If objPolicy.GetPastBudget(_sourceBudgetid, _targetBudgetid, uid) = True Then
                    ' Long.Parse throws if the target id is not numeric. The Catch below reports
                    ' it and closes with Retry.
                    strSQL = "UPDATE LIB_ACQBUDGET SET COPYFLAG=1 WHERE BUDGETID=" & Long.Parse(_targetBudgetid).ToString() & ""
                    dbExe.Execute(strSQL)
                Else
                    Exit Sub
                End If
            Else
                Using dlg As Form = New DlgBorrowingDetail(_sourceBudgetid)
                ' Any result but OK abandons the copy and keeps this dialog open.
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strSQL = "SELECT U.UNITID FROM LIB_ACQUNITPOLICY UC,LIB_ACQBUDGET B,LIB_ACQUNIT U " & _
                         "WHERE UC.BUDGETID=" & _sourceBudgetid & " AND U.PARENTUNIT=0 AND UC.BUDGETID=B.BUDGETID AND UC.UNITID=U.UNITID"
                    Dim uid As String = dbExe.GetResult(strSQL)
                    If objPolicy.GetPastBudget(_sourceBudgetid, _targetBudgetid, uid) = True Then
                        strSQL = "UPDATE LIB_ACQBUDGET SET COPYFLAG=1 WHERE BUDGETID=" & Long.Parse(_targetBudgetid).ToString() & ""
                        dbExe.Execute(strSQL)
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
                End Using
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbCrLf & ex.Message, _
                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            Me.Close()
        End Try
    End Sub

End Class
