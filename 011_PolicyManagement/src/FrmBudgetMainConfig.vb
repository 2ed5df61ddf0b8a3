' Creates or edits one main acquisition budget year and lists the top-level unit allocations under
' it. The constructor picks the mode: a new record proposes the next year and default dates, while
' an existing one loads its row and grid. Saving writes the budget row plus a history row in one
' Oracle transaction. After the first successful save of a new record, the stored id and the saved
' flag send later saves down the update path. Add, delete and copy-structure actions change unit
' policy rows through other dialogs or a transaction, then reload the grid and its total.
Imports Oracle.ManagedDataAccess.Client
Public Class FrmBudgetMainConfig
    ''' <summary>
    ''' Becomes the second part of every error code shown here, as "01.147.n.1", where n tells the
    ''' failing routine apart: 1 detail load, 2 year lookup, 3 save, 4 delete, 6 reload after copy.
    ''' </summary>
    Const FormID As Integer = 147
    ''' <summary>
    ''' Shared by every method as scratch SQL text, so each query must be assigned right before it
    ''' is executed.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objPolicy As New AcqPolicy()
    Dim save_budget As AcqPolicy.Budget
    ''' <summary>
    ''' Holds the highest year already stored, not the year being created, and the constructor
    ''' builds the default dates from it.
    ''' </summary>
    Dim currentYear As String = ""
    Dim maxbudgetid As String = ""
    Dim budgetSource() As String
    Private _mode As OpenMode
    ''' <summary>
    ''' Empty for a new record until the first save succeeds, and the delete, copy and reload
    ''' routines all key on it.
    ''' </summary>
    Private _budgetid As String = ""
    ''' <summary>
    ''' Only the value "0" makes a deletion run the parent-unit amount check first.
    ''' </summary>
    Private _budgetStatus As String = ""
    ''' <summary>
    ''' Set after the first insert so that pressing Save again updates that row instead of inserting
    ''' a second budget.
    ''' </summary>
    Private _saved As Boolean = False
    ''' <summary>
    ''' A new record needs no id, while an existing one must pass the budget id that
    ''' Load_BudgetDetail reads.
    ''' </summary>
    Public Sub New(mode As OpenMode, Optional budgetid As String = "")
        InitializeComponent()
        _mode = mode
        _budgetid = budgetid
        If mode = OpenMode.New_Record Then
            Load_CurrentBudget()
            ' Builds yyyyMMdd text from currentYear, so the default period runs from 1001 of that
            ' year to 0930 of the next. The last-use and last-transaction dates default to the
            ' same end date.
            dtpStart.Value = BelsaVik.Dates.DateTime.Format(currentYear & "1001", "/")
            dtpEnd.Value = BelsaVik.Dates.DateTime.Format(CStr(CInt(currentYear) + 1) & "0930", "/")
            dtpLastUse.Value = BelsaVik.Dates.DateTime.Format(CStr(CInt(currentYear) + 1) & "0930", "/")
            dtpLastTransac.Value = BelsaVik.Dates.DateTime.Format(CStr(CInt(currentYear) + 1) & "0930", "/")
        Else
            ' In edit mode the year is locked and cannot change; only the dates and the unit grid
            ' stay editable.
            Me.Text = "แก้ไขการตั้งค่างบประมาณหลัก"
            lblWarning.Visible = False
            txtYear.Enabled = False
            grbBudget.Enabled = True
            Load_BudgetDetail(budgetid)
        End If

    End Sub
    ''' <summary>
    ''' Fills the date pickers from the budget row, then fills the grid with its top-level unit rows
    ''' (parentup 0) that are not at status 2. A missing budget row returns before the grid is
    ''' touched.
    ''' </summary>
    Private Sub Load_BudgetDetail(budgetid As String)
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable
            strSQL = "select * from lib_acqbudget where budgetid= :budgetid"
            dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":budgetid", budgetid, OracleDbType.Varchar2, 100))
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            Else
                ' This choice is always overwritten by the copyflag test below, so in the end only
                ' copyflag decides whether copy-structure is enabled.
                If dt.Rows(0)("status").ToString = "1" Then
                    tsbCopyStruct.Enabled = False
                Else
                    tsbCopyStruct.Enabled = True
                End If
                _budgetStatus = dt.Rows(0)("status").ToString
                txtYear.Text = dt.Rows(0)("year").ToString()
                dtpStart.Value = BelsaVik.Dates.DateTime.Format(dt.Rows(0)("startdate").ToString, "/")
                dtpEnd.Value = BelsaVik.Dates.DateTime.Format(dt.Rows(0)("enddate").ToString, "/")

                dtpLastUse.Value = BelsaVik.Dates.DateTime.Format(dt.Rows(0)("LASTUSEDATE").ToString, "/")
                dtpLastTransac.Value = BelsaVik.Dates.DateTime.Format(dt.Rows(0)("LASTTRANSACDATE").ToString, "/")
                If dt.Rows(0)("copyflag").ToString = "1" Then
                    tsbCopyStruct.Enabled = False
                Else
                    tsbCopyStruct.Enabled = True
                End If
            End If
            ' The English query aliases the English name as unitnamethai, so the grid-filling loop
            ' reads one column name under both cultures.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select u.unitnameeng as unitnamethai,uc.upid,uc.parentup,uc.unitid,uc.amount,uc.balance " & _
                                         "from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where " & _
                                         "u.unitid=uc.unitid and uc.budgetid=b.budgetid and b.budgetid= :budgetid and " & _
                                         "uc.parentup=0 and uc.status<>2 order by uc.unitid"
            Else
                strSQL = "select u.unitnamethai,uc.upid,uc.parentup,uc.unitid,uc.amount,uc.balance " & _
                                     "from lib_acqunitpolicy uc,lib_acqunit u ,lib_acqbudget b where " & _
                                     "u.unitid=uc.unitid and uc.budgetid=b.budgetid and b.budgetid= :budgetid and " & _
                                     "uc.parentup=0 and uc.status<>2 order by uc.unitid"
            End If
            Dim dtm As DataTable = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":budgetid", budgetid, OracleDbType.Varchar2, 100))
            ' With no top-level units the grid is cleared and lblTotal reset before returning.
            If dtm Is Nothing OrElse dtm.Rows.Count = 0 Then
                dgvMainBudget.Rows.Clear()
                lblTotal.Text = CDbl(0).ToString("#,##0.00")
                Exit Sub
            End If
            Dim total As Double = 0
            grbBudget.Enabled = True
            dgvMainBudget.Rows.Clear()
            For i As Integer = 0 To dtm.Rows.Count - 1
                ' Column 0 gets a 1-based sequence, and the last column keeps the upid that delete
                ' later uses to find the policy row.
                dgvMainBudget.Rows.Add((i + 1).ToString(), dtm.Rows(i)("UNITNAMETHAI").ToString(), CDbl(dtm.Rows(i)("amount").ToString()).ToString("#,##0.00"), dtm.Rows(i)("upid").ToString())
                total += CDbl(dtm.Rows(i)("amount").ToString())
            Next
            ' The label holds only the number here, while LoadMain prefixes it with a caption.
            lblTotal.Text = total.ToString("#,##0.00")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Sets currentYear to max(year) and txtYear to the year after it. With an empty table, both
    ''' get the server's current year instead. Example: if the highest stored year is Y, txtYear
    ''' shows Y+1 while currentYear stays Y.
    ''' </summary>
    Private Sub Load_CurrentBudget()
        Try
            Dim db As New BelsaVik.Database.DbExecute
            strSQL = "select max(year) from lib_acqbudget"
            currentYear = db.GetResult(strSQL)

            If currentYear = "" Then
                currentYear = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).Substring(0, 4)
                txtYear.Text = currentYear
            Else
                txtYear.Text = CStr(CInt(currentYear) + 1)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the add dialog with the year and a budget id, then appends the unit it returns and
    ''' re-sums the total.
    ''' </summary>
    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        Dim total As Double = 0
        Dim db As New BelsaVik.Database.DbExecute
        ' A new budget passes the highest stored budget id; an existing one passes its own id.
        Dim _curBudget As String = _budgetid
        If _mode = OpenMode.New_Record Then
            strSQL = "select max(budgetid) from lib_acqbudget"
            _curBudget = db.GetResult(strSQL)
            If _curBudget = "" Then
                _curBudget = "0"
            End If
        End If
        Dim f As New FrmAddBudgetMain(txtYear.Text, _curBudget)
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            budgetSource = f.myBudgetSource
            save_budget = f.myBudget
            ' The sequence cell is left blank because RowPrePaint numbers it when the row is
            ' drawn.
            dgvMainBudget.Rows.Add("", save_budget.UNITNAMETHAI, CDbl(save_budget.AMOUNT).ToString("#,##0.00"), f.UPID)
        End If

        ' In both modes the total is summed over every row in the grid.
        For Each r As DataGridViewRow In dgvMainBudget.Rows
            ' Strips thousand separators before the implicit string-to-Double conversion. Example:
            ' "1,250.00" becomes "1250.00", which adds 1250.
            total += Replace(r.Cells("ColAmount").Value.ToString, ",", "")
        Next
        lblTotal.Text = total.ToString("#,##0.00")

    End Sub

    ''' <summary>
    ''' Runs one transaction that inserts or updates the budget row and then writes a history row.
    ''' Nothing happens and no message appears if the connection cannot be opened.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtYear.Text = "" Then

            MessageBox.Show(getMessage("กรุณาระบุปีงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim Budget_id As Integer
        Dim currentdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim servertime As String = objPolicy.GetServerTime()
        Dim db As New BelsaVik.Database.DbExecute
        If db.OpenConn(Nothing) Then
            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim t As OracleTransaction = db.Conn.BeginTransaction
            comm.Transaction = t

            Try
                ' Taking the insert path needs both New mode and no earlier save on this form;
                ' every other case updates the row in _budgetid.
                If _mode = OpenMode.New_Record AndAlso Not _saved Then
                    strSQL = "select max(budgetid) from lib_acqbudget"
                    comm.CommandText = strSQL
                    ' The new id is max(budgetid)+1, or 1 on an empty table. Example: a highest id
                    ' of 6 gives 7.
                    If IsDBNull(comm.ExecuteScalar) = True Then
                        Budget_id = 1
                    Else
                        Budget_id = CInt(comm.ExecuteScalar) + 1
                    End If
                    strSQL = "insert into lib_acqbudget(budgetid,startdate,enddate,amount,balance,lastupdate,year,status,lastusedate,lasttransacdate,copyflag)"
                    strSQL &= " values("
                    strSQL &= (Budget_id & "")
                    strSQL &= ",'" & dtpStart.Value.ToString("yyyyMMdd") & "'"
                    strSQL &= ",'" & dtpEnd.Value.ToString("yyyyMMdd") & "'"
                    ' Amount and balance start at 0, and status and copyflag also start at 0, so
                    ' the new budget counts as status "0" when it is reloaded.
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= ",'" & currentdate & "'"
                    strSQL &= ",:budgetyear"
                    strSQL &= ",0"
                    strSQL &= ",'" & dtpLastUse.Value.ToString("yyyyMMdd") & "'"
                    strSQL &= ",'" & dtpLastTransac.Value.ToString("yyyyMMdd") & "'"
                    strSQL &= ",0)"
                    comm.CommandText = strSQL
                    comm.Parameters.Add("budgetyear", OracleDbType.Varchar2).Value = txtYear.Text
                    comm.ExecuteNonQuery()
                    ' Clears the year parameter so the history insert on the same command runs
                    ' without a stray bind variable.
                    comm.Parameters.Clear()

                    ''Save history 
                    strSQL = "insert into lib_acqbudgethistory " & _
                             "(bdgactid, budgetid, officerid, actdate, acttime)"
                    strSQL &= " values("
                    strSQL &= ("4")  '4 = เพิ่มงบประมาณตั้งต้น
                    strSQL &= ("," & Budget_id)
                    strSQL &= ("," & BelsaVik.Member.Users.UserID)
                    strSQL &= (",'" & currentdate & "'")
                    strSQL &= (",'" & servertime & "'")
                    strSQL &= ")"
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    t.Commit()
                    db.CloseConn(Nothing)
                    ' Keeps the new id so delete, copy structure and the next save all refer to
                    ' the row just inserted.
                    _budgetid = CStr(Budget_id)
                    _saved = True
                    grbBudget.Enabled = True
                Else
                    ' Only the four dates and lastupdate change here; the year, amount, balance
                    ' and status keep their stored values.
                    strSQL = "update lib_acqbudget set"
                    strSQL &= " startdate='" & dtpStart.Value.ToString("yyyyMMdd") & "'"
                    strSQL &= " ,enddate='" & dtpEnd.Value.ToString("yyyyMMdd") & "'"
                    strSQL &= " ,lastupdate='" & currentdate & "'"
                    strSQL &= " ,lastusedate='" & dtpLastUse.Value.ToString("yyyyMMdd") & "'"
                    strSQL &= " ,lasttransacdate='" & dtpLastTransac.Value.ToString("yyyyMMdd") & "'"
                    strSQL &= " where budgetid=" & _budgetid
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    ''Save history 
                    strSQL = "insert into lib_acqbudgethistory " & _
                             "(bdgactid, budgetid, officerid, actdate, acttime)"
                    strSQL &= " values("
                    strSQL &= ("5")  '5 = แก้ไขการตั้งงบประมาณหลัก
                    strSQL &= ("," & _budgetid)
                    strSQL &= ("," & BelsaVik.Member.Users.UserID)
                    strSQL &= (",'" & currentdate & "'")
                    strSQL &= (",'" & servertime & "'")
                    strSQL &= ")"
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    t.Commit()
                    db.CloseConn(Nothing)
                End If

            Catch ex As Exception
                ' Rolls back both the budget write and its history row together, so neither is
                ' kept without the other.
                t.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Finally
                ' Runs even after the explicit close in the success path, so the connection is
                ' released on every exit.
                db.CloseConn(Nothing)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Rewrites the sequence cell whenever it differs from the row position. This numbers newly
    ''' added rows and closes gaps left after a deletion.
    ''' </summary>
    Private Sub dgvMainBudget_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvMainBudget.RowPrePaint
        If CStr(dgvMainBudget.Rows(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgvMainBudget.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes the modal form; Retry lets the caller tell Cancel apart from
        ' OK.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Reacts only to the delete-button column, and only after the user confirms.
    ''' </summary>
    Private Sub dgvMainBudget_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMainBudget.CellContentClick
        If dgvMainBudget.Columns(e.ColumnIndex).Name = "coldel" Then
            If MessageBox.Show("ยืนยันการลบงบประมาณ " & dgvMainBudget.CurrentRow.Cells("ColBGNAME").Value.ToString & " หรือไม่?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
                ' For a status "0" budget, a unit whose parentunit is not "0" may be removed only
                ' while its amount is zero. Example: a sub-unit row showing "1,000.00" is refused,
                ' while "0.00" continues to Del_Budget.
                If _budgetStatus = "0" Then
                    Dim db As New BelsaVik.Database.DbExecute
                    strSQL = "Select parentunit From lib_acqunit where unitid=(select unitid from lib_acqunitpolicy where upid= :upid)"
                    Dim param() As BelsaVik.Database.SQLParam = New BelsaVik.Database.SQLParam() _
                        {New BelsaVik.Database.SQLParam(":upid", dgvMainBudget.CurrentRow.Cells(ColUPID.Name).Value.ToString, OracleDbType.Varchar2, 100)}
                    ' If no unit is found, the result is not "0", so the amount check still
                    ' applies.
                    Dim parentunit As String = db.GetResult(strSQL, param)
                    '---1.ถ้าเป็น MainUnit ต้องเอางบไปคืน---
                    '---2. ถ้าเป็น ParentUnit ต้อง check amount ถ้าเท่ากับ 0 จึงจะให้ยกเลิก
                    '---3.ตัดยอดเงินในงบหลัก 
                    '--4. Check ระดับของหน่วยงาน และยกเลิกถ้างบไม่เหลือ
                    ' จำนวนเงินไม่เป็น 0
                    If Not parentunit = "0" Then
                        If CDec(dgvMainBudget.CurrentRow.Cells(ColAmount.Name).Value.ToString) <> 0 Then
                            MessageBox.Show(getMessage("ไม่สามารถแก้ไขงบประมาณได้ กรุณาติดต่อผู้ดูแลระบบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                End If
                ' The grid is reloaded from the database only when the delete transaction reported
                ' success.
                If Del_Budget(dgvMainBudget.CurrentRow.Cells("ColUPID").Value.ToString) Then
                    Load_BudgetDetail(_budgetid)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks a unit policy row and its direct children with status 2 in one transaction. When the
    ''' unit holds money, it also logs transactions and deducts that money from the main budget. It
    ''' returns True whenever no exception occurs, and the caller then reloads.
    ''' </summary>
    Private Function Del_Budget(ByVal _upid As String) As Boolean
        Dim db As BelsaVik.Database.DbExecute = Nothing
        Dim t As OracleTransaction = Nothing
        Try
            Dim currentdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
            Dim servertime As String = objPolicy.GetServerTime()
            Dim dt As New DataTable
            Dim dtt As New DataTable
            Dim dr As DataRow
            Dim dta As New DataTable
            Dim budgetid_int As Integer = Val(_budgetid) - 1
            Dim totalAmount As Double = 0
            Dim ad As OracleDataAdapter

            db = New BelsaVik.Database.DbExecute
            If db.OpenConn(Nothing) Then
                Dim comm As OracleCommand = db.Conn.CreateCommand
                t = db.Conn.BeginTransaction
                comm.Transaction = t
                Dim dataread As OracleDataReader
                Dim parent_upid As String = ""
                ' Both lookups use the same command inside the transaction, and each reader is
                ' closed before the command is reused.
                strSQL = "select parentup from lib_acqunitpolicy where upid=" & _upid & ""
                comm.CommandText = strSQL
                dataread = comm.ExecuteReader
                If dataread.HasRows Then
                    dataread.Read()
                    parent_upid = dataread("parentup").ToString()
                End If
                dataread.Close()

                Dim unit_id As String = ""
                strSQL = "select unitid from lib_acqunitpolicy where upid=" & _upid & ""
                comm.CommandText = strSQL
                dataread = comm.ExecuteReader
                If dataread.HasRows Then
                    dataread.Read()
                    unit_id = dataread("UNITID").ToString()
                End If
                dataread.Close()

                ' A zero result, whether from a zero amount or a failed read, sends the deletion
                ' down the branch with no budget deduction.
                totalAmount = CheckAmount(_upid, comm)
                If Not totalAmount = 0 Then
                    strSQL = "update lib_acqunitpolicy set"
                    strSQL &= " status=2"
                    strSQL &= (" where upid = " & _upid)
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    'Transaction
                    strSQL = objPolicy.INSERT_TRANSACTION("", _upid, unit_id, _budgetid, totalAmount, "25", "", "", "", comm)
                    ' INSERT_TRANSACTION returns SQL text built for this command, and the code
                    ' then runs it as type "25" for the removed amount.
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    'update lib_acqbudget
                    strSQL = "update lib_acqbudget set"
                    ' Deducts only the unit's own amount from amount and balance. Example: a unit
                    ' of 1000 with children of 600 and 400 lowers both totals by 1000, not 2000.
                    strSQL &= (" amount=amount-" & totalAmount)
                    strSQL &= (" , balance=balance-" & totalAmount)
                    strSQL &= (" where budgetid=" & _budgetid)
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    Dim totalAmount_Seq As Double = 0
                    strSQL = "select uc.upid,uc.amount,uc.unitid"
                    strSQL &= " from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b "
                    strSQL &= " where u.unitid=uc.unitid and uc.budgetid=b.budgetid "
                    ' Selects every direct child whatever its status, ordered by unit level and
                    ' then unit id.
                    strSQL &= " and uc.parentup=" & _upid & " "
                    strSQL &= " order by u.unitlevel,u.unitid"
                    ad = New OracleDataAdapter(strSQL, db.Conn)
                    ad.Fill(dt)
                    If dt.Rows.Count = 0 Or dt Is Nothing Then
                    Else
                        ' Each child is marked status 2 and gets its own "25" transaction for its
                        ' own amount.
                        For Each dr In dt.Rows
                            totalAmount_Seq += CDbl(dr("amount").ToString)
                            'update lib_acqunitpolicy
                            strSQL = "update lib_acqunitpolicy set"
                            strSQL &= " status=2"
                            strSQL &= (" where upid = " & dr("upid").ToString)
                            strSQL &= (" and parentup=" & _upid)


                            comm.CommandText = strSQL
                            comm.ExecuteNonQuery()
                            'Transaction
                            'หาเลขที่รายการของห้องสมุด
                            strSQL = objPolicy.INSERT_TRANSACTION("", dr("upid").ToString, dr("unitid").ToString, _budgetid, CDbl(dr("amount").ToString), "25", "", "", "", comm)
                            comm.CommandText = strSQL
                            comm.ExecuteNonQuery()
                        Next
                    End If

                Else
                    Dim totalAmount_Seq As Double = 0
                    strSQL = "select uc.upid,uc.amount,uc.unitid"
                    strSQL &= " from lib_acqunitpolicy uc,lib_acqunit u,lib_acqbudget b "
                    strSQL &= " where u.unitid=uc.unitid and uc.budgetid=b.budgetid "
                    strSQL &= " and uc.parentup=" & _upid & " "
                    strSQL &= " order by u.unitlevel,u.unitid"
                    ad = New OracleDataAdapter(strSQL, db.Conn)
                    ad.Fill(dt)
                    ' When the amount is zero and there are no children, the unit itself is marked
                    ' deleted. When it has children, the children are marked and then the unit's
                    ' own row.
                    If dt.Rows.Count = 0 Or dt Is Nothing Then
                        'update lib_acqunitpolicy
                        strSQL = "update lib_acqunitpolicy set"
                        strSQL &= " status=2"
                        strSQL &= (" where upid = " & _upid)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()
                    Else
                        For Each dr In dt.Rows
                            'update lib_acqunitpolicy
                            strSQL = "update lib_acqunitpolicy set"
                            strSQL &= " status=2"
                            strSQL &= (" where upid = " & dr("upid").ToString)
                            strSQL &= (" and parentup=" & _upid)


                            comm.CommandText = strSQL
                            comm.ExecuteNonQuery()
                        Next
                        'update lib_acqunitpolicy
                        strSQL = "update lib_acqunitpolicy set"
                        strSQL &= " status=2"
                        strSQL &= (" where upid = " & _upid)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()
                    End If

                End If
                ' Commit happens only after every update in whichever branch ran, so a failure
                ' leaves no partial deletion.
                t.Commit()
                db.CloseConn(Nothing)
            End If
        Catch ex As Exception
            ' A failing rollback is ignored so the connection is still closed and the error is
            ' still shown.
            Try
                If t IsNot Nothing Then t.Rollback()
            Catch
            End Try
            If db IsNot Nothing Then db.CloseConn(Nothing)
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads the amount of one policy row through the caller's command, so it runs inside the
    ''' caller's transaction. It returns 0 when no row is found or when any error occurs, such as an
    ''' empty amount that CDbl cannot convert.
    ''' </summary>
    Private Function CheckAmount(ByVal upid As String, ByRef comm As OracleCommand) As Double
        Dim result As Double = 0
        Try
            Dim datareads As OracleDataReader
            Dim total1 As Double = 0
            strSQL = "select amount from lib_acqunitpolicy where upid=" & upid & ""
            comm.CommandText = strSQL
            datareads = comm.ExecuteReader
            If datareads.HasRows Then
                datareads.Read()
                total1 = CDbl(datareads("amount").ToString())

            End If
            datareads.Close()
            result = total1

        Catch ex As Exception
            result = 0
        End Try
        Return result
    End Function
    Private Sub tsbCopyStruct_Click(sender As Object, e As EventArgs) Handles tsbCopyStruct.Click

        ShowCopyStruct()

    End Sub
    ''' <summary>
    ''' Needs a saved budget, and treats the budget whose id is one less as the source. Example:
    ''' _budgetid "7" reads the year and status of budget 6; if that row is missing, it returns
    ''' without a message.
    ''' </summary>
    Private Sub ShowCopyStruct()

        If _budgetid = "" Then Exit Sub
        Dim budgetid_int As Integer = CInt(_budgetid) - 1
        Dim Y As String = ""
        Dim Y_Status As String = ""
        Dim Status As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        strSQL = "select year,status from lib_acqbudget where budgetid= :budgetid"
        Dim param() As BelsaVik.Database.SQLParam = New BelsaVik.Database.SQLParam() _
            {New BelsaVik.Database.SQLParam(":budgetid", CStr(budgetid_int), OracleDbType.Varchar2, 100)}
        dt = db.GetRows(strSQL, param)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        Y = dt.Rows(0)("year").ToString
        Y_Status = dt.Rows(0)("status").ToString

        strSQL = "select status from lib_acqbudget where budgetid= :budgetid"
        param = New BelsaVik.Database.SQLParam() _
        {New BelsaVik.Database.SQLParam(":budgetid", _budgetid, OracleDbType.Varchar2, 100)}
        Status = db.GetResult(strSQL, param)

        ' The dialog gets the source year, id and status, then the target year, id and status. On
        ' OK the grid is rebuilt.
        Dim f As New DlgCopyBudgetStruct2(Y, CInt(budgetid_int), Y_Status, txtYear.Text, _budgetid, Status)
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            LoadMain()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid after a structure copy, using the same top-level, non-deleted filter as
    ''' Load_BudgetDetail. Unlike that routine, it always shows the Thai unit name and orders rows
    ''' by unit level.
    ''' </summary>
    Private Sub LoadMain()
        Dim total As Double = 0
        Try

            strSQL = "select u.*,uc.*,b.*"
            strSQL &= " from lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
            strSQL &= " where u.unitid = uc.unitid"
            strSQL &= " and uc.budgetid=b.budgetid"
            strSQL &= " and uc.parentup=0"
            strSQL &= " and b.budgetid = :budgetid"
            strSQL &= " and uc.status<>2"
            strSQL &= " order by u.unitlevel"


            Dim dt As New DataTable
            Dim db As New BelsaVik.Database.DbExecute
            dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":budgetid", _budgetid, OracleDbType.Varchar2, 100))
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvMainBudget.Rows.Clear()
            Else
                dgvMainBudget.Rows.Clear()
                ' Copyflag comes from the joined budget columns of the first row. With no rows,
                ' the copy button keeps its current state.
                If dt.Rows(0)("copyflag").ToString = "1" Then
                    tsbCopyStruct.Enabled = False
                Else
                    tsbCopyStruct.Enabled = True
                End If
                For Each dr As DataRow In dt.Rows
                    dgvMainBudget.Rows.Add("", dr("unitnamethai").ToString, CDbl(dr("amount").ToString).ToString("#,##0.00"), dr("upid").ToString)
                    ' Relies on the implicit conversion of the amount text to Double, so a
                    ' non-numeric value raises the error shown below.
                    total += dr("amount").ToString
                Next
            End If
            ' Unlike Load_BudgetDetail, the total is shown with a caption, and it is still written
            ' as zero when the grid is empty.
            lblTotal.Text = "จำนวนเงินรวม : " & total.ToString("#,##0.00")
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
