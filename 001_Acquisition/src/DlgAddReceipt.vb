''' <summary>
''' Dialog that records the shipping and tax charges for a receipt and deducts their total from the
''' budgets linked to a set of items. The constructor receives the reference number, the amount, a
''' comma-separated item id list and a mode. The two Leave handlers keep txtTotalMoney equal to
''' transfer plus tax through the shared sum field. On save, the mode picks one of two budget-cut
''' routines. Each routine splits txtTotalMoney evenly across the distinct policy, budget and unit
''' rows found for the ids, and writes every change in one Oracle transaction. The dialog closes
''' with Yes when a cut succeeds, or with Retry on cancel.
''' </summary>
Public Class DlgAddReceipt

    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Appears as the second part of the error code shown when a budget cut fails.
    ''' </summary>
    Dim formId As Integer = GlobalVar._DlgAddReceipt
    Dim objClass As New AcqClass
    Dim objPolicy As New Acquisition.Policy
    ''' <summary>
    ''' Running total shared by both Leave handlers; each recomputes it from both boxes instead of
    ''' adding to it.
    ''' </summary>
    Dim sum As Double = 0.0
    Dim strSQL As String = ""
    ''' <summary>
    ''' Comma-separated ids from the caller, optionally single-quoted; BindIdList turns it into bind
    ''' parameters.
    ''' </summary>
    Dim acqList As String = ""
    Public Enum type
        resource = 0
        edb = 1
    End Enum

    ''' <summary>
    ''' Per-row share of the total, set by Cut_Budget or Cut_EDBBudget and exposed through
    ''' addReceipt.
    ''' </summary>
    Dim cutMoney As Double
    Dim cutType As type


    ''' <summary>
    ''' Read-only in effect: the setter discards its value, so callers read back the share computed
    ''' by the last cut.
    ''' </summary>
    Public Property addReceipt As Double
        Get
            Return cutMoney
        End Get
        Set(value As Double)

        End Set
    End Property
    ''' <summary>
    ''' ฟอร์มนี้ใช้เรียกจากหน้าจอทะเบียนทรัพย์สิน หรือ ทะเบียน
    ''' </summary>
    ''' <param name="excno">เล่มที่</param>
    ''' <param name="amount">ราคารวม</param>
    ''' <param name="_type">เป็นทรัพยากร หรือ EDB</param>
    Public Sub New(excno As String, amount As Double, _itemlist As String, _type As type)

        ' การเรียกใช้นี้จำเป็นสำหรับตัวออกแบบฟอร์ม
        InitializeComponent()

        ' เพิ่มรายการเริ่มต้นทั้งหมดหลังเรียก InitializeComponent()
        acqList = _itemlist
        'เลือกเลขที่
        txtExcNo.Text = excno
        ' Shown for reference only; the amount deducted comes from txtTotalMoney, not from this
        ' box.
        txtAmount.Text = amount.ToString("#,##0.00")
        cutType = _type
    End Sub


    Private Sub txtTransfer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTransfer.KeyPress
        ' Allows control keys (0–31, so Backspace and Tab work), digits, comma, period and Delete
        ' (127); every other key is swallowed.
        Dim intKey As Integer = Asc(e.KeyChar)
        If ((intKey >= 0 And intKey <= 31) Or (intKey >= 48 And intKey <= 57) _
        Or intKey = 44 Or intKey = 46 Or intKey = 127) Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtTax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTax.KeyPress
        Dim intKey As Integer = Asc(e.KeyChar)
        If ((intKey >= 0 And intKey <= 31) Or (intKey >= 48 And intKey <= 57) _
        Or intKey = 44 Or intKey = 46 Or intKey = 127) Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Normalises the shipping box when focus leaves it and refreshes the total, e.g. transfer 1500
    ''' and tax 105.00 give 1,605.00.
    ''' </summary>
    Private Sub txtTransfer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTransfer.Leave
        Try
            If txtTransfer.TextLength <> 0 Then
                txtTransfer.Text = objClass.ReTextToInsert(txtTransfer.Text)
                If IsNumeric(txtTransfer.Text) Then
                    txtTransfer.Text = CDbl(txtTransfer.Text).ToString("#,##0.00")
                    ' If txtTax is still empty, CDbl throws here and the empty Catch leaves the
                    ' total as it was until the tax box is left.
                    sum = CDbl(txtTransfer.Text) + CDbl(txtTax.Text)
                    txtTotalMoney.Text = sum.ToString("#,##0.00")
                Else
                    MessageBox.Show(getMessage("ระบุค่าขนส่งเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtTransfer.Clear()
                    ' Focus is queued with BeginInvoke so it returns to the box after the current
                    ' focus change finishes, rather than inside Leave.
                    BeginInvoke(New MethodInvoker(AddressOf txtTransfer.Select))
                    Exit Sub
                End If
            Else
                ' An empty box is set to 0.00 and the total is recomputed.
                txtTransfer.Text = "0.00"
                sum = CDbl(txtTransfer.Text) + CDbl(txtTax.Text)
                txtTotalMoney.Text = sum.ToString("#,##0.00")
            End If

        Catch oe As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of txtTransfer_Leave for the tax box; both recompute the same total from both boxes.
    ''' </summary>
    Private Sub txtTax_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.Leave
        Try
            If txtTax.TextLength <> 0 Then
                txtTax.Text = objClass.ReTextToInsert(txtTax.Text)
                If IsNumeric(txtTax.Text) Then
                    txtTax.Text = CDbl(txtTax.Text).ToString("#,##0.00")
                    sum = CDbl(txtTransfer.Text) + CDbl(txtTax.Text)
                    txtTotalMoney.Text = sum.ToString("#,##0.00")
                Else
                    MessageBox.Show(getMessage("ระบุภาษีเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtTax.Clear()
                    BeginInvoke(New MethodInvoker(AddressOf txtTax.Select))
                    Exit Sub
                End If
            Else
                txtTax.Text = "0.00"
                sum = CDbl(txtTransfer.Text) + CDbl(txtTax.Text)
                txtTotalMoney.Text = sum.ToString("#,##0.00")
            End If
        Catch oe As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds named placeholders :id0, :id1, … for the IN list and adds one parameter per id. For
    ''' "'A1', 'B2',," it binds A1 and B2 and returns ":id0,:id1". BindByName is set because the SQL
    ''' refers to the parameters by name.
    ''' </summary>
    Private Function BindIdList(cmd As Oracle.ManagedDataAccess.Client.OracleCommand) As String
        Dim names As New System.Collections.Generic.List(Of String)
        cmd.BindByName = True
        For Each part As String In acqList.Split(","c)
            Dim value As String = part.Trim().Trim("'"c)
            ' Empty entries are skipped and do not use up a placeholder index. If no ids remain
            ' the result is empty, the IN list fails as SQL, and the caller's Catch rolls back.
            If value.Length = 0 Then Continue For
            Dim name As String = ":id" & names.Count.ToString()
            cmd.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter(name, value))
            names.Add(name)
        Next
        Return String.Join(",", names.ToArray())
    End Function

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Retry lets the caller tell a cancel apart from a completed save (Yes).
        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only after commit. If OpenConn fails, no branch returns a value, so the
    ''' function yields False and the dialog stays open.
    ''' </summary>
    Private Function Cut_Budget() As Boolean
        Dim objds As New BelsaVik.Database.DbExecute
        With objds
            Dim sqlcom As Oracle.ManagedDataAccess.Client.OracleCommand
            If .OpenConn() Then
                sqlcom = objds.Conn.CreateCommand
                Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction
                trans = objds.Conn.BeginTransaction()
                ' Only sqlcom is bound to the transaction; the select below runs on a separate
                ' command from the same connection.
                sqlcom.Transaction = trans
                '------------------------------------------------------------
                'SQL
                '------------------------------------------------------------
                '\\\\ดึง Item ทั้งหมด
                Try

                    Dim selectCmd As Oracle.ManagedDataAccess.Client.OracleCommand = objds.Conn.CreateCommand
                    strSQL = "select i.upid ,b.budgetid,uc.unitid "
                    strSQL &= " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
                    ' Grouping yields one row per distinct policy, budget and unit combination, so
                    ' items that share a policy are charged once.
                    strSQL &= " where i.acqitemid in (" & BindIdList(selectCmd) & ")"
                    strSQL &= " and i.upid = uc.upid"
                    strSQL &= " and uc.budgetid = b.budgetid"
                    strSQL &= " and uc.unitid = u.unitid"
                    strSQL &= " group by  i.upid ,b.budgetid,uc.unitid"
                    selectCmd.CommandText = strSQL
                    Dim dt As New DataTable
                    Dim da As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(selectCmd)
                    da.Fill(dt)
                    Dim num As Integer = dt.Rows.Count
                    ' Even split, e.g. total 3,000.00 over 3 rows gives 1,000.00 each. With zero
                    ' rows, Double division does not throw: the result is infinity or NaN, the
                    ' loop is skipped, and the empty transaction commits.
                    cutMoney = CDbl(txtTotalMoney.Text) / num

                    Dim num2 As Integer

                    For num2 = 0 To dt.Rows.Count - 1
                        ' For each row, four statements run in a fixed order: a transaction record
                        ' with code 16, the "temp" balance update, a record with code 17, then the
                        ' "real" balance update. Each helper returns SQL text that runs on the
                        ' transaction command.
                        strSQL = objPolicy.INSERT_TRANSACTION("", dt.Rows(num2)("unitid").ToString, dt.Rows(num2)("budgetid").ToString, cutMoney, "16", txtExcNo.Text, "ตรวจรับ", sqlcom, dt.Rows(num2)("upid").ToString, False)
                        sqlcom.CommandText = strSQL
                        sqlcom.ExecuteNonQuery()
                        strSQL = objPolicy.UpdateBalance(dt.Rows(num2)("upid").ToString, cutMoney, "temp", sqlcom)
                        sqlcom.CommandText = strSQL
                        sqlcom.ExecuteNonQuery()
                        strSQL = objPolicy.INSERT_TRANSACTION("", dt.Rows(num2)("unitid").ToString, dt.Rows(num2)("budgetid").ToString, cutMoney, "17", txtExcNo.Text, "ตรวจรับ", sqlcom, dt.Rows(num2)("upid").ToString, False)
                        sqlcom.CommandText = strSQL
                        sqlcom.ExecuteNonQuery()
                        strSQL = objPolicy.UpdateBalance(dt.Rows(num2)("upid").ToString, cutMoney, "real", sqlcom)
                        sqlcom.CommandText = strSQL
                        sqlcom.ExecuteNonQuery()
                    Next
                    ' Commit happens only after every row succeeds, so a failure part way through
                    ' leaves no partial deductions.
                    trans.Commit()
                    objds.CloseConn()
                    Return True
                Catch ex As Exception
                    ' The error code is "06", formId, 1, 1; the third part tells this routine
                    ' apart from Cut_EDBBudget (2).
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine &
                                     ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    trans.Rollback()
                    objds.CloseConn()
                    Return False
                End Try
            Else
            End If
        End With
    End Function


    ''' <summary>
    ''' Same flow as Cut_Budget, but the ids are matched against lib_acqedb.edbid. It uses the same
    ''' helper calls and codes, and reports errors with third part 2.
    ''' </summary>
    Private Function Cut_EDBBudget() As Boolean
        Dim objds As New BelsaVik.Database.DbExecute
        With objds
            Dim sqlcom As Oracle.ManagedDataAccess.Client.OracleCommand
            If .OpenConn() Then
                sqlcom = objds.Conn.CreateCommand
                Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction
                trans = objds.Conn.BeginTransaction()
                sqlcom.Transaction = trans
                '------------------------------------------------------------
                'SQL
                '------------------------------------------------------------
                '\\\\ดึง Item ทั้งหมด
                Try

                    Dim selectCmd As Oracle.ManagedDataAccess.Client.OracleCommand = objds.Conn.CreateCommand
                    strSQL = "select e.upid ,b.budgetid,uc.unitid "
                    strSQL &= " from lib_acqedb e,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
                    strSQL &= " where e.edbid in (" & BindIdList(selectCmd) & ")"
                    strSQL &= " and e.upid = uc.upid"
                    strSQL &= " and uc.budgetid = b.budgetid"
                    strSQL &= " and uc.unitid = u.unitid"
                    strSQL &= " group by  e.upid ,b.budgetid,uc.unitid"
                    selectCmd.CommandText = strSQL
                    Dim dt As New DataTable
                    Dim da As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(selectCmd)
                    da.Fill(dt)
                    Dim num As Integer = dt.Rows.Count
                    ' Same even split and zero-row behaviour as in Cut_Budget.
                    cutMoney = CDbl(txtTotalMoney.Text) / num

                    Dim num2 As Integer

                    For num2 = 0 To dt.Rows.Count - 1
                        strSQL = objPolicy.INSERT_TRANSACTION("", dt.Rows(num2)("unitid").ToString, dt.Rows(num2)("budgetid").ToString, cutMoney, "16", txtExcNo.Text, "ตรวจรับ", sqlcom, dt.Rows(num2)("upid").ToString, False)
                        sqlcom.CommandText = strSQL
                        sqlcom.ExecuteNonQuery()
                        strSQL = objPolicy.UpdateBalance(dt.Rows(num2)("upid").ToString, cutMoney, "temp", sqlcom)
                        sqlcom.CommandText = strSQL
                        sqlcom.ExecuteNonQuery()
                        strSQL = objPolicy.INSERT_TRANSACTION("", dt.Rows(num2)("unitid").ToString, dt.Rows(num2)("budgetid").ToString, cutMoney, "17", txtExcNo.Text, "ตรวจรับ", sqlcom, dt.Rows(num2)("upid").ToString, False)
                        sqlcom.CommandText = strSQL
                        sqlcom.ExecuteNonQuery()
                        strSQL = objPolicy.UpdateBalance(dt.Rows(num2)("upid").ToString, cutMoney, "real", sqlcom)
                        sqlcom.CommandText = strSQL
                        sqlcom.ExecuteNonQuery()
                    Next
                    ' All four statements per row commit or roll back together.
                    trans.Commit()
                    objds.CloseConn()
                    Return True
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine &
                                     ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    trans.Rollback()
                    objds.CloseConn()
                    Return False
                End Try

            End If
        End With
    End Function

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        ' The mode fixed in the constructor picks the routine; no other value has a branch. On
        ' failure the dialog stays open, so the user can correct the values and save again.
        Select Case cutType
            Case type.resource
                If Cut_Budget() Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Yes signals the caller that the deduction committed; the share can then be
                    ' read from addReceipt.
                    Me.DialogResult = System.Windows.Forms.DialogResult.Yes
                    Me.Close()
                End If
            Case type.edb
                If Cut_EDBBudget() Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = System.Windows.Forms.DialogResult.Yes
                    Me.Close()
                End If
        End Select

    End Sub

End Class
