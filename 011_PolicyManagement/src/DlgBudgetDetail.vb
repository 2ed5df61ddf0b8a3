' A dialog that shows one unit's budget allocation and lets the user change the allocated amount,
' moving the difference to or from the parent unit's balance. The constructor calls Load_Detail,
' which fills the display and sets curParentUP; that value decides whether saving is possible and
' whether the parent panel shows. While the amount is typed, KeyPress filters characters, and
' Leave or Enter re-read both rows to check the figure and preview the new balances without
' writing anything. Saving runs btnSave_Click, then UpdateUnitpolicy, then getParent, which
' updates both units, adds transaction and history rows, and commits them in one Oracle
' transaction. FormClosing turns the edit flag into the DialogResult the caller receives.
Imports Oracle.ManagedDataAccess.Client

Public Class DlgBudgetDetail
    ''' <summary>
    ''' Reads budget details, maps unit ids to upids and builds the transaction INSERT text used in
    ''' getParent.
    ''' </summary>
    Private objPolicy As New AcqPolicy
    Private Const FormID As Integer = 134
    ''' <summary>
    ''' Upid of the unit being edited, set once by the constructor and used by every read and write
    ''' of the child row.
    ''' </summary>
    Private _upid As String = ""
    Private _year As String = ""
    ''' <summary>
    ''' Shared scratch buffer for SQL text that each method overwrites before use, so its value
    ''' between calls means nothing.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Kept as text; Load_Detail converts it with CInt, and getParent passes it into transaction
    ''' and history rows.
    ''' </summary>
    Private _budgetid As String = ""
    ''' <summary>
    ''' Set only after a successful save; FormClosing reads it to choose OK or Retry.
    ''' </summary>
    Private edit As Boolean = False
    ''' <summary>
    ''' Parent upid read by Load_Detail; "0" marks a unit with no parent, which hides the parent
    ''' panel and disables saving.
    ''' </summary>
    Private curParentUP As String = ""
    ''' <summary>
    ''' These six borrowing fields are filled by Load_Detail from the first borrowing row and then
    ''' mapped to the current budget's upids.
    ''' </summary>
    Private lender_upid As String = ""
    Private lender_unitid As String = ""
    Private borrow_upid As String = ""
    Private borrow_unitid As String = ""
    Private new_lender As String = ""
    Private new_borrow As String = ""

    ''' <summary>
    ''' status "0" opens the amount for editing; any other value locks the amount and both save
    ''' buttons.
    ''' </summary>
    Sub New(ByVal upid As String, ByVal year As String, ByVal status As String, ByVal budgetid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _upid = upid
        _year = year
        _budgetid = budgetid
        ' Must run before the status check below, because it sets curParentUP, which that check
        ' reads.
        Call Load_Detail()
        If status = "0" Then
            txtAmount.ReadOnly = False
            txtAmount.BorderStyle = BorderStyle.Fixed3D
            txtAmount.BackColor = System.Drawing.SystemColors.Window

            ' A top-level unit has no parent to draw money from, so even in editable status its
            ' save and edit buttons stay off. The constructor never enables btnSave; only
            ' btnEdit_Click does.
            If curParentUP = "0" Then
                save.Enabled = False
                btnEdit.Enabled = False
            Else
                save.Enabled = True
                btnEdit.Enabled = True
            End If
        Else
            txtAmount.ReadOnly = True
            txtAmount.BorderStyle = BorderStyle.FixedSingle
            txtAmount.BackColor = System.Drawing.SystemColors.Control
            save.Enabled = False
            btnEdit.Enabled = False
        End If
        txtAmount.Select()
    End Sub
    Private Sub Load_Detail()
        Try
            Dim dt As New DataTable
            Dim unitid As String = ""
            dt = objPolicy.GetBudgetDetail(False, "UPID", _upid)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                ' With no unit row, every field stays blank and curParentUP stays "".
                Return
            End If


            ' If several rows come back, the last row's values remain on screen.
            For Each dr As DataRow In dt.Rows
                lblCode.Text = dr("unitnamethai").ToString
                ' Numbers are shown with thousands separators and two decimals, so 1234.5 becomes
                ' "1,234.50"; getParent strips the commas again before parsing.
                txtAmount.Text = CDbl(dr("amount").ToString).ToString("#,##0.00")
                txtBalance.Text = CDbl(dr("balance").ToString).ToString("#,##0.00")
                txtBalancetemp.Text = CDbl(dr("balancetemp").ToString).ToString("#,##0.00")
                curParentUP = dr("parentup").ToString
                unitid = dr("unitid").ToString
            Next

            Dim dt_borrowing As New DataTable
            Dim sum_borrow As Double = 0.0
            ' Borrowing is read for the budget id one lower than this one, so a _budgetid of "12"
            ' queries budget 11.
            Dim budget As Integer = CInt(_budgetid) - 1
            dt_borrowing = objPolicy.BorrowingDetail(budget, unitid)
            If dt_borrowing.Rows.Count = 0 OrElse dt_borrowing Is Nothing Then
                txtBorrow.Text = sum_borrow.ToString("#,##0.00")
            Else
                ' The display shows the sum of bramount over all rows, but lender and borrower
                ' come from the first row only. For rows of 1,000 and 2,500, txtBorrow shows
                ' "3,500.00".
                For i As Integer = 0 To dt_borrowing.Rows.Count - 1
                    sum_borrow += CDbl(dt_borrowing.Rows(i)("bramount").ToString)
                Next
                txtBorrow.Text = sum_borrow.ToString("#,##0.00")
                lender_upid = dt_borrowing.Rows(0)("lender").ToString
                borrow_upid = dt_borrowing.Rows(0)("borrower").ToString
            End If

            lender_unitid = objPolicy.GetUnitidByUpid(lender_upid)
            borrow_unitid = objPolicy.GetUnitidByUpid(borrow_upid)
            ' Both ids are turned back into upids under the current _budgetid.
            new_lender = objPolicy.GetCurUpidByOldUnitid(_budgetid, lender_unitid)
            new_borrow = objPolicy.GetCurUpidByOldUnitid(_budgetid, borrow_unitid)

            If curParentUP = "0" Then
                pnlMain.Visible = False
            Else
                pnlMain.Visible = True

                Dim dt2 As New DataTable
                ' The parent is read the same way as the unit; only its name and balance are
                ' shown.
                dt2 = objPolicy.GetBudgetDetail(False, "UPID", curParentUP)

                For Each dr As DataRow In dt2.Rows
                    lblParent.Text = dr("unitnamethai").ToString
                    txtPBalance.Text = CDbl(dr("balance").ToString).ToString("#,##0.00")
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the amount box and enables btnSave, which the constructor leaves in its designer
    ''' state.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        txtAmount.ReadOnly = False
        txtAmount.BorderStyle = BorderStyle.Fixed3D
        txtAmount.BackColor = System.Drawing.SystemColors.Window
        txtAmount.Select()
        btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Shared by btnSave and save. UpdateUnitpolicy returns True when the unit row was read and
    ''' getParent reported no error; getParent reports its own errors.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click, save.Click
        Try
            ' On success the edit flag is set so FormClosing keeps OK, the box is locked again and
            ' the dialog closes. On False the dialog stays open, and the message has already been
            ' shown by the callee.
            If UpdateUnitpolicy(_upid) = True Then
                edit = True
                MessageBox.Show(Me.getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                btnSave.Enabled = False
                txtAmount.ReadOnly = True
                txtAmount.BorderStyle = BorderStyle.FixedSingle
                txtAmount.BackColor = System.Drawing.SystemColors.Control
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Function UpdateUnitpolicy(ByVal pupid As String) As Boolean
        Try

            Dim dbExec As New BelsaVik.Database.DbExecute

            strSQL = ("select u.unitnamethai,uc.upid,uc.parentup,b.year,uc.amount,uc.balance,uc.balancetemp,u.unitlevel from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.upid =:upid order by uc.upid")
            Dim dt As DataTable = GetRowsByUpid(strSQL, pupid)
            Dim upid As String = ""
            Dim parent As String = ""
            Dim yr As String = dt.Rows(0)("year").ToString
            upid = dt.Rows(0)("upid").ToString
            parent = dt.Rows(0)("parentup").ToString

            ' Any non-zero result from getParent means a reported failure. A result of 0 counts as
            ' success even when getParent wrote nothing.
            If getParent(parent, yr) <> 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves the difference between the unit's stored amount and the typed amount from or to the
    ''' parent, and writes transactions and a history row inside one Oracle transaction. It returns
    ''' 1 when an error was reported and 0 otherwise.
    ''' </summary>
    Private Function getParent(ByVal parent As String, ByVal year As String) As Integer
        Dim dbExec As New BelsaVik.Database.DbExecute
        Dim oraTrnax As OracleTransaction = Nothing
        Try
            ' The user id must convert to an integer; it is stored as the officer of the history
            ' row.
            Dim staffid As Integer = CInt(BelsaVik.Member.Users.UserID)
            ' Date and time come from the server rather than the client clock, so history rows
            ' share one time source.
            Dim dt_server As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
            Dim serverTime As String = objPolicy.GetServerTime()
            Dim oraCmd As OracleCommand
            ' If the connection does not open, nothing is written and 0 is returned, which the
            ' caller counts as a successful save.
            If dbExec.OpenConn() Then
                oraCmd = dbExec.Conn.CreateCommand()
                ' Every later write joins this transaction: oraCmd, the commands made in
                ' UpdateUnitBalance and histCmd. They commit or roll back together.
                oraTrnax = dbExec.Conn.BeginTransaction()
                oraCmd.Transaction = oraTrnax

                strSQL = ("select u.unitnamethai,uc.upid,uc.parentup,b.year,uc.amount,uc.balance,uc.balancetemp,u.unitlevel,u.unitid,u.unitcode from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where u.unitid=uc.unitid and uc.budgetid=b.budgetid and uc.upid =:upid order by uc.upid")
                Dim dt As New DataTable
                Dim oraAdapter As New OracleDataAdapter(strSQL, dbExec.Conn)
                ' Bound to the parent upid, so dt holds the parent's row and the p_ values below
                ' belong to the parent.
                oraAdapter.SelectCommand.Parameters.Add("upid", parent)
                oraAdapter.Fill(dt)
                Dim T_amount As String
                ' The box holds formatted text, so "1,500.00" becomes "1500.00" and then 1500
                ' before CDbl. Non-numeric text throws and is reported as 01.134.3.1.
                T_amount = Replace(txtAmount.Text, ",", "")
                Dim amount As Double = CDbl(T_amount)
                Dim add_balance As Double = 0.0

                ' If the parent row is missing, no balances change, yet the empty transaction
                ' still commits and 0 is returned.
                If dt.Rows.Count > 0 Then
                    Dim upid As String = ""
                    Dim p_amount As Double = 0.0
                    Dim p_balance As Double = 0.0
                    Dim p_balancetemp As Double = 0.0
                    Dim p_unitid As String = ""
                    Dim p_unitcode As String = ""
                    Dim pp_parent As String = ""
                    pp_parent = dt.Rows(0)("parentup").ToString
                    upid = dt.Rows(0)("upid").ToString
                    p_unitid = dt.Rows(0)("unitid").ToString
                    p_unitcode = dt.Rows(0)("unitcode").ToString
                    p_amount = CDbl(dt.Rows(0)("amount").ToString)
                    p_balance = CDbl(dt.Rows(0)("balance").ToString)
                    p_balancetemp = CDbl(dt.Rows(0)("balancetemp").ToString)

                    ' A parent with no allocation cannot fund the child. The warning is shown, the
                    ' work is rolled back and 0 is returned, so the caller still closes the dialog
                    ' with OK.
                    If p_amount <= 0 Then
                        MessageBox.Show(Me.getMessage("ไม่สามารถจัดสรรงบประมาณได้ เนื่องจากงบประมาณหลักยังไม่ได้รับการจัดสรรงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        oraTrnax.Rollback()
                        dbExec.CloseConn()
                        Return 0
                    End If

                    ' Reads the child's current row by _upid on the same connection, so it sees
                    ' any earlier writes in this transaction.
                    strSQL = ("select uc.*,u.* from lib_acqunitpolicy uc,lib_acqunit u where uc.upid=:upid") & ""
                    strSQL &= (" and uc.unitid=u.unitid")

                    Dim dt2 As New DataTable
                    Dim oraAdapter2 As New OracleDataAdapter(strSQL, dbExec.Conn)
                    oraAdapter2.SelectCommand.Parameters.Add("upid", _upid)
                    oraAdapter2.Fill(dt2)

                    Dim amount1 As Double = 0.0
                    Dim balance1 As Double = 0.0
                    Dim balancetemp1 As Double = 0.0
                    Dim upid1 As String = ""
                    Dim unitid1 As String = ""
                    Dim unitcode1 As String = ""

                    ' If the child row is missing, amount1 stays 0 and upid1 stays "", so the
                    ' first-allocation branch below is taken.
                    If dt2.Rows.Count > 0 Then
                        upid1 = dt2.Rows(0)("upid").ToString
                        unitid1 = dt2.Rows(0)("unitid").ToString
                        unitcode1 = dt2.Rows(0)("unitcode").ToString
                        amount1 = CDbl(dt2.Rows(0)("amount"))
                        balance1 = CDbl(dt2.Rows(0)("balance"))
                        balancetemp1 = CDbl(dt2.Rows(0)("balancetemp"))
                    End If

                    ' First allocation: the parent's balance and balancetemp each drop by the full
                    ' typed amount, and the child's amount, balance and balancetemp all become
                    ' that amount. With a parent balance of 10,000 and 3,000 typed, the parent
                    ' ends at 7,000 and the child at 3,000 in all three columns. If the parent
                    ' balance is too small, nothing is updated, but the history row below is still
                    ' written.
                    If amount1 = 0 Then
                        If p_balance < amount Then
                        Else
                            ' Passing Nothing for the amount leaves the parent's amount column
                            ' unchanged; only its two balances move.
                            UpdateUnitBalance(oraCmd, upid, Nothing, p_balance - amount, p_balancetemp - amount)

                            ' The two transaction rows mirror each other. The parent's row carries
                            ' code "25" and the child's unitcode, and the child's row carries "26"
                            ' and the parent's unitcode.
                            strSQL = objPolicy.INSERT_TRANSACTION("", upid, p_unitid, _budgetid, amount, "25", "", unitcode1, "", oraCmd)
                            oraCmd.CommandText = strSQL
                            oraCmd.ExecuteNonQuery()

                            UpdateUnitBalance(oraCmd, upid1, amount, amount, amount)

                            strSQL = objPolicy.INSERT_TRANSACTION("", upid1, unitid1, _budgetid, amount, "26", "", p_unitcode, "", oraCmd)
                            oraCmd.CommandText = strSQL
                            oraCmd.ExecuteNonQuery()
                        End If
                    Else
                        ' Increase: only the difference moves. A child at 5,000 raised to 8,000
                        ' gives add_balance 3,000. A parent balance of 10,000 becomes 7,000, and
                        ' the child's amount becomes 8,000 while its balance and balancetemp each
                        ' rise by 3,000.
                        If amount > amount1 Then
                            add_balance = amount - amount1
                            Dim p_balance1 As Double = p_balance - add_balance
                            Dim p_balancetemp1 As Double = p_balancetemp - add_balance

                            UpdateUnitBalance(oraCmd, upid, Nothing, p_balance1, p_balancetemp1)

                            strSQL = objPolicy.INSERT_TRANSACTION("", upid, p_unitid, _budgetid, add_balance, "25", "", unitcode1, "", oraCmd)
                            oraCmd.CommandText = strSQL
                            oraCmd.ExecuteNonQuery()


                            Dim amount2 As Double = amount1 + add_balance
                            Dim balance2 As Double = balance1 + add_balance
                            Dim balancetemp2 As Double = balancetemp1 + add_balance

                            UpdateUnitBalance(oraCmd, upid1, amount2, balance2, balancetemp2)

                            strSQL = objPolicy.INSERT_TRANSACTION("", upid1, unitid1, _budgetid, add_balance, "26", "", p_unitcode, "", oraCmd)
                            oraCmd.CommandText = strSQL
                            oraCmd.ExecuteNonQuery()
                        ElseIf amount < amount1 Then
                            add_balance = amount1 - amount
                            Dim p_balance1 As Double = p_balance + add_balance
                            Dim p_balancetemp1 As Double = p_balancetemp + add_balance

                            UpdateUnitBalance(oraCmd, upid, Nothing, p_balance1, p_balancetemp1)

                            strSQL = objPolicy.INSERT_TRANSACTION("", upid, p_unitid, _budgetid, add_balance, "26", "", unitcode1, "", oraCmd)
                            oraCmd.CommandText = strSQL
                            oraCmd.ExecuteNonQuery()


                            Dim amount2 As Double = amount1 - add_balance
                            Dim balance2 As Double = balance1 - add_balance
                            Dim balancetemp2 As Double = balancetemp1 - add_balance

                            UpdateUnitBalance(oraCmd, upid1, amount2, balance2, balancetemp2)

                            strSQL = objPolicy.INSERT_TRANSACTION("", upid1, unitid1, _budgetid, add_balance, "25", "", p_unitcode, "", oraCmd)
                            oraCmd.CommandText = strSQL
                            oraCmd.ExecuteNonQuery()
                        ElseIf amount = amount1 Then
                        End If
                    End If

                    ' The history row records activity id 5 for this budget with the officer and
                    ' the server date and time. It is written on every path that reaches this
                    ' point.
                    strSQL = ("insert into lib_acqbudgethistory (bdgactid, budgetid, officerid, actdate, acttime)")
                    strSQL &= (" values(")
                    strSQL &= ("5")
                    strSQL &= (",:p_budgetid")
                    strSQL &= (",:p_officerid")
                    strSQL &= (",:p_actdate")
                    strSQL &= (",:p_acttime")
                    strSQL &= (")")

                    Using histCmd As OracleCommand = dbExec.Conn.CreateCommand()
                        histCmd.Transaction = oraTrnax
                        ' Parameters are matched by name rather than by position in the statement.
                        histCmd.BindByName = True
                        histCmd.CommandText = strSQL
                        histCmd.Parameters.Add("p_budgetid", _budgetid)
                        histCmd.Parameters.Add("p_officerid", staffid)
                        histCmd.Parameters.Add("p_actdate", dt_server)
                        histCmd.Parameters.Add("p_acttime", serverTime)
                        histCmd.ExecuteNonQuery()
                    End Using
                End If

                ' The commit happens only here, after all updates and inserts have succeeded; the
                ' connection is then closed.
                oraTrnax.Commit()
                dbExec.CloseConn()
                Return 0

            End If
            Return 0

        Catch ex As Exception
            ' The transaction exists only if the connection opened, so rollback is attempted only
            ' then. A result of 1 makes UpdateUnitpolicy return False and keeps the dialog open.
            If oraTrnax IsNot Nothing Then
                oraTrnax.Rollback()
                dbExec.CloseConn()
            End If
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return 1
        End Try
    End Function

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        ' Allows only numeric keys (your user can press Del, Ins, PageUp, etc...)
        ' numeric keys + <Backspace> and "," for Numeric and decimal values
        Select Case Asc(e.KeyChar)
            Case 0 To 31 ' control chars
                Exit Sub
            Case 44 ' the comma for the thousands separator
                Exit Sub
            Case 46 ' the dot for the decimal separator (depends on your Region settings)
                Exit Sub
            Case 48 To 57
                ' numeric chars
                Exit Sub
            Case 127 ' control+backspace OR CTRL+H
                Exit Sub
            ' Any other key is swallowed, including letters and the minus sign, so a negative
            ' amount cannot be typed.
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Overrides whatever DialogResult was set before closing. The caller sees OK only after a
    ''' successful save and Retry in every other case, including the window's close box.
    ''' </summary>
    Private Sub DlgBudgetDetail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If edit = True Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Retry
        End If
    End Sub

    ''' <summary>
    ''' Checks the typed amount against fresh database values each time focus leaves the box, and
    ''' only changes the displayed fields. Nothing is saved here, and exceptions are silently
    ''' ignored.
    ''' </summary>
    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        Try

            Dim dbExec As New BelsaVik.Database.DbExecute
            Dim add_balance As Double = 0.0
            Dim dt As New DataTable
            Dim p_amount As Double = 0.0
            Dim p_balance As Double = 0.0
            Dim p_balancetemp As Double = 0.0
            strSQL = ("select * from lib_acqunitpolicy where upid=:upid")
            ' With no parent row, as for a parent upid of "0", the parent values stay 0. The cap
            ' below then reduces to the unit's current amount.
            dt = GetRowsByUpid(strSQL, curParentUP)
            If dt.Rows.Count = 0 Or dt Is Nothing Then
            Else
                p_amount = CDbl(dt.Rows(0)("amount").ToString)
                p_balance = CDbl(dt.Rows(0)("balance").ToString)
                p_balancetemp = CDbl(dt.Rows(0)("balancetemp").ToString)

            End If
            Dim dt1 As New DataTable
            Dim amount As Double = 0.0
            Dim balance As Double = 0.0
            Dim balancetemp As Double = 0.0
            strSQL = ("select * from lib_acqunitpolicy where upid=:upid")
            dt1 = GetRowsByUpid(strSQL, _upid)
            If dt1.Rows.Count = 0 Or dt1 Is Nothing Then
            Else
                amount = CDbl(dt1.Rows(0)("amount").ToString)
                balance = CDbl(dt1.Rows(0)("balance").ToString)
                balancetemp = CDbl(dt1.Rows(0)("balancetemp").ToString)

            End If
            ' TextLength is used as a condition, so an empty box (length 0) skips validation
            ' entirely.
            If txtAmount.TextLength Then
                If IsNumeric(txtAmount.Text) Then
                    ' The highest allowed amount is the parent's free balance plus what the unit
                    ' already holds. With a parent balance of 4,000 and a unit amount of 5,000,
                    ' typing 9,500 fails and the box is reset to "5,000.00".
                    If CDbl(txtAmount.Text) > (p_balance + amount) Then
                        MessageBox.Show(Me.getMessage("จำนวนเงินที่ระบุมากกว่างบประมาณที่สามารถจัดสรรได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtAmount.Text = amount.ToString("#,##0.00")
                        txtAmount.Select()
                        Return
                    ElseIf CDbl(txtAmount.Text) = amount Then
                    ElseIf CDbl(txtAmount.Text) > amount Then
                        ' Increase preview: balance and balancetemp rise by the difference. With
                        ' an amount of 5,000, a balance of 2,000 and 6,000 typed, the balance
                        ' shows "3,000.00".
                        add_balance = CDbl(txtAmount.Text) - amount
                        If add_balance > p_balance Then
                            MessageBox.Show(Me.getMessage("งบประมาณหลักไม่เพียงพอต่อการจัดสรร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            txtAmount.Text = amount.ToString("#,##0.00")
                            txtBalance.Text = balance.ToString("#,##0.00")
                            txtBalancetemp.Text = balancetemp.ToString("#,##0.00")
                            txtAmount.Select()
                            Return
                        Else

                            txtAmount.Text = (amount + add_balance).ToString("#,##0.00")
                            txtBalance.Text = (balance + add_balance).ToString("#,##0.00")
                            txtBalancetemp.Text = (balancetemp + add_balance).ToString("#,##0.00")
                        End If
                    ElseIf CDbl(txtAmount.Text) < amount Then
                        ' A decrease can remove no more than the unit's unspent balance. With an
                        ' amount of 5,000 and a balance of 1,000, typing 3,000 would remove 2,000,
                        ' so the fields are reset.
                        add_balance = amount - CDbl(txtAmount.Text)
                        If add_balance > balance Then
                            MessageBox.Show(Me.getMessage("งบประมาณหลักไม่เพียงพอต่อการจัดสรร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            txtAmount.Text = amount.ToString("#,##0.00")
                            txtBalance.Text = balance.ToString("#,##0.00")
                            txtBalancetemp.Text = balancetemp.ToString("#,##0.00")
                            txtAmount.Select()
                            Return
                        Else

                            txtAmount.Text = (amount - add_balance).ToString("#,##0.00")
                            txtBalance.Text = (balance - add_balance).ToString("#,##0.00")
                            txtBalancetemp.Text = (balancetemp - add_balance).ToString("#,##0.00")
                        End If
                    End If
                Else
                    ' Text that IsNumeric rejects is cleared, and focus returns to the box.
                    MessageBox.Show(Me.getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtAmount.Clear()
                    txtAmount.Select()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter runs the same checks as txtAmount_Leave. On the over-cap case it also restores the two
    ''' balance fields.
    ''' </summary>
    Private Sub txtAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        Dim dbExec As New BelsaVik.Database.DbExecute
        Select Case e.KeyCode
            Case Keys.Enter
                Try
                    Dim add_balance As Double = 0.0
                    Dim dt As New DataTable
                    Dim p_amount As Double = 0.0
                    Dim p_balance As Double = 0.0
                    Dim p_balancetemp As Double = 0.0
                    strSQL = ("select * from lib_acqunitpolicy where upid=:upid")
                    dt = GetRowsByUpid(strSQL, curParentUP)
                    If dt.Rows.Count = 0 Or dt Is Nothing Then
                    Else
                        p_amount = CDbl(dt.Rows(0)("amount").ToString)
                        p_balance = CDbl(dt.Rows(0)("balance").ToString)
                        p_balancetemp = CDbl(dt.Rows(0)("balancetemp").ToString)

                    End If
                    Dim dt1 As New DataTable
                    Dim amount As Double = 0.0
                    Dim balance As Double = 0.0
                    Dim balancetemp As Double = 0.0
                    strSQL = ("select * from lib_acqunitpolicy where upid=:upid")
                    dt1 = GetRowsByUpid(strSQL, _upid)
                    If dt1.Rows.Count = 0 Or dt1 Is Nothing Then
                    Else
                        amount = CDbl(dt1.Rows(0)("amount").ToString)
                        balance = CDbl(dt1.Rows(0)("balance").ToString)
                        balancetemp = CDbl(dt1.Rows(0)("balancetemp").ToString)

                    End If
                    If txtAmount.TextLength Then
                        If IsNumeric(txtAmount.Text) Then
                            If CDbl(txtAmount.Text) > (p_balance + amount) Then
                                MessageBox.Show(Me.getMessage("จำนวนเงินที่ระบุมากกว่างบประมาณที่สามารถจัดสรรได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                txtAmount.Text = amount.ToString("#,##0.00")
                                txtAmount.Select()
                                txtBalance.Text = balance.ToString("#,##0.00")
                                txtBalancetemp.Text = balancetemp.ToString("#,##0.00")
                                Return
                            ElseIf CDbl(txtAmount.Text) = amount Then
                            ElseIf CDbl(txtAmount.Text) > amount Then
                                add_balance = CDbl(txtAmount.Text) - amount
                                If add_balance > p_balance Then
                                    MessageBox.Show(Me.getMessage("งบประมาณหลักไม่เพียงพอต่อการจัดสรร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    txtAmount.Text = amount.ToString("#,##0.00")
                                    txtBalance.Text = balance.ToString("#,##0.00")
                                    txtBalancetemp.Text = balancetemp.ToString("#,##0.00")
                                    txtAmount.Select()
                                    Return
                                Else

                                    txtAmount.Text = (amount + add_balance).ToString("#,##0.00")
                                    txtBalance.Text = (balance + add_balance).ToString("#,##0.00")
                                    txtBalancetemp.Text = (balancetemp + add_balance).ToString("#,##0.00")
                                End If
                            End If


                            ' This is a separate If rather than an ElseIf. After an accepted
                            ' increase, the reformatted text equals amount plus the difference and
                            ' so is not less than amount. Only a typed decrease reaches the block.
                            If CDbl(txtAmount.Text) < amount Then
                                add_balance = amount - CDbl(txtAmount.Text)
                                If add_balance > balance Then
                                    MessageBox.Show(Me.getMessage("งบประมาณหลักไม่เพียงพอต่อการจัดสรร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    txtAmount.Text = amount.ToString("#,##0.00")
                                    txtBalance.Text = balance.ToString("#,##0.00")
                                    txtBalancetemp.Text = balancetemp.ToString("#,##0.00")
                                    txtAmount.Select()
                                    Return
                                Else

                                    txtAmount.Text = (amount - add_balance).ToString("#,##0.00")
                                    txtBalance.Text = (balance - add_balance).ToString("#,##0.00")
                                    txtBalancetemp.Text = (balancetemp - add_balance).ToString("#,##0.00")
                                End If
                            End If
                        Else
                            MessageBox.Show(Me.getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            txtAmount.Clear()
                            txtAmount.Select()
                        End If
                    End If
                Catch ex As Exception

                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Opens a separate connection, binds the single parameter ":upid" and closes the connection in
    ''' Finally, even when Fill throws. Any SQL passed in must use exactly that parameter name. If
    ''' the connection fails to open, an empty table is returned.
    ''' </summary>
    Private Function GetRowsByUpid(ByVal sql As String, ByVal upid As String) As DataTable
        Dim dbExec As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        If dbExec.OpenConn() Then
            Try
                Dim oraAdapter As New OracleDataAdapter(sql, dbExec.Conn)
                oraAdapter.SelectCommand.Parameters.Add("upid", upid)
                oraAdapter.Fill(dt)
            Finally
                dbExec.CloseConn()
            End Try
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Builds the update on the caller's connection and transaction, so it commits or rolls back
    ''' with getParent's other writes. A null amount drops the amount column from the SET list.
    ''' Otherwise the statement starts "set amount =:p_amount , balance =:p_balance".
    ''' </summary>
    Private Sub UpdateUnitBalance(ByVal oraCmd As OracleCommand, ByVal upid As String, ByVal amount As Nullable(Of Double), ByVal balance As Double, ByVal balancetemp As Double)
        Using updCmd As OracleCommand = oraCmd.Connection.CreateCommand()
            updCmd.Transaction = oraCmd.Transaction
            ' Binding by name is needed because p_amount is added only when an amount is given.
            updCmd.BindByName = True
            strSQL = ("update lib_acqunitpolicy set")
            If amount.HasValue Then
                strSQL &= (" amount =:p_amount ,")
                updCmd.Parameters.Add("p_amount", amount.Value)
            End If
            strSQL &= (" balance =:p_balance")
            strSQL &= (" ,balancetemp=:p_balancetemp")
            strSQL &= (" where upid=:p_upid")
            updCmd.Parameters.Add("p_balance", balance)
            updCmd.Parameters.Add("p_balancetemp", balancetemp)
            updCmd.Parameters.Add("p_upid", upid)
            updCmd.CommandText = strSQL
            updCmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Closes without saving. FormClosing then sets the result again from the edit flag.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Retry
        Me.Close()
        
    End Sub


End Class
