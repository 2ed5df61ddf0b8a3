' Manages three settings areas of the form against database tables: one cash policy row in
' lib_acqcashpolicy, one order policy row in lib_acqorderpolicy, and the sendmailflag of a fixed
' set of lib_acqprocessstatus rows. A helper also fills the claim grid with numbered rows. The two
' policy areas share one cycle: a Load routine fills the controls, a click handler validates the
' text boxes and radio buttons and asks for confirmation, then update or insert is chosen by
' checking whether a row exists, and the Load routine runs again so the controls show what is
' stored. Amounts are shown with thousands separators and pass through ToSqlNumber before being
' concatenated into SQL. Each routine that queries sets the form's shared strSQL field afresh
' before use.
Option Explicit On
Imports BelsaVik
Partial Public Class FrmPOAcqMain
    Inherits _inheritForm
    Implements ItfAcqDocumentTemplate

    ''' <summary>
    ''' Turns an amount from the form into a culture-independent SQL literal. Commas are removed,
    ''' CDbl parses the rest, and the result is written with a dot decimal separator, no grouping
    ''' and no trailing zeros. Example: "1,234.50" becomes "1234.50", then 1234.5, then "1234.5".
    ''' CDbl throws on text that is not a number, so callers validate first.
    ''' </summary>
    Private Function ToSqlNumber(ByVal text As String) As String
        Return CDbl(Replace(text, ",", "")).ToString("0.###############", System.Globalization.CultureInfo.InvariantCulture)
    End Function

#Region "Cash Policy"

    ''' <summary>
    ''' Reads the cash policy table and uses only its first row. If the query fails and returns
    ''' Nothing, the database error is shown and the controls are left as they were.
    ''' </summary>
    Private Sub Load_CashPolicy()
        'แสดงวงเงินยืมเงินสดสุงสุด
        strSQL = " select * "
        strSQL &= " from lib_acqcashpolicy"

        Dim ObjDB As New Database.DbExecute
        Dim dt As DataTable = ObjDB.GetRows(strSQL)
        If dt Is Nothing Then
            If ObjDB.GetError <> "" Then
                DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 17, "1") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        ElseIf dt.Rows.Count = 0 Then
            ' An empty table shows zero amounts, focuses the first box and disables delete, since
            ' there is nothing to remove.
            txtACQCashNormal.Text = "0.00"
            txtACQCashMaxLimit.Text = "0.00"
            txtACQCashNormal.Select()
            btnDeleteCashPolicy.Enabled = False
        Else
            ' Stored values are reformatted for display; for example 5000 shows as "5,000.00".
            txtACQCashNormal.Text = CDbl(dt.Rows(0)("NORMALLIMIT").ToString).ToString("#,##0.00")
            txtACQCashMaxLimit.Text = CDbl(dt.Rows(0)("MAXLIMIT").ToString).ToString("#,##0.00")

            ' Only the text "1" counts as in use; any other value selects the not-in-use button.
            If dt.Rows(0)("USEFLAG").ToString = "1" Then
                rbtUseCash.Checked = True
                rbtNouseCash.Checked = False
            Else
                rbtUseCash.Checked = False
                rbtNouseCash.Checked = True
            End If
            btnDeleteCashPolicy.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs only after the click handler's validation. Commas are stripped and the row is written
    ''' only when the user confirms. The reload at the end runs either way, so declining replaces
    ''' unsaved edits with the stored values.
    ''' </summary>
    Private Sub SaveCashPolicy()
        Try
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                txtACQCashNormal.Text = Replace(txtACQCashNormal.Text, ",", "")
                txtACQCashMaxLimit.Text = Replace(txtACQCashMaxLimit.Text, ",", "")

                ' If the existence check fails, it reports the error and returns False, which
                ' leads to an insert.
                If IsCashPolicyExist() Then
                    UpDateCashPolicy()
                Else
                    InsertCashPolicy()
                End If
            End If

            Load_CashPolicy()

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 18, "1") + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Treats any non-empty result of GetResult on cashid as an existing row. Errors, whether
    ''' reported through GetError or thrown, are shown to the user, and the function then returns
    ''' False.
    ''' </summary>
    Public Function IsCashPolicyExist() As Boolean
        Dim FlagExist As Boolean = False
        Try
            strSQL = " select cashid "
            strSQL &= " from lib_acqcashpolicy"
            Dim ObjDB As New Database.DbExecute
            Dim result As String = ObjDB.GetResult(strSQL)

            If ObjDB.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 48, "1") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If result <> "" Then
                    FlagExist = True
                Else
                    FlagExist = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 48, "2") + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return FlagExist
    End Function
    ''' <summary>
    ''' Always writes cashid 1, the same id that UpDateCashPolicy filters on. The fourth value comes
    ''' from whichever radio button is checked. The click handler refuses to save when neither is
    ''' checked, so on this path the values list is complete.
    ''' </summary>
    Private Sub InsertCashPolicy()
        Dim ObjDB As New Database.DbExecute
        strSQL = " insert into lib_acqcashpolicy(cashid,normallimit,"
        strSQL &= " maxlimit,useflag)"
        strSQL &= " values(1,"
        strSQL &= ToSqlNumber(txtACQCashNormal.Text) & ","
        strSQL &= ToSqlNumber(txtACQCashMaxLimit.Text)

        If rbtUseCash.Checked Then
            strSQL &= " ,1"
        End If

        If rbtNouseCash.Checked Then
            strSQL &= " ,0"
        End If

        strSQL &= ")"
        ObjDB.Execute(strSQL)

        If ObjDB.GetError <> "" Then
            DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 49, "1") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the row with cashid 1, using the same amount conversion and radio-button mapping as
    ''' InsertCashPolicy.
    ''' </summary>
    Private Sub UpDateCashPolicy()
        Dim ObjDB As New Database.DbExecute
        strSQL = " update lib_acqcashpolicy "
        strSQL &= " set normallimit=" & ToSqlNumber(txtACQCashNormal.Text) & ","
        strSQL &= " maxlimit=" & ToSqlNumber(txtACQCashMaxLimit.Text)

        If rbtUseCash.Checked Then
            strSQL &= " ,useflag=1"
        End If

        If rbtNouseCash.Checked Then
            strSQL &= " ,useflag=0"
        End If

        strSQL &= " where cashid=1 "
        ObjDB.Execute(strSQL)

        If ObjDB.GetError <> "" Then
            DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 50, "1") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Removes every row of the cash policy table, so the next Load_CashPolicy falls into its
    ''' empty-table branch.
    ''' </summary>
    Private Sub DeleteCashPolicy()
        Dim ObjDb As New Database.DbExecute
        strSQL = "delete from lib_acqcashpolicy"
        ObjDb.Execute(strSQL)

        If ObjDb.GetError <> "" Then
            DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 51, "1") + ObjDb.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, focusing the offending box. Both
    ''' amounts must be present, then numeric and above zero, and then a use status must be chosen.
    ''' The save starts only when all of these pass.
    ''' </summary>
    Private Sub btnSaveCashPolicy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCashPolicy.Click
        If txtACQCashNormal.Text.Trim = "" Then
            MessageBox.Show(getMessage("กรุณาระบุวงเงินการจัดซื้อกรณีเร่งด่วน (เบิกเงินสด)"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtACQCashNormal.Select()

        ElseIf txtACQCashMaxLimit.Text.Trim = "" Then
            MessageBox.Show(getMessage("กรุณาระบุวงเงินสุงสุดที่สามารถยืมได้ต่อครั้ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtACQCashMaxLimit.Select()

        ElseIf Not IsNumeric(txtACQCashNormal.Text) OrElse CDbl(txtACQCashNormal.Text) <= 0 Then
            MessageBox.Show(getMessage("กรุณาระบุวงเงินการจัดซื้อกรณีเร่งด่วน (เบิกเงินสด)มากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtACQCashNormal.Select()

        ElseIf Not IsNumeric(txtACQCashMaxLimit.Text) OrElse CDbl(txtACQCashMaxLimit.Text) <= 0 Then
            MessageBox.Show(getMessage("กรุณาระบุวงเงินสุงสุดที่สามารถยืมได้ต่อครั้งมากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtACQCashMaxLimit.Select()

        ElseIf rbtUseCash.Checked = False And rbtNouseCash.Checked = False Then
            MessageBox.Show(getMessage("กรุณาระบุสถานะการใช้งาน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else
            SaveCashPolicy()
            Load_CashPolicy()
        End If
    End Sub
    ''' <summary>
    ''' The reload runs even when the user declines the deletion.
    ''' </summary>
    Private Sub btnDeleteCashPolicy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCashPolicy.Click
        If MessageBox.Show(getMessage("ยืนยันการลบข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            DeleteCashPolicy()
        End If

        Load_CashPolicy()
    End Sub
    ''' <summary>
    ''' Formats a valid amount as the box loses focus; for example "1234.5" becomes "1,234.50".
    ''' Empty or non-numeric text is left as typed so the save validation can report it.
    ''' </summary>
    Private Sub txtACQCashNormal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtACQCashNormal.Leave
        If txtACQCashNormal.Text.Trim = "" OrElse Not IsNumeric(txtACQCashNormal.Text) Then
            Return
        End If
        txtACQCashNormal.Text = CDbl(txtACQCashNormal.Text).ToString("#,##0.00")
    End Sub
    Private Sub txtACQCashMaxLimit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtACQCashMaxLimit.Leave
        If txtACQCashMaxLimit.Text.Trim = "" OrElse Not IsNumeric(txtACQCashMaxLimit.Text) Then
            Return
        End If
        txtACQCashMaxLimit.Text = CDbl(txtACQCashMaxLimit.Text).ToString("#,##0.00")
    End Sub
#End Region

#Region "Order Policy"

    ''' <summary>
    ''' Follows the pattern of Load_CashPolicy for the order policy table. It uses the first row
    ''' only, shows 0.00 defaults and disables delete when the table is empty, and sets the radio
    ''' buttons from USEFLAG "1".
    ''' </summary>
    Private Sub Load_OrderPolicy()
        strSQL = " select * "
        strSQL &= " from lib_acqorderpolicy"

        Dim ObjDB As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = ObjDB.GetRows(strSQL)
        If dt Is Nothing Then
            If ObjDB.GetError <> "" Then
                DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 11, "1") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        ElseIf dt.Rows.Count = 0 Then
            txtOrder.Text = "0.00"
            txtApprove.Text = "0.00"
            txtOrder.Select()
            btnDelOrder.Enabled = False
        Else
            If dt.Rows(0)("USEFLAG").ToString = "1" Then
                rbtorderUse.Checked = True
                rbtOrderNouse.Checked = False
            Else
                rbtorderUse.Checked = False
                rbtOrderNouse.Checked = True
            End If

            txtOrder.Text = CDbl(dt.Rows(0)("MAXORDLIMIT").ToString).ToString("#,##0.00")
            txtApprove.Text = CDbl(dt.Rows(0)("MAXAPVLIMIT").ToString).ToString("#,##0.00")
            btnDelOrder.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Any row counts as existing. A failed query also yields Nothing here and is not reported, so
    ''' it is treated as having no row and the save inserts.
    ''' </summary>
    Private Function IsOrderPolicy() As Boolean
        strSQL = "select * from lib_acqorderpolicy"

        Dim dt As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL)

        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Writes ordpoid 1 with the order limit, the approval limit and the use flag, in that order.
    ''' This path does not strip the text boxes first, so ToSqlNumber removes the separators that
    ''' Load_OrderPolicy adds.
    ''' </summary>
    Private Sub InsertOrderPolicy()
        strSQL = " insert into lib_acqorderpolicy(ordpoid,maxordlimit,maxapvlimit,useflag)"
        strSQL &= " values(1,"
        strSQL &= ToSqlNumber(txtOrder.Text)
        strSQL &= " ," & ToSqlNumber(txtApprove.Text)

        If rbtorderUse.Checked Then
            strSQL &= " ,1"
        End If
        If rbtOrderNouse.Checked Then
            strSQL &= " ,0"
        End If

        strSQL &= ")"

        Dim ObjDB As New BelsaVik.Database.DbExecute
        ObjDB.Execute(strSQL)

        If ObjDB.GetError <> "" Then
            DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 12, "1") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Sets both limits and the use flag from the controls, converting the amounts with ToSqlNumber
    ''' as InsertOrderPolicy does.
    ''' </summary>
    Private Sub UpdateOrderPolicy()
        strSQL = "update lib_acqorderpolicy"
        strSQL &= " set maxordlimit ='" & ToSqlNumber(txtOrder.Text) & "'"
        strSQL &= " ,maxapvlimit ='" & ToSqlNumber(txtApprove.Text) & "'"

        If rbtorderUse.Checked Then
            strSQL &= " ,useflag=1"
        End If

        If rbtOrderNouse.Checked Then
            strSQL &= " ,useflag=0"
        End If

        Dim ObjDB As New BelsaVik.Database.DbExecute
        ObjDB.Execute(strSQL)

        If ObjDB.GetError <> "" Then
            DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 12, "1") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Clears the whole order policy table; the caller then reloads, which shows the empty-table
    ''' defaults.
    ''' </summary>
    Private Sub DeleteOrderPolicy()
        strSQL = "delete from lib_acqorderpolicy"

        Dim ObjDB As New BelsaVik.Database.DbExecute
        ObjDB.Execute(strSQL)

        If ObjDB.GetError <> "" Then
            DialogResult = Windows.Forms.DialogResult.Retry
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 13, "1") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Validates the approval limit before the order limit, each first for presence and then for a
    ''' positive number, and then checks the use status. Unlike the cash policy, the confirmation
    ''' and the update-or-insert choice happen here rather than in a separate save routine.
    ''' </summary>
    Private Sub btnSaveOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveOrder.Click
        If txtApprove.Text.Trim = "" Then
            MessageBox.Show(getMessage("กรุณาระบุวงเงินการขออนุมัติสั่งซื้อทรัพยากรในแต่ละครั้ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtApprove.Select()

        ElseIf txtOrder.Text.Trim = "" Then
            MessageBox.Show(getMessage("กรุณาระบุวงเงินการสั่งซื้อทรัพยากรในแต่ละครั้ง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtOrder.Select()

        ElseIf Not IsNumeric(txtApprove.Text) OrElse CDbl(txtApprove.Text) <= 0 Then
            MessageBox.Show(getMessage("กรุณาระบุวงเงินการขออนุมัติสั่งซื้อทรัพยากรในแต่ละครั้งมากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtApprove.Select()

        ElseIf Not IsNumeric(txtOrder.Text) OrElse CDbl(txtOrder.Text) <= 0 Then
            MessageBox.Show(getMessage("กรุณาระบุวงเงินการสั่งซื้อทรัพยากรในแต่ละครั้งมากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtOrder.Select()

        ElseIf rbtorderUse.Checked = False And rbtOrderNouse.Checked = False Then
            MessageBox.Show(getMessage("กรุณาระบุสถานะการใช้งาน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If IsOrderPolicy() Then
                    UpdateOrderPolicy()
                Else
                    InsertOrderPolicy()
                End If
            End If

            ' Reloads whether or not the user confirmed, so unsaved edits are replaced by the
            ' stored values.
            Load_OrderPolicy()
        End If
    End Sub
    Private Sub btnDelOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelOrder.Click
        If MessageBox.Show(getMessage("ยืนยันการลบข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            DeleteOrderPolicy()
        End If

        Load_OrderPolicy()
    End Sub
#End Region

#Region "Process Status"

    ''' <summary>
    ''' Splits a fixed set of process status ids between two grids by sendmailflag: 0 goes to
    ''' dgvUnselectStatus and 1 goes to dgvSelectedStatus, each ordered by pcsid. Statuses outside
    ''' this list never appear, whatever their flag.
    ''' </summary>
    Private Sub Load_Processstatus()
        ' The list is inserted into both IN clauses as it stands, so it must stay a
        ' comma-separated list of numbers.
        Dim pcsid As String = "0,4,5,7,9,301,303,304,305,501,503,504,602,603,604,700,701,801"
        strSQL = "select pcsid,pcsdetailthai"
        strSQL &= " from lib_acqprocessstatus "
        strSQL &= " where sendmailflag = 0"
        strSQL &= " and pcsid in (" & pcsid & ")"
        strSQL &= " order by pcsid"

        Dim ObjDB As New BelsaVik.Database.DbExecute
        Dim dwait As DataTable = ObjDB.GetRows(strSQL)

        ' On failure this grid keeps its previous data source, and the second query still runs on
        ' the same DbExecute.
        If dwait Is Nothing Then
            If ObjDB.GetError <> "" Then
                DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 9, "1") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            dgvUnselectStatus.DataSource = dwait
        End If

        strSQL = "select pcsid,pcsdetailthai"
        strSQL &= " from lib_acqprocessstatus "
        strSQL &= " where sendmailflag = 1"
        strSQL &= " and pcsid in (" & pcsid & ")"
        strSQL &= " order by pcsid"

        Dim dselect As DataTable = ObjDB.GetRows(strSQL)

        If dselect Is Nothing Then
            If ObjDB.GetError <> "" Then
                DialogResult = Windows.Forms.DialogResult.Retry
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 9, "2") + ObjDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            dgvSelectedStatus.DataSource = dselect
        End If
    End Sub
    ''' <summary>
    ''' Moves the ticked statuses from the unselected grid to the selected one by setting their
    ''' sendmailflag to 1, then reloads both grids.
    ''' </summary>
    Private Sub btnSelectStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectStatus.Click
        If dgvUnselectStatus.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim pcsid As String = ""
        For Each drw As DataGridViewRow In dgvUnselectStatus.Rows
            'Loop through each row in grid. Look at Cell (0) to see if check or not
            If CType(drw.Cells(0).Value, Boolean) Then
                pcsid &= drw.Cells("ColPCSID").Value.ToString.Trim & ","
            End If
        Next
        ' Drops the trailing comma: "301,303," has length 8, so its first 7 characters, "301,303",
        ' are kept. If nothing was ticked, the string stays empty and the handler exits without
        ' touching the table.
        If pcsid.Trim.Length > 0 Then
            pcsid = Mid(pcsid, 1, pcsid.Trim.Length - 1)
        End If
        If pcsid.Trim.Length = 0 Then
            Exit Sub
        End If

        strSQL = "update lib_acqprocessstatus "
        strSQL &= " set sendmailflag = 1"
        strSQL &= " where pcsid in (" & pcsid & ")"
        Dim objdb As New BelsaVik.Database.DbExecute
        objdb.Execute(strSQL)
        If objdb.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 10, "1") + objdb.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Reloads even when the update failed, so the grids show the stored state.
        Load_Processstatus()
    End Sub
    ''' <summary>
    ''' Works like btnSelectStatus_Click in reverse: it reads ticks from dgvSelectedStatus through
    ''' column ColPCSID2 and sets sendmailflag back to 0.
    ''' </summary>
    Private Sub btnUnSelectStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelectStatus.Click
        If dgvSelectedStatus.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim pcsid As String = ""
        For Each drw As DataGridViewRow In dgvSelectedStatus.Rows
            'Loop through each row in grid. Look at Cell (0) to see if check or not
            If CType(drw.Cells(0).Value, Boolean) Then
                pcsid &= drw.Cells("ColPCSID2").Value.ToString.Trim & ","
            End If
        Next

        If pcsid.Trim.Length > 0 Then
            pcsid = Mid(pcsid, 1, pcsid.Trim.Length - 1)
        End If
        If pcsid.Trim.Length = 0 Then
            Exit Sub
        End If

        strSQL = "update lib_acqprocessstatus "
        strSQL &= " set sendmailflag = 0"
        strSQL &= " where pcsid in (" & pcsid & ")"
        Dim objdb As New BelsaVik.Database.DbExecute
        objdb.Execute(strSQL)
        If objdb.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 5, 10, "1") + objdb.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Load_Processstatus()
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds the claim grid with one row per count in txtMAXTIMESA. The first cell numbers each
    ''' row from 1 and the second cell starts at "0". Example: "3" gives rows 1, 2 and 3. Empty
    ''' text, "0", a single space or non-numeric text leaves the grid unchanged.
    ''' </summary>
    Private Sub AddClaimDgv()
        If txtMAXTIMESA.Text = "" Or txtMAXTIMESA.Text = "0" Or txtMAXTIMESA.Text = " " Then
            Return
        End If

        If IsNumeric(txtMAXTIMESA.Text) = False Then
            Return
        End If

        dtgvClaimPolicy.Rows.Clear()
        Dim i As Integer
        ' CInt rounds fractional text; for example "2.5" becomes 2 by banker's rounding, and "2.6"
        ' becomes 3.
        For i = 0 To CInt(txtMAXTIMESA.Text) - 1
            dtgvClaimPolicy.Rows.Add(1)
            dtgvClaimPolicy.Rows(i).Cells(0).Value = i + 1
            dtgvClaimPolicy.Rows(i).Cells(1).Value = "0"
        Next
        ' Puts the selection on the second cell of the first row.
        dtgvClaimPolicy.Rows(0).Cells(1).Selected = True
    End Sub

End Class
