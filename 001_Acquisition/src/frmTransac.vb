''' <summary>
''' Shows a history of budget transactions in a grid, filtered by budget or budget unit and, when
''' searching, by a date range. The budget dialog opened by btSearch sets exactly one of UnitID and
''' BudgetID. Unchecking the filter clears both and reloads. GetTransaction reads both fields, fills
''' dtTran and then rebuilds the grid rows from it, so the dialog must run before a Search.
''' </summary>
Public Class frmTransac
    Dim acqRecord As New ACQ_RECORD
    Dim objClass As New AcqClass
    Private Property dtTran As New DataTable
    Private Property UnitID As String
    Private Property BudgetID As String

    Private Sub ckFilter_CheckedChanged(sender As Object, e As EventArgs) Handles ckFilter.CheckedChanged
        If ckFilter.Checked = True Then
            gbxFilter.Enabled = True
        Else
            gbxFilter.Enabled = False
            ' Clearing both IDs first makes the reload query pass Nothing for unit and budget,
            ' with empty date strings.
            UnitID = Nothing
            BudgetID = Nothing
            GetTransaction("Load")
            lbBudgetUnit.Text = ""
        End If
    End Sub

    Private Sub frmTransac_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetTransaction("Load")

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        GetTransaction("Search")

    End Sub

    Private Function GetTransaction(type As String) As Boolean
        Dim _action As String = ""
        Dim i As Integer = 0
        Try
            dgvTransac.Rows.Clear()
            Select Case type
                Case "Load"
                    _dtTran = acqRecord.GetTransaction(UnitID, BudgetID, "", "")
                Case "Search"
                    ' The dialog always sets one of the two IDs, so this only fires when no budget
                    ' unit has been picked since the form opened or the filter was cleared.
                    If BudgetID Is Nothing And UnitID Is Nothing Then
                        MessageBox.Show("กรุณากำหนด BudgetUnit")
                        Return False
                    End If
                    ' Dates are sent as eight digits (year, month, day) with no separators. Only
                    ' the Search path applies a range; Load passes empty strings.
                    _dtTran = acqRecord.GetTransaction(UnitID, BudgetID, dtpFrom.Value.ToString("yyyyMMdd"), dtpTo.Value.ToString("yyyyMMdd"))
            End Select
            For Each tr As DataRow In dtTran.Rows
                i += 1
                With tr
                    ' Picks the text shown after the action: refunitname for ids 3, 4, 9 and 10,
                    ' title for 5, 6 and 11 to 14, and unitname for any other id.
                    Select Case .Item("actid").ToString
                        Case "3", "4", "9", "10"
                            _action = String.Format("{0} : {1}", .Item("action").ToString, .Item("refunitname").ToString)
                        Case "5", "6", "11", "12", "13", "14"
                            _action = String.Format("{0} : {1}", .Item("action").ToString, .Item("title").ToString)
                        Case Else
                            _action = String.Format("{0} : {1}", .Item("action").ToString, .Item("unitname").ToString)
                    End Select

                    ' The time splits transactime into hours and minutes, so "0930" shows as
                    ' "09.30". CDec throws on an empty or non-numeric amount. The Catch then shows
                    ' the error and returns False, and the rows already added stay in the grid.
                    dgvTransac.Rows.Add(
                                           i,
                                           String.Format("{0}  {1}.{2} น.", objClass.ConvertLongDate(.Item("transacdate").ToString), Mid(.Item("transactime").ToString, 1, 2), Mid(tr.Item("transactime").ToString, 3, 2)),
                                           .Item("unitid").ToString,
                                           .Item("unitname").ToString,
                                           _action,
                                           Format(CDec(.Item("forecastcost").ToString), "#,##0.00"),
                                           Format(CDec(.Item("availableamount").ToString), "#,##0.00"),
                                           Format(CDec(.Item("actualcost").ToString), "#,##0.00"),
                                           Format(CDec(.Item("actualbalance").ToString), "#,##0.00")
                                       )
                End With
            Next

            ' The grid was cleared above, so an empty result leaves it blank and this message is
            ' the only feedback.
            If dtTran.Rows.Count = 0 Then
                MessageBox.Show("Not found.")
            Else
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try

        Return True
    End Function

    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        Dim DA As New DlgSearchBudget(2)
        If DA.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' A unit id of "-1" means all units of the budget, so the filter uses BudgetID alone.
            ' Otherwise only UnitID is kept.
            If DA.BUDGETUNITID = "-1" Then
                lbBudgetUnit.Text = String.Format("{0} > All", DA.BUDGETNAME)
                BudgetID = DA.BUDGETID
                UnitID = Nothing
            Else
                lbBudgetUnit.Text = String.Format("{0} > {1}", DA.BUDGETNAME, DA.BUDGETUNITNAME)
                UnitID = DA.BUDGETUNITID
                BudgetID = Nothing
            End If
        Else
        End If
        ' Forms shown with ShowDialog are not disposed on close, so the dialog is disposed here
        ' after its values have been read.
        DA.Dispose()
    End Sub
End Class
