''' <summary>
''' Shows a modal picker of the budget and unit pairs the current user may charge, and flags each
''' pair as expired or as too small for a purchase. On load, the rows fetched through acqRecord go
''' into the grid one by one. Each row gets 0/1 flags in ColExpire and ColAmountOver, a state icon
''' and text colours, and then a total label is written. MessageBudgetUnit reads those flags into
''' the status labels, and btOK_Click uses them to refuse a choice. Callers must set Netprice and
''' Quantity before the form loads, and should read budgetid, BudgetNAME, unitid and UnitName only
''' after the dialog returns OK.
''' </summary>
Public Class DlgSelectBudgetUnit

    Private objClass As New AcqClass
    Private acqRecord As New ACQ_RECORD

    Public Property budgetid As String
    Public Property unitid As String
    Public Property UnitName As String
    Public Property BudgetNAME As String

    Private Property officerid As String

    Private Property dtBudgetUnit As New DataTable

    Public Property Netprice As String
    Public Property Quantity As String

    Private Sub DlgSelectBudgetUnit_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The officer ID comes from the logged-in user, so the list always reflects that user's
        ' access.
        Me.officerid = BelsaVik.Member.Users.UserID
        Call DisplayBudgetUnitOffuicerAccess(officerid)


    End Sub

    ''' <summary>
    ''' Any exception ends the fill silently, leaving whatever rows were already added and possibly
    ''' an unset total label.
    ''' </summary>
    Private Function DisplayBudgetUnitOffuicerAccess(officerid As String) As Boolean
        Try

            Me.dtBudgetUnit = acqRecord.GetUnitOfficerAccess(officerid)

            Dim res_timeStart__date As String = ""
            Dim res_timeStart_ As String = ""
            Dim res_timeStart__ As String = ""
            Dim res_timeStart As String = ""

            ' The date part (yyyyMMdd) and the server time are joined into one string so that it
            ' can be compared textually with each row's expiredate.
            res_timeStart__date = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
            res_timeStart_ = Me.objClass.GetServerTime
            res_timeStart__ = String.Format("{0}{1}", res_timeStart__date, res_timeStart_)


            Dim BalanceAmount As Decimal = 0
            Dim actualbalance As Decimal = 0
            Dim availableamount As Decimal = 0
            Dim actualbalance_ As Decimal = 0
            Dim BudgetAmount As Decimal = Nothing

            Dim intCountAmount As Boolean = False

            Dim blTotalAmount As String = ""

            Dim Amount As Integer = 0
            Dim Expire As Integer = 0
            For Each row As DataRow In Me.dtBudgetUnit.Rows
                Dim ind_row As Integer = dgvBudgetUnit.Rows.Add

                Dim dgr As DataGridViewRow = dgvBudgetUnit.Rows(ind_row)

                ' The inputs are only Netprice with a minus sign put in front and Quantity, so
                ' every row gets the same BalanceAmount. That value also outlives the loop and
                ' feeds the total label.
                BalanceAmount = acqRecord.calculatorNPQ(String.Format("-{0}", Netprice), Quantity)


                availableamount = acqRecord.CStoDec(row("availableamount").ToString)
                actualbalance_ = acqRecord.CStoDec(row("actualbalance").ToString)

                ' BalanceAmount is passed both as the first and third argument, paired with the
                ' row's available amount and actual balance.
                Dim arrCalculate As Hashtable = acqRecord.calculatorMoney(BalanceAmount, availableamount, BalanceAmount, actualbalance_)



                ' A negative AVAILABLEAMOUNT in the result marks the row as not covering the
                ' purchase. Amount mirrors the flag for the styling below.
                If CDec(arrCalculate("AVAILABLEAMOUNT").ToString) < 0 Then

                    dgr.Cells(Me.ColAmountOver.Name).Value = 1
                    Amount = 1
                Else
                    dgr.Cells(Me.ColAmountOver.Name).Value = 0
                    Amount = 0
                End If

                ' This is a string comparison, so it orders correctly only when expiredate uses
                ' the same digit layout as res_timeStart__. The row counts as expired when it
                ' sorts before the current server stamp.
                If row("expiredate").ToString < res_timeStart__ Then

                    dgr.Cells(Me.ColExpire.Name).Value = 1
                    Expire = 1
                Else
                    dgr.Cells(Me.ColExpire.Name).Value = 0
                    Expire = 0

                End If



                ' Expiry wins over an insufficient amount. Both cases grey the text and differ
                ' only in icon, and only rows passing both checks get black text and the Complete
                ' icon.
                If Expire = 1 Then
                    ImgState = New Bitmap(My.Resources.IsBlock16)

                    Me.dgvBudgetUnit.Rows(ind_row).DefaultCellStyle.BackColor = Color.White
                    Me.dgvBudgetUnit.Rows(ind_row).DefaultCellStyle.ForeColor = Color.DimGray

                Else
                    If Amount = 1 Then

                        ImgState = New Bitmap(My.Resources.Incomplete16)
                        Me.dgvBudgetUnit.Rows(ind_row).DefaultCellStyle.BackColor = Color.White
                        Me.dgvBudgetUnit.Rows(ind_row).DefaultCellStyle.ForeColor = Color.DimGray
                    Else

                        ImgState = New Bitmap(My.Resources.Complete16)
                        Me.dgvBudgetUnit.Rows(ind_row).DefaultCellStyle.BackColor = Color.White
                        Me.dgvBudgetUnit.Rows(ind_row).DefaultCellStyle.ForeColor = Color.Black

                    End If
                End If

                dgr.Cells(ColimgState.Name).Value = ImgState
                dgr.Cells(Me.ColBudgetID.Name).Value = row("budgetid").ToString
                dgr.Cells(Me.ColBudgetName.Name).Value = row("budgetname").ToString
                dgr.Cells(Me.ColUnitID.Name).Value = row("unitid").ToString
                dgr.Cells(Me.ColUnitName.Name).Value = row("unitname").ToString
                Dim availableamount_ As String = row("availableamount").ToString
                Dim actualbalance__ As String = row("actualbalance").ToString

                ' Empty amount fields are shown as 0.00, so CDec is never given an empty string
                ' here.
                If availableamount_.Length <> 0 Then
                    dgr.Cells(Me.ColAvailableBalance.Name).Value = Format(CDec(availableamount_), "#,##0.00")
                Else
                    dgr.Cells(Me.ColAvailableBalance.Name).Value = Format(0, "#,##0.00")
                End If
                If actualbalance__.Length <> 0 Then
                    dgr.Cells(Me.ColActualBalance.Name).Value = Format(CDec(actualbalance__), "#,##0.00")
                Else
                    dgr.Cells(Me.ColActualBalance.Name).Value = Format(0, "#,##0.00")
                End If

            Next


            ' Mid from position 2 drops the first character, the leading minus sign, to show the
            ' total as positive. For example, -1500.5 becomes 1500.5, shown as 1,500.50. When
            ' there are no rows, BalanceAmount stays 0, Mid returns an empty string, CDec throws,
            ' and the catch skips both the label and the message refresh.
            Dim BudgetAmount_ As String = Format(CDec(Mid(String.Format("{0}", BalanceAmount), 2, BalanceAmount.ToString.Length)), "#,##0.00")


            Me.blTotalAmount.Text = String.Format("Total Amount {0} Baht", BudgetAmount_)
            Call MessageBudgetUnit()

        Catch ex As Exception

        End Try
    End Function

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Try

            ' If there is no current row, the exception is swallowed and the dialog stays open
            ' without a result.
            Dim int_Row As Integer = Me.dgvBudgetUnit.CurrentRow.Index

            ' Expiry is checked before the amount, matching the order in which MessageBudgetUnit
            ' shows its labels.
            If Me.dgvBudgetUnit.Rows(int_Row).Cells(Me.ColExpire.Name).Value.ToString = "1" Then
                MessageBox.Show(String.Format("{0} หมดเวลาใช้งาน", dgvBudgetUnit.Rows(int_Row).Cells(Me.ColBudgetName.Name).Value.ToString))
                Exit Sub
            End If

            If Me.dgvBudgetUnit.Rows(int_Row).Cells(Me.ColAmountOver.Name).Value.ToString = "1" Then
                MessageBox.Show(String.Format("{0} ไม่เพียงพอในการตัดงบ", dgvBudgetUnit.Rows(int_Row).Cells(Me.ColUnitName.Name).Value.ToString))
                Exit Sub
            End If

            Me.budgetid = Me.dgvBudgetUnit.Rows(int_Row).Cells(Me.ColBudgetID.Name).Value.ToString
            Me.BudgetNAME = Me.dgvBudgetUnit.Rows(int_Row).Cells(Me.ColBudgetName.Name).Value.ToString
            Me.unitid = Me.dgvBudgetUnit.Rows(int_Row).Cells(Me.ColUnitID.Name).Value.ToString
            Me.UnitName = Me.dgvBudgetUnit.Rows(int_Row).Cells(Me.ColUnitName.Name).Value.ToString

            ' Setting DialogResult on a modally shown form closes it and hands the four copied
            ' values to the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The status labels are re-evaluated after each mouse release on a cell, so they follow the
    ''' clicked row.
    ''' </summary>
    Private Sub dgvBudgetUnit_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBudgetUnit.CellMouseUp
        Call MessageBudgetUnit()
    End Sub
    Private Sub MessageBudgetUnit()
        Try


            Dim int_Row As Integer = Me.dgvBudgetUnit.CurrentRow.Index

            ' While a row is expired, only the expiry text shows and the amount label is cleared.
            If Me.dgvBudgetUnit.Rows(int_Row).Cells(Me.ColExpire.Name).Value.ToString = "1" Then

                Me.lbExpire.Text = String.Format("{0} หมดเวลาใช้งาน", dgvBudgetUnit.Rows(int_Row).Cells(Me.ColBudgetName.Name).Value.ToString)
                Me.lbAmountOver.Text = ""


            Else

                Me.lbExpire.Text = ""

                If Me.dgvBudgetUnit.Rows(int_Row).Cells(Me.ColAmountOver.Name).Value.ToString = "1" Then
                    Me.lbAmountOver.Text = String.Format("{0} ไม่เพียงพอในการตัดงบ", dgvBudgetUnit.Rows(int_Row).Cells(Me.ColUnitName.Name).Value.ToString)
                Else
                    Me.lbAmountOver.Text = ""
                End If


            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This field is shared across loop iterations. Each branch assigns a fresh bitmap before the
    ''' cell takes it.
    ''' </summary>
    Private ImgState As Bitmap

End Class
