' Shows budget source records from LIB_ACQBUDGETSOURCE in the dgvBGSource grid and opens
' FrmPOACQBudgetsource for them. Load_BGSource runs once from the constructor and runs again
' whenever the add dialog or the cell-content dialog returns OK, so the grid picks up database
' changes. DelBGSource marks a record inactive instead of removing its row. The strSQL field is
' shared scratch text that each query method overwrites before using it.
Imports BelsaVik.Database
Imports BelsaVik

Public Class UcBudgetSource
    Dim strSQL As String = ""

    ''' <summary>
    ''' Middle part of the "01.157.x.1" error codes shown in the warning boxes.
    ''' </summary>
    Private Const FormID As Integer = 157

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call Load_BGSource()
    End Sub

    Private Sub Load_BGSource()
        Try

            strSQL = "SELECT BGSOURCEID,BGSOURCENAME,BGSOURCENAMEENG,USEFLAG "
            strSQL &= " FROM LIB_ACQBUDGETSOURCE "
            Dim dbExecute As New DbExecute
            Dim tb As DataTable = dbExecute.GetRows(strSQL)
            If tb Is Nothing Then
                Exit Sub
            End If

            ' Holds the display label for USEFLAG. A flag other than "0" or "1" leaves this column
            ' DBNull, which shows as an empty string in the grid.
            tb.Columns.Add("STATUS", GetType(String))

            dgvBGSource.Rows.Clear()
            With tb
                For i As Integer = 0 To tb.Rows.Count - 1
                    If .Rows(i)("useflag").ToString = "0" Then
                        .Rows(i)("STATUS") = MessageLanguage.getMessage(Me.GetType, "ไม่ใช้งาน")
                    End If
                    If .Rows(i)("useflag").ToString = "1" Then
                        .Rows(i)("STATUS") = MessageLanguage.getMessage(Me.GetType, "ใช้งาน")
                    End If
                    ' Values follow the grid's column order: an unchecked "False", a 1-based row
                    ' number (the third record shows 3), both names, the status label and the ID.
                    dgvBGSource.Rows.Add(CStr(False), i + 1, .Rows(i)("BGSOURCENAME").ToString, .Rows(i)("BGSOURCENAMEENG").ToString, .Rows(i)("STATUS").ToString, .Rows(i)("BGSOURCEID").ToString)
                Next
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tsbAddBudgetSource_Click(sender As Object, e As EventArgs) Handles tsbAddBudgetSource.Click
        Try
            ' Passes an empty ID with mode 1. The grid is reloaded only when the dialog returns
            ' OK.
            Dim objFrm As New PolicyManagement.FrmPOACQBudgetsource("", 1)
            If objFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                'ได้
                Call Load_BGSource()
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Function DelBGSource(ByVal p1 As String) As Boolean
        Try

            ' Soft delete that sets USEFLAG to '0'. The USEFLAG = '1' condition leaves rows that
            ' are already inactive untouched, and doubling single quotes keeps the ID inside its
            ' string literal.
            strSQL = " UPDATE LIB_ACQBUDGETSOURCE "
            strSQL &= " SET USEFLAG = '0' "
            strSQL &= " WHERE BGSOURCEID = '" & Replace(p1, "'", "''") & "'"
            strSQL &= " AND USEFLAG = '1' "
            Dim dbExecute1 As New DbExecute
            dbExecute1.Execute(strSQL)

            ' Failure is read from GetError. Any non-empty text shows a warning and makes the
            ' function return False.
            If dbExecute1.GetError <> "" Then
                'Error
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbNewLine & dbExecute1.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            Return True

        Catch ex As Exception
            ' After this warning the function ends without a Return, so the caller gets False.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    Private Sub dgvBGSource_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBGSource.CellContentClick
        Try
            ' Opens the selected row's ID with mode 3 and reloads the grid on OK.
            Dim objFrm As New PolicyManagement.FrmPOACQBudgetsource(dgvBGSource.CurrentRow.Cells("BGSOURCEID").Value.ToString, 3)
            If objFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                'ได้
                Call Load_BGSource()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvBGSource_DoubleClick(sender As Object, e As EventArgs) Handles dgvBGSource.DoubleClick
        ' Does nothing when no row is selected or when the placeholder new row is current.
        If dgvBGSource.CurrentRow Is Nothing OrElse dgvBGSource.CurrentRow.IsNewRow Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' Uses mode 2 for the selected ID. Unlike the other dialogs, the grid is not reloaded when
        ' this one returns OK.
        Dim objFrm As New PolicyManagement.FrmPOACQBudgetsource(dgvBGSource.CurrentRow.Cells("BGSOURCEID").Value.ToString, 2)
        If objFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            'ได้
        End If
        Cursor = Cursors.Default
    End Sub

End Class
