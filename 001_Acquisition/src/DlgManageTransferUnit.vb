' Moves an amount from one unit to a receiving unit picked from a list, showing both sides' actual
' and available balances before the transfer is committed. The constructor stores the sending
' unit's figures and the candidate table, and Load displays them and binds the combo box. Picking
' a receiver locks it through ACQ_RECORD and loads its balances. Typing a cost recomputes both
' previews and enables or disables confirm, and confirming passes everything to
' ProcessTransferReceive. The receiver's lock is released when another unit is picked or the form
' closes.
Imports WALAI
Imports WALAI.WalaiTools
Imports WALAI.WalaiDataTable
Imports WALAI.WalaiCentral
Imports WALAI.WalaiEncrypt
Imports WALAI.WalaiConst
Imports WALAI.LoggingFunction
Imports WALAI.WalaiDataGridView
Public Class DlgManageTransferUnit
    ''' <summary>
    ''' Shared helper used for lock checks, balance lookups, decimal conversion and the transfer
    ''' itself.
    ''' </summary>
    Private acqrecord As New ACQ_RECORD
    Private Property UnitTrans As String
    Private Property UnitReceive As String
    Private Property UnitName As String
    Private Property AvaAmounttrans As String
    Private Property Actualretrans As String
    Private Property AvaAmountReceive As String
    Private Property ActualreReceive As String
    Private Property Note As String
    ''' <summary>
    ''' Holds the cost text without commas; tbxCost_TextChanged prefixes it with a minus sign, so
    ''' code reading it for the receiving side must strip that sign.
    ''' </summary>
    Private Property Cost As String
    Private Property dtReceive As DataTable

    ''' <summary>
    ''' Amounts arrive as strings and are converted with CDec on load, so they must parse as
    ''' decimals.
    ''' </summary>
    Public Sub New(ByVal UnitTrans As String, ByVal UnitName As String, ByVal AvaAmount As String, ByVal Actual As String, ByVal dtReceive As DataTable)
        InitializeComponent()
        _UnitTrans = UnitTrans
        _UnitName = UnitName
        _AvaAmounttrans = AvaAmount
        Actualretrans = Actual
        _dtReceive = dtReceive
    End Sub

    Private Sub DlgManageTransferUnit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbxACTUALTrans.Text = Format(CDec(Actualretrans), "#,##0.00")
        tbxAVAILABLETrans.Text = Format(CDec(AvaAmounttrans), "#,##0.00")
        ' Receiver figures stay at zero until a unit is chosen in the combo box.
        tbxACTUALReceive.Text = Format(0, "#,##0.00")
        tbxAVAILABLEReceive.Text = Format(0, "#,##0.00")
        LoadUnitReceivecbb()
        ' Cost entry stays disabled until a receiver is selected, so the receiver balances exist
        ' before any preview is computed.
        tbxCost.Enabled = False
        TransUnitName.Text = UnitName
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub LoadUnitReceivecbb()
        ' An empty table leaves the combo box unbound.
        If dtReceive.Rows.Count <> 0 Then
            cbbReceive.DisplayMember = "UNITNAME"
            cbbReceive.ValueMember = "UNITID"
            cbbReceive.DataSource = dtReceive
        End If
    End Sub

    Private Sub btConfirm_Click(sender As Object, e As EventArgs) Handles btConfirm.Click
        Try
            btConfirm.Enabled = False
            ' The value "-1" marks no receiver chosen, so focus goes back to the combo box instead
            ' of transferring.
            If cbbReceive.SelectedValue.ToString <> "-1" Then
                ' Cost is already negative here, so the sender gets the negative amount while
                ' Mid(Cost, 2, ...) drops the leading minus for the receiver, e.g. "-1500" becomes
                ' "1500".
                If acqrecord.ProcessTransferReceive(UnitTrans, Cost, AvaAmounttrans, Cost, Actualretrans, tbxTransNote.Text.Trim, UnitReceive, Mid(Cost, 2, Cost.Length), AvaAmountReceive, Mid(Cost, 2, Cost.Length), ActualreReceive, tbxReceNote.Text.Trim) Then

                Else
                    MessageBox.Show("transfer failed")
                    ' Exit Sub inside Try still runs Finally, so the button is re-enabled.
                    Exit Sub
                End If
            Else
                cbbReceive.Focus()
                btConfirm.Enabled = True
                Exit Sub
            End If
            ' The dialog reports Yes only after ProcessTransferReceive succeeds.
            DialogResult = DialogResult.Yes
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            btConfirm.Enabled = True
        End Try
    End Sub

    Private Sub tbxCost_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxCost.KeyPress
        Dim key As Integer = Asc(e.KeyChar)
        ' Accepts control keys (0–31, such as backspace), comma, period, digits and Delete; any
        ' other key sets Handled so it is not typed.
        If key >= 0 AndAlso key <= 31 Then Exit Sub
        If key = 44 Then Exit Sub
        If key = 46 Then Exit Sub 'print . 
        If key >= 48 AndAlso key <= 57 Then Exit Sub
        If key = 127 Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub tbxCost_Leave(sender As Object, e As EventArgs) Handles tbxCost.Leave
        Try
            ' Text that CDec cannot parse is left as typed; a successful reformat raises
            ' TextChanged again, which strips the separators.
            tbxCost.Text = Format(CDec(tbxCost.Text), "#,##0.00")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tbxCost_TextChanged(sender As Object, e As EventArgs) Handles tbxCost.TextChanged
        If tbxCost.TextLength <> 0 Then
            ' While a cost is entered, the sending side turns red and the receiving side green.
            tbxACTUALTrans.ForeColor = Color.FromArgb(160, 34, 19)
            tbxAVAILABLETrans.ForeColor = Color.FromArgb(160, 34, 19)
            tbxACTUALReceive.ForeColor = Color.FromArgb(49, 160, 19)
            tbxAVAILABLEReceive.ForeColor = Color.FromArgb(49, 160, 19)
        Else
            tbxACTUALTrans.ForeColor = Color.Black
            tbxAVAILABLETrans.ForeColor = Color.Black
            tbxACTUALReceive.ForeColor = Color.Black
            tbxAVAILABLEReceive.ForeColor = Color.Black
            ' Clearing the cost restores the sender's original figures.
            tbxACTUALTrans.Text = Format(CDec(Actualretrans), "#,##0.00")
            tbxAVAILABLETrans.Text = Format(CDec(AvaAmounttrans), "#,##0.00")
        End If
        Try
            ' Commas are removed so CStoDec receives a plain number.
            If InStr(tbxCost.Text, ",") > 0 Then
                Cost = tbxCost.Text.Replace(",", "")
            Else
                Cost = tbxCost.Text
            End If

            tbxACTUALReceive.Text = Format(acqrecord.CStoDec(ActualreReceive) + acqrecord.CStoDec(Cost), "#,##0.00")
            tbxAVAILABLEReceive.Text = Format(acqrecord.CStoDec(AvaAmountReceive) + acqrecord.CStoDec(Cost), "#,##0.00")
            ' Example: sender available 1000, cost "1,500" gives Cost "1500" and receiver
            ' available +1500, then Cost "-1500" and sender available -500, so confirm is
            ' disabled.
            Cost = String.Format("-{0}", Cost)
            tbxACTUALTrans.Text = Format(acqrecord.CStoDec(Actualretrans) + acqrecord.CStoDec(Cost), "#,##0.00")
            tbxAVAILABLETrans.Text = Format(acqrecord.CStoDec(AvaAmounttrans) + acqrecord.CStoDec(Cost), "#,##0.00")
            ' Only the sender's available amount decides whether confirm is enabled; the actual
            ' balance is not checked.
            If acqrecord.CStoDec(AvaAmounttrans) + acqrecord.CStoDec(Cost) < 0 Then
                btConfirm.Enabled = False
            Else
                btConfirm.Enabled = True
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub cbbReceive_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbReceive.SelectedIndexChanged
        Try
            If cbbReceive.SelectedValue.ToString <> "-1" Then
                Dim lockr As String = acqrecord.GetLockUnit(cbbReceive.SelectedValue.ToString)
                ' A lock flag of "1" blocks the chosen unit.
                If lockr = "1" Then
                    MessageBox.Show("unit locked, you cannot make a transaction")
                    ' With no earlier receiver the selection returns to "-1"; otherwise the
                    ' earlier receiver's lock is released and the selection moves back to it.
                    If UnitReceive Is Nothing Then
                        SelectValue(cbbReceive, "-1")
                    Else
                        acqrecord.LockUnit(UnitReceive, "0")
                        SelectValue(cbbReceive, UnitReceive)
                    End If
                    Exit Sub
                Else
                    ' Writes the new unit's flag, which is not "1" here, onto the previous
                    ' receiver before the new one is taken.
                    acqrecord.LockUnit(UnitReceive, lockr)
                End If
                UnitReceive = cbbReceive.SelectedValue.ToString
                ' The new receiver stays locked while the dialog is open.
                acqrecord.LockUnit(UnitReceive, "1")
                tbxCost.Enabled = True
                ' Clearing the cost resets the previews through TextChanged before the new
                ' balances load.
                tbxCost.Text = ""
                Dim dt As DataTable = acqrecord.GetUnitReceiveAmount(cbbReceive.SelectedValue.ToString)
                ' A missing row or an empty column defaults to "0.00", so CDec below never
                ' receives an empty string.
                If dt.Rows.Count = 0 Then
                    _AvaAmountReceive = "0.00"
                    _ActualreReceive = "0.00"
                Else
                    With dt.Rows(0)
                        If .Item("AVAILABLEAMOUNT").ToString.Length = 0 Then
                            _AvaAmountReceive = "0.00"
                        Else
                            _AvaAmountReceive = .Item("AVAILABLEAMOUNT").ToString
                        End If

                        If .Item("ACTUALBALANCE").ToString.Length = 0 Then
                            _ActualreReceive = "0.00"
                        Else
                            _ActualreReceive = .Item("ACTUALBALANCE").ToString
                        End If
                    End With
                End If
                tbxACTUALReceive.Text = Format(CDec(ActualreReceive), "#,##0.00")
                tbxAVAILABLEReceive.Text = Format(CDec(AvaAmountReceive), "#,##0.00")
            Else
                tbxCost.Enabled = False
            End If
        Catch ex As Exception
            ' On any error, cost entry and confirm are disabled.
            tbxCost.Enabled = False
            btConfirm.Enabled = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DlgManageTransferUnit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the receiver's lock whether the dialog ends by confirm, cancel or close.
        acqrecord.LockUnit(UnitReceive, "0")
    End Sub
End Class
