' Runs a Windows form for viewing and editing one year's acquisition budget tree. The constructor
' and the year combo find the budget row, set _year, _status and _budgetid, decide whether the
' copy-structure button is usable, and fill trvBudget through AcqPolicy. Selecting a node loads
' its unit-policy row into the detail fields and into module-level state (_upid, _parentUP,
' _unitid, UserID, PatronId), and the context-menu, delete and save handlers later read that
' state. Each multi-statement write opens one Oracle transaction and reuses a single
' OracleCommand, clearing its parameters between statements. After a successful change the tree is
' reloaded with LoadBudgetStruct. Budget status "0" allows structural edits, while "1" and higher
' lock most of them.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Public Class FrmBudgetManagement
    Inherits _inheritForm

    Private Const FormID = 148

    ''' <summary>
    ''' Shared scratch buffer for SQL text. Every method assigns it before use, so its value between
    ''' calls carries no meaning. Nested calls such as CheckAmount overwrite it, which is why
    ''' callers rebuild it after each call.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' One AcqPolicy instance, shared for the form's lifetime. It loads the tree, node details,
    ''' sub-budgets, paths and borrowing data, and it builds the transaction and approver SQL that
    ''' runs on this form's commands.
    ''' </summary>
    Private objPolicy As New AcqPolicy

    ''' <summary>
    ''' The constructor arguments only seed these fields. Load_CurrentBudget overwrites _year,
    ''' _status and _budgetid with the values from the first matching LIB_ACQBUDGET row, and later
    ''' code reads those values back.
    ''' </summary>
    Private _year As String = ""
    Private _budgetid As String = ""
    Private _status As String = ""
    Private _unitid As String = ""
    ''' <summary>
    ''' Key of the selected node's LIB_ACQUNITPOLICY row. It is taken from the node Tag in
    ''' AfterSelect, and every menu action, dialog and save works on this row.
    ''' </summary>
    Private _upid As String = ""
    Private _approver As String = ""
    ''' <summary>
    ''' Holds the selected node's PARENTUP. The value "0" marks a top-level node: such a node shows
    ''' the budget-source panel and hides msDetail, and getParent uses this field's value when it
    ''' saves.
    ''' </summary>
    Private _parentUP As String = ""
    Private _level As Integer = 0
    ''' <summary>
    ''' Cached copyflag of the current budget. Only Check_Struct sets it, so msAddSubBudget relies
    ''' on the most recent Check_Struct call having run for the same _budgetid.
    ''' </summary>
    Private copyflag As String = ""
    ''' <summary>
    ''' Approver member id. It is loaded from the node row's userid and replaced by the approver
    ''' patron search. tsbSave refuses to save while it is empty, and getParent writes it to userid
    ''' and passes it to UpdateApprover.
    ''' </summary>
    Private UserID As String = ""

    Dim sumBorrow As Double = 0
    Private borrowFlag As Boolean = False
    Private del_amount As Double = 0

    ''' <summary>
    ''' Officer id of the person allowed to transact on the node. AfterSelect and btnSearchPatron2
    ''' set it, tsbSave requires it, and getParent writes it to the officerid column.
    ''' </summary>
    Private PatronId As String = ""

    ''' <summary>
    ''' Order matters here. Load_CurrentBudget runs first because it fills the _year, _status and
    ''' _budgetid that Check_Struct, Load_AllBudget and LoadBudgetStruct read. When year is empty,
    ''' the budget with STATUS=1 is chosen. _unitid is still "" at this first tree load.
    ''' </summary>
    Sub New(Optional ByVal year As String = "", Optional ByVal budgetid As String = "", Optional ByVal status As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SplitContainer1.Panel2Collapsed = True
        ' These values matter only when Load_CurrentBudget finds no row. In that case they remain
        ' as passed in.
        _year = year
        _budgetid = budgetid
        _status = status
        Load_CurrentBudget()
        Check_Struct(_budgetid)
        Load_AllBudget()
        ' Colours the legend tree before the budget tree is built, and both trees share the
        ' imgIcon list.
        objPolicy.Load_budgetColorSetting(trvNote, imgIcon)
        objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)

    End Sub

    ''' <summary>
    ''' Decides whether the previous year's structure can be copied. It counts every budget row:
    ''' with zero or one row it disables btnCopyStruct. With more rows it reads this budget's
    ''' copyflag, and it leaves the button enabled only when the flag is "0" and _status is "0".
    ''' Example: three years, flag "0" and status "1" first enable the button and then disable it,
    ''' while tsbControl stays visible. Status "2" or "3" also hides tsbControl. Errors show as
    ''' 01.148.1.1.
    ''' </summary>
    Private Sub Check_Struct(budgetid As Integer)
        Try
            Dim copy As New DataTable
            Dim db As New Database.DbExecute
            strSQL = "select year from lib_acqbudget"
            copy = db.GetRows(strSQL)

            If copy.Rows.Count = 1 Then
                btnCopyStruct.Enabled = False
            End If

            ' A later branch updates the copyflag field, so copyflag keeps its old value when the
            ' budget count is one or zero.
            If copy.Rows.Count > 1 Then
                btnCopyStruct.Enabled = True
                strSQL = "select copyflag from lib_acqbudget  where budgetid= :budgetid"
                Dim p(0) As Database.SQLParam
                p(0) = New Database.SQLParam(" : budgetid", CStr(budgetid), OracleDbType.Varchar2, 100)
                copyflag = db.GetResult(strSQL, p)

                'copyflag 0=ยังไม่ได้ทำ / 1 ได้ทำแล้ว
                If copyflag = "0" Then
                    btnCopyStruct.Enabled = True
                    tsbControl.Visible = True

                    If _status = "2" Then
                        tsbControl.Visible = False
                        btnCopyStruct.Enabled = False
                    End If

                    If _status = "3" Then
                        tsbControl.Visible = False
                        btnCopyStruct.Enabled = False
                    End If

                    If _status = "1" Then
                        btnCopyStruct.Enabled = False
                    End If

                Else
                    btnCopyStruct.Enabled = False
                End If
            Else
                btnCopyStruct.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    ''' <summary>
    ''' Finds the budget by _year, or finds the STATUS=1 budget when _year is empty. Only the first
    ''' row is used to set the year, status and id, the status label, and whether tsbAddSubBudget is
    ''' enabled (only in status "0"). When nothing matches, all state and the label stay unchanged.
    ''' Exceptions return Nothing without a message, and callers in this form ignore the returned
    ''' table.
    ''' </summary>
    Private Function Load_CurrentBudget() As DataTable

        Dim dt As New DataTable
        Dim db As New Database.DbExecute

        Try
            If _year <> "" Then
                strSQL = "SELECT * FROM LIB_ACQBUDGET WHERE YEAR= :pyear"
                Dim p(0) As Database.SQLParam
                p(0) = New Database.SQLParam(":pyear", _year, OracleDbType.Varchar2, 100)
                dt = db.GetRows(strSQL, p)
            Else

                strSQL = "SELECT * FROM LIB_ACQBUDGET WHERE STATUS=1"
                dt = db.GetRows(strSQL)

            End If

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                _year = dt.Rows(0)("year").ToString
                _status = dt.Rows(0)("status").ToString  '0=wait 1=used 2=close
                _budgetid = dt.Rows(0)("budgetid").ToString

                ' Only statuses "0" to "2" have a label text. Any other status leaves the previous
                ' label text in place.
                Select Case _status

                    Case "0"
                        lblBudgetStatus.Text = getMessage("สถานะงบประมาณ : รอจัดสรรงบประมาณ")

                    Case "1"
                        lblBudgetStatus.Text = getMessage("สถานะงบประมาณ : ใช้งาน")

                    Case "2"
                        lblBudgetStatus.Text = getMessage("สถานะงบประมาณ : ปิด")

                End Select

                If _status = "0" Then
                    tsbAddSubBudget.Enabled = True
                Else
                    tsbAddSubBudget.Enabled = False

                End If
            End If

        Catch ex As Exception
            Return Nothing
        End Try
        Return dt


    End Function

    ''' <summary>
    ''' Binds cmbYear to every budget year in ascending order, then selects _year so the combo
    ''' matches the budget Load_CurrentBudget resolved. An empty result leaves the combo's old
    ''' binding. Errors show as 01.148.3.1.
    ''' </summary>
    Private Sub Load_AllBudget()
        Try
            Dim db As New Database.DbExecute
            Dim dt As New DataTable
            strSQL = "select year from lib_acqbudget order by year"
            dt = db.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Else
                cmbYear.DataSource = dt
                cmbYear.DisplayMember = dt.Columns("year").ToString
                cmbYear.ValueMember = dt.Columns("year").ToString
                cmbYear.SelectedValue = _year

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fills dgvBudgetSource with the funding sources recorded in LIB_ACQTRANSACTION for the
    ''' current _budgetid, joined to their names. A nonzero upid limits the rows to that node's
    ''' transactions, and 0 lists the whole budget. The grid is cleared first so repeated calls do
    ''' not stack rows. A failure returns Nothing and can leave the grid empty.
    ''' </summary>
    Private Function Load_budgetSource(Optional upid As Integer = 0) As DataTable

        Dim dt As New DataTable
        Try
            Dim db As New Database.DbExecute
            Dim p As New List(Of Database.SQLParam)
            strSQL = "select b.bgsourcename,t.bgsourceid,t.realamount from lib_acqbudgetsource b,lib_acqtransaction t "
            strSQL &= " where t.budgetid= :budgetid"
            p.Add(New Database.SQLParam(":budgetid", _budgetid, OracleDbType.Varchar2, 100))
            strSQL &= " and t.bgsourceid=b.bgsourceid"

            ' Callers pass the String _upid, so this parameter depends on implicit conversion to
            ' Integer.
            If upid <> 0 Then
                strSQL &= " and t.upid= :upid"
                p.Add(New Database.SQLParam(":upid", CStr(upid), OracleDbType.Varchar2, 100))
            End If

            Dim sourceRows() As String
            dt = db.GetRows(strSQL, p.ToArray)

            dgvBudgetSource.Rows.Clear()
            For i = 0 To dt.Rows.Count - 1
                ' Each grid row holds a 1-based row number, the source id, the source name and the
                ' realamount formatted with thousands separators. For example, 1500 becomes
                ' "1,500.00".
                Dim dataSource(3) As String
                dataSource(0) = (i + 1).ToString
                dataSource(1) = dt.Rows(i)("BGSOURCEID").ToString
                dataSource(2) = dt.Rows(i)("BGSOURCENAME").ToString
                dataSource(3) = CDbl(dt.Rows(i)("realamount").ToString).ToString("#,##0.00")
                sourceRows = dataSource
                dgvBudgetSource.Rows.Add(sourceRows)
            Next

        Catch ex As Exception
            Return Nothing
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Finds the previous budget only as _budgetid minus 1. For example, current id 7 copies from
    ''' budget 6. It reads that budget's year and status and passes both budgets to
    ''' DlgCopyBudgetStruct. It expects that row to exist, because Rows(0) is read without a count
    ''' check. On OK it recalculates the copy state and reloads the tree.
    ''' </summary>
    Private Sub ShowCopyStruct()

        Dim budgetid_ As Integer = CInt(_budgetid) - 1
        Dim yearCopy As String = ""
        Dim statusCopy As String = ""
        Dim copyData As New DataTable
        Dim db As New Database.DbExecute

        strSQL = "select year,status from lib_acqbudget where budgetid= :budgetid"
        Dim p(0) As Database.SQLParam
        p(0) = New Database.SQLParam(":budgetid", CStr(budgetid_), OracleDbType.Varchar2, 100)

        copyData = db.GetRows(strSQL, p)

        yearCopy = copyData.Rows(0)("year").ToString
        statusCopy = copyData.Rows(0)("status").ToString

        ' The dialog receives the source budget first (year, id, status) and then the target
        ' budget.
        Dim dlg As New DlgCopyBudgetStruct(yearCopy, budgetid_, statusCopy, _year, _budgetid, _status)
        If dlg.ShowDialog = DialogResult.OK Then
            'then show new budget struct

            Check_Struct(_budgetid + 1)
            objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
        End If

    End Sub

    ''' <summary>
    ''' Reads one row's AMOUNT through the caller's command, so the read is part of the caller's
    ''' open transaction. Parameters are cleared before and after so the caller's next statement
    ''' starts clean. A missing row or any error returns 0, so callers cannot tell "no row" apart
    ''' from a zero amount.
    ''' </summary>
    Private Function CheckAmount(upid As String, ByRef comm As OracleCommand) As Double
        Try
            Dim amount As Double = 0
            Dim reader As OracleDataReader

            strSQL = "SELECT AMOUNT FROM LIB_ACQUNITPOLICY WHERE UPID= :upid"
            comm.CommandText = strSQL
            comm.Parameters.Clear()
            comm.Parameters.Add(":upid", upid)
            reader = comm.ExecuteReader

            If reader.HasRows Then
                reader.Read()
                amount = CDbl(reader("amount").ToString)
            End If
            reader.Close()
            comm.Parameters.Clear()
            Return amount
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' A right click only opens the context menu and does not change the selected node. Menu
    ''' actions therefore apply to the node last chosen through AfterSelect.
    ''' </summary>
    Private Sub trvBudget_MouseDown(sender As Object, e As MouseEventArgs) Handles trvBudget.MouseDown
        If e.Button = MouseButtons.Right Then
            msBudget.Show(trvBudget, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same order as the constructor. The budget is resolved for the chosen year, then
    ''' the copy button state, then the tree. The detail panel keeps the old node's values until
    ''' another node is selected.
    ''' </summary>
    Private Sub cmbYear_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbYear.SelectionChangeCommitted
        _year = cmbYear.SelectedValue.ToString
        Load_CurrentBudget()
        Check_Struct(_budgetid)
        objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)

    End Sub

    ''' <summary>
    ''' Toggles the lower split panel. Image index 1 marks the collapsed state and 0 the expanded
    ''' state. Any exception is ignored, which can leave the wait cursor showing.
    ''' </summary>
    Private Sub lblSplit_Click(sender As Object, e As EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            If SplitContainer1.Panel2Collapsed = False Then
                SplitContainer1.Panel2Collapsed = True
                lblSplit.ImageIndex = 1
            Else
                SplitContainer1.Panel2Collapsed = False
                lblSplit.ImageIndex = 0
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the clicked node into the form. The node Tag is the upid of its unit-policy row.
    ''' Detail rows are copied into text boxes and form state, and if several rows come back, the
    ''' last one wins. It then fills the sub-budget grid and total, builds the path label, and
    ''' enables menu items by status and node icon. Exceptions are swallowed, so a failure part-way
    ''' leaves a partly refreshed panel.
    ''' </summary>
    Private Sub trvBudget_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvBudget.AfterSelect
        Try

            Dim dt_detail As New DataTable
            Dim amount_total As Double = 0
            Dim lend As String = ""
            Dim transfer As String = ""
            Dim borrow As String = ""
            Dim transferIn As String = ""

            _upid = e.Node.Tag
            dt_detail = objPolicy.GetBudgetDetail(False, "UPID", _upid)

            If dt_detail Is Nothing OrElse dt_detail.Rows.Count = 0 Then
            Else

                For Each rowD As DataRow In dt_detail.Rows
                    txtYear.Text = rowD("year").ToString
                    txtNameTH.Text = rowD("unitnamethai").ToString
                    txtNameENG.Text = rowD("unitnameeng").ToString
                    txtCode.Text = rowD("unitcode").ToString
                    ' Amounts go through CDbl and are shown with two decimals and separators.
                    ' getParent later strips the commas from txtAmount, txtBalance and
                    ' txtBalanceTemp before using them.
                    txtAmount.Text = CDbl(rowD("amount").ToString).ToString("#,##0.00")
                    txtBalance.Text = CDbl(rowD("balance").ToString).ToString("#,##0.00")
                    txtBalanceTemp.Text = CDbl(rowD("balancetemp").ToString).ToString("#,##0.00")
                    txtApprover.Text = objPolicy.GetUserNameByMemberid(rowD("userid").ToString)
                    txtPatron.Text = objPolicy.GetUserNameByOfficerid(rowD("officerid").ToString)

                    PatronId = rowD("officerid").ToString
                    ' _approver and UserID start equal. Only the approver patron search changes
                    ' them together, and _approver is the value passed to FrmAddBudget.
                    _approver = rowD("userid").ToString
                    UserID = rowD("userid").ToString

                    dtpStart.Value = Dates.DateTime.Format(rowD("startdate").ToString, "/")
                    dtpEnd.Value = Dates.DateTime.Format(rowD("enddate").ToString, "/")

                    dtpLastuse.Value = Dates.DateTime.Format(rowD("LASTUSEDATE").ToString, "/")

                    _parentUP = rowD("parentup").ToString
                    _unitid = rowD("unitid").ToString
                    _level = CInt(rowD("unitlevel").ToString)

                    lend = rowD("LENDMONEY").ToString
                    transfer = rowD("TRANSFERMONEY").ToString
                    borrow = rowD("RECBORRMONEY").ToString
                    transferIn = rowD("RECTRANSFMONEY").ToString
                    _upid = rowD("upid").ToString

                    ' Status "0" or "1" shows both the source group box and the tsp toolbar for
                    ' top-level nodes. Any other status still shows the sources of top-level nodes
                    ' but keeps tsp hidden. Child nodes hide both in every status.
                    If _status = "1" OrElse _status = "0" Then

                        'disable budgetsource tool
                        If _parentUP <> "0" Then
                            grbBudgetSource.Visible = False
                            tsp.Visible = False
                        End If

                        'enable budgetsource tool
                        If _parentUP = "0" Then
                            tsp.Visible = True
                            grbBudgetSource.Visible = True
                            Load_budgetSource(_upid)
                        End If

                    Else

                        If _parentUP <> "0" Then
                            grbBudgetSource.Visible = False
                            tsp.Visible = False
                        End If

                        If _parentUP = "0" Then
                            tsp.Visible = False
                            grbBudgetSource.Visible = True
                            Load_budgetSource(_upid)
                        End If

                    End If


                    Dim dtSub As New DataTable
                    ' Lists the node's direct sub-budgets for its year. lblMoney shows the total
                    ' of their amount column. For example, children of 1,000 and 2,500 give
                    ' "3,500.00".
                    dtSub = objPolicy.QuerySubBudget(rowD("year").ToString, e.Node.Tag)
                    dgvSubbudget.DataSource = dtSub
                    For i = 0 To dtSub.Rows.Count - 1

                        amount_total += CDbl(dtSub.Rows(i)("amount").ToString).ToString("#,##0.00")
                    Next

                Next

                lblMoney.Text = CDbl(amount_total).ToString("#,##0.00")
            End If

            ' Builds a breadcrumb from the rows QueryBudgetPath returns. It uses English unit
            ' names when SysCulture is "en" and Thai names otherwise, and joins them with " > "
            ' without a trailing separator.
            Dim dt_path As New DataTable
            dt_path = objPolicy.QueryBudgetPath(e.Node.Tag)
            lblPath.Text = ""

            For i = 0 To dt_path.Rows.Count - 1
                If LocalSettings.Default.SysCulture.ToString = "en" Then
                    lblPath.Text = lblPath.Text & dt_path.Rows(i)("unitnameeng").ToString
                Else
                    lblPath.Text = lblPath.Text & dt_path.Rows(i)("unitnamethai").ToString
                End If


                If i <> dt_path.Rows.Count - 1 Then
                    lblPath.Text += " > "
                End If

            Next

            ' Only status "0" enables adding and deleting. msDetail is disabled for top-level
            ' nodes. Other statuses disable adding and detail but leave msDelBudget as it was,
            ' until the status "1" check below disables it.
            If _status = "0" Then

                msBudget.Items("msAddSubBudget").Enabled = True
                msBudget.Items("msDelBudget").Enabled = True

                If _parentUP = "0" Then
                    msBudget.Items("msDetail").Enabled = False
                Else
                    msBudget.Items("msDetail").Enabled = True
                End If

            Else
                msBudget.Items("msAddSubBudget").Enabled = False
                msBudget.Items("msDetail").Enabled = False
            End If

            'Borrow / Transfer 
            If trvBudget.SelectedNode.SelectedImageIndex = 3 Then
                msBudget.Items("msBorrowing").Enabled = True
                msBudget.Items("msPayBorrowing").Enabled = False
            ElseIf trvBudget.SelectedNode.SelectedImageIndex = 5 Then
                msBudget.Items("msBorrowing").Enabled = False
                msBudget.Items("msPayBorrowing").Enabled = True
            Else
                msBudget.Items("msBorrowing").Enabled = False
                msBudget.Items("msPayBorrowing").Enabled = False
            End If

            ' approved budget
            If _status = "1" Then
                msBudget.Items("msPayBorrowing").Enabled = False
                msBudget.Items("msDelBudget").Enabled = False
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keeps column 0 as a 1-based row counter. It writes only when the shown value differs, so a
    ''' row that is already numbered is not rewritten on every repaint.
    ''' </summary>
    Private Sub dgvSubbudget_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvSubbudget.RowPrePaint
        If CStr(dgvSubbudget.Rows.Item(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgvSubbudget.Rows.Item(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub msDetail_Click(sender As Object, e As EventArgs) Handles msDetail.Click

        ' The dialog receives the node and budget context. The tree is rebuilt only when the
        ' dialog returns OK.
        Dim dlg As New DlgBudgetDetail(_upid, _year, _status, _budgetid)
        If dlg.ShowDialog = DialogResult.OK Then
            objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
        End If
    End Sub

    ''' <summary>
    ''' Decides whether a sub-budget may be added directly or whether the previous year's structure
    ''' must be copied first. It checks the borrowing records of budget id minus 1, passing an empty
    ''' unit id. Without borrowings and with copying still pending, it offers to copy. With
    ''' borrowings and copying pending, it refuses. Otherwise it opens FrmAddBudget. With borrowings
    ''' and only one budget year, nothing happens.
    ''' </summary>
    Private Sub msAddSubBudget_Click(sender As Object, e As EventArgs) Handles msAddSubBudget.Click
        strSQL = "SELECT YEAR FROM LIB_ACQBUDGET"

        Dim chkStruct As New DataTable
        Dim db As New Database.DbExecute
        chkStruct = db.GetRows(strSQL)

        Dim bData As New DataTable
        Dim budgetid_ As Integer = CInt(_budgetid) - 1
        bData = objPolicy.BorrowingDetail(CInt(budgetid_), "")

        ' This branch runs when there are no borrowing rows. More than one budget year means a
        ' previous structure exists that could be copied.
        If bData Is Nothing OrElse bData.Rows.Count = 0 Then  '-------- can add budget -----------------------------

            If chkStruct.Rows.Count > 1 Then   '-------- if has year budget more than 1 -----------------------------

                '---------check copy struct----- else add budget-----------
                If copyflag = "0" Then
                    ' Answering Yes runs the copy instead of adding. Answering No adds a
                    ' sub-budget without copying.
                    If MessageBox.Show(getMessage("ยังไม่ได้ใช้โครงสร้างงบประมาณปีก่อนหน้า vbCrLf ต้องการใช้โครงสร้างงบประมาณปีก่อนหน้าหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                        ShowCopyStruct()
                    Else
                        Dim dlg As New FrmAddBudget(_budgetid, _approver, _unitid, _level, _upid)
                        If dlg.ShowDialog = DialogResult.OK Then
                            Check_Struct(_budgetid)
                            objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
                        End If
                    End If

                Else
                    Dim dlg As New FrmAddBudget(_budgetid, _approver, _unitid, _level, _upid)
                    If dlg.ShowDialog = DialogResult.OK Then
                        Check_Struct(_budgetid)
                        objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
                    End If
                End If

            Else  '------------------------ no year budget less than 1 -----------------------------

                Dim dlg As New FrmAddBudget(_budgetid, _approver, _unitid, _level, _upid)
                If dlg.ShowDialog = DialogResult.OK Then
                    Check_Struct(_budgetid)
                    objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)

                End If

            End If

        Else  '-------- cant add budget -----------------------------
            ' Borrowings exist, so a sub-budget is added only after the structure has been copied
            ' (copyflag not "0"). With a single budget year, this inner If has no Else and the
            ' click does nothing.
            If chkStruct.Rows.Count > 1 Then  '---------can add from past budget struct -----------
                If copyflag = "0" Then
                    MessageBox.Show(getMessage("มีการยืมคืนในปีงบประมาณก่อนหน้า vbCrLf กรุณาใช้โครงสร้างงบประมาณปีก่อนหน้า โดยกดปุ่ม ""ใช้โครงสร้างปีงบประมาณก่อนหน้า"""), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Dim dlg As New FrmAddBudget(_budgetid, _approver, _unitid, _level, _upid)
                    If dlg.ShowDialog = DialogResult.OK Then
                        Check_Struct(_budgetid)
                        objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)

                    End If
                End If
            End If
        End If

    End Sub

    Private Function Del_Budget() As Boolean
        Try
            Dim dtNow As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
            Dim serverTime As String = objPolicy.GetServerTime()
            Dim dt As New DataTable
            Dim dt_parent As New DataTable
            Dim dtBorrow As New DataTable
            Dim budgetid_ As Integer = CInt(_budgetid) - 1

            Dim db As New Database.DbExecute
            'check this unit is has child co need delete
            If _status = "0" Then
                If db.OpenConn() Then

                    Dim comm As OracleCommand = db.Conn.CreateCommand
                    Dim trans As OracleTransaction = db.Conn.BeginTransaction
                    comm.Transaction = trans

                    Dim reader As OracleDataReader
                    Dim upid2 As String = ""
                    Dim parentunit As String = ""

                    strSQL = "Select u.parentunit ,p.AMOUNT From lib_acqunit u,LIB_ACQUNITPOLICY p where u.unitid=p.unitid And p.upid= :upid"

                    comm.CommandText = strSQL
                    comm.Parameters.Add(":upid", _upid)
                    reader = comm.ExecuteReader

                    ' In this block upid2 holds the row's AMOUNT text, not an upid, and parentunit
                    ' holds the unit's parent unit id.
                    If reader.HasRows Then
                        reader.Read()
                        upid2 = reader("AMOUNT").ToString
                        parentunit = reader("parentunit").ToString

                    End If

                    reader.Close()
                    comm.Parameters.Clear()

                    ' Both conditions must hold to refuse: the unit has a parent unit, and it
                    ' already carries an amount.
                    If CInt(parentunit) <> 0 Then
                        If upid2 <> 0 Then 'มีการจัดการไปหมดแล้วแก้ไข

                            MessageBox.Show(getMessage("ไม่สามารถแก้ไขงบประมาณได้ กรุณาติดต่อผู้ดูแลระบบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return False

                        End If
                    End If

                End If
            End If

            ' Looks at the previous budget (id minus 1) for this unit only. Any returned row stops
            ' the delete with a warning.
            dtBorrow = objPolicy.BorrowingDetail(budgetid_, _unitid)

            If dtBorrow Is Nothing OrElse dtBorrow.Rows.Count = 0 Then

            Else
                MessageBox.Show(getMessage("มีการยืมงบประมาณในปีงบประมาณก่อนหน้า vbCrLf ไม่สามารถลบงบประมาณนี้ได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If db.OpenConn() Then

                Dim comm As OracleCommand = db.Conn.CreateCommand
                Dim trans As OracleTransaction = db.Conn.BeginTransaction
                comm.Transaction = trans

                Dim reader As OracleDataReader
                Dim upid2 As String = ""

                ' From here upid2 holds the node's PARENTUP, which is where the deleted amounts go
                ' back to.
                strSQL = "SELECT PARENTUP FROM LIB_ACQUNITPOLICY WHERE UPID= :upid"

                comm.CommandText = strSQL
                comm.Parameters.Add(":upid", _upid)
                reader = comm.ExecuteReader

                If reader.HasRows Then
                    reader.Read()
                    upid2 = reader("parentup").ToString

                End If

                reader.Close()
                comm.Parameters.Clear()

                ' The node's own AMOUNT is stored in the field del_amount. A nonzero value selects
                ' the branch that moves money back to the parent, and zero only changes statuses.
                del_amount = CheckAmount(_upid, comm)

                If del_amount <> 0 Then

                    '---set parentup status=2 delete
                    strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                    strSQL &= " STATUS=2"
                    strSQL &= " WHERE UPID = :upid"
                    comm.CommandText = strSQL
                    comm.Parameters.Add(":upid", _upid)
                    comm.ExecuteNonQuery()
                    comm.Parameters.Clear()

                    '-- transaction
                    strSQL = objPolicy.INSERT_TRANSACTION("", _upid, _unitid, _budgetid, del_amount, "25", "", "", "", comm)
                    ' INSERT_TRANSACTION is handed comm and returns SQL text, which is then run on
                    ' the same command. Here it logs del_amount for the node under code "25".
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                    '-----ตัด budget child(ที่ยังไม่ใช้) ให้เท่ากับ parent
                    Dim amount2 As Double = 0
                    strSQL = "SELECT UC.UPID,UC.AMOUNT,UC.UNITID"
                    strSQL &= " FROM LIB_ACQUNITPOLICY UC,LIB_ACQUNIT U,LIB_ACQBUDGET B "
                    strSQL &= " WHERE U.UNITID=UC.UNITID AND UC.BUDGETID=B.BUDGETID "
                    strSQL &= " AND UC.PARENTUP= :parentup "
                    strSQL &= " AND B.YEAR= :pyear "
                    strSQL &= " ORDER BY U.UNITLEVEL,U.UNITID" '--1=(ID CHILD) 2=(TRANSFER LINE CHILD)2 3=(CHILD OF CHILD)

                    ' Reads the node's children in the current _year on the same connection,
                    ' through a separate adapter rather than through comm. The rows are ordered by
                    ' unit level and unit id.
                    Dim da As New OracleDataAdapter(strSQL, db.Conn)
                    da.SelectCommand.Parameters.Add(":parentup", _upid)
                    da.SelectCommand.Parameters.Add(":pyear", _year)
                    da.Fill(dt)

                    If dt.Rows.Count = 0 Or dt Is Nothing Then

                    Else
                        For Each dr As DataRow In dt.Rows
                            ' amount2 accumulates child amounts, so each child's logged amount is
                            ' del_amount plus the running total. For example, a node of 1,000 with
                            ' children of 300 and 200 logs 1,300 and then 1,500.
                            amount2 += CDbl(dr("amount").ToString)
                            '---set parentup status=2 delete
                            strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                            strSQL &= " STATUS=2"
                            strSQL &= " WHERE UPID = :upid"
                            strSQL &= " AND PARENTUP= :parentup"
                            comm.CommandText = strSQL
                            comm.Parameters.Add(":upid", dr("UPID").ToString)
                            comm.Parameters.Add(":parentup", _upid)
                            comm.ExecuteNonQuery()
                            comm.Parameters.Clear()

                            '-- transaction
                            strSQL = objPolicy.INSERT_TRANSACTION("", dr("upid").ToString, dr("unitid").ToString, _budgetid, del_amount + amount2, "25", "", "", "", comm)
                            comm.CommandText = strSQL
                            comm.ExecuteNonQuery()

                        Next

                    End If
                    '----------------------------------------------------------

                    '----ย้ายยอดกลับหาพ่อ
                    Dim parentamount As Double = 0
                    ' Reads the parent's AMOUNT after the children have been marked. BALANCE,
                    ' BALANCETEMP and UNITID are fetched next. When the parent row is missing,
                    ' those stay 0 and "".
                    parentamount = CheckAmount(upid2, comm)    '--parent amount
                    Dim balance As Double = 0
                    Dim balancetemp As Double = 0
                    Dim parentunitid As String = ""
                    Dim unitcode2 As String = ""

                    strSQL = "SELECT BALANCE,BALANCETEMP,UNITID FROM LIB_ACQUNITPOLICY WHERE UPID= :upid"

                    Dim da2 = New OracleDataAdapter(strSQL, db.Conn)
                    da2.SelectCommand.Parameters.Add(":upid", upid2)
                    da2.Fill(dt_parent)

                    If dt_parent.Rows.Count = 0 Or dt_parent Is Nothing Then

                    Else

                        balance = CDbl(dt_parent.Rows(0)("balance").ToString)
                        balancetemp = CDbl(dt_parent.Rows(0)("balancetemp").ToString)
                        parentunitid = dt_parent.Rows(0)("unitid").ToString

                    End If

                    strSQL = "UPDATE LIB_ACQUNITPOLICY SET"

                    strSQL &= " AMOUNT = :amount"

                    strSQL &= " ,BALANCE = :balance"

                    strSQL &= " ,BALANCETEMP= :balancetemp"

                    strSQL &= " WHERE upid= :upid "

                    comm.CommandText = strSQL
                    ' Adds the node amount plus all child amounts to each of the three parent
                    ' columns. For example, a parent with 10,000 amount and 4,000 balance, with
                    ' 1,500 coming back, becomes 11,500 and 5,500.
                    comm.Parameters.Add(":amount", parentamount + (del_amount + amount2))
                    comm.Parameters.Add(":balance", balance + (del_amount + amount2))
                    comm.Parameters.Add(":balancetemp", balancetemp + (del_amount + amount2))
                    comm.Parameters.Add(":upid", upid2)
                    comm.ExecuteNonQuery()
                    comm.Parameters.Clear()

                    '-- transaction
                    strSQL = objPolicy.INSERT_TRANSACTION("", upid2, parentunitid, _budgetid, del_amount + amount2, "26", "", unitcode2, "", comm)
                    ' Logs the amount returned to the parent under code "26". unitcode2 is still
                    ' "" in this method.
                    comm.CommandText = strSQL
                    comm.ExecuteNonQuery()

                Else  '-- case budget amount = 0

                    'set parentup status=2 delete
                    'sum balance of next year 
                    Dim totalbalance As Double = 0
                    '-----ตัด budget child(ที่ยังไม่ใช้) ให้เท่ากับ parent
                    strSQL = "SELECT UC.UPID,UC.AMOUNT,UC.UNITID"
                    strSQL &= " FROM LIB_ACQUNITPOLICY UC,LIB_ACQUNIT U,LIB_ACQBUDGET B "
                    strSQL &= " WHERE U.UNITID=UC.UNITID AND UC.BUDGETID=B.BUDGETID "
                    strSQL &= " AND UC.PARENTUP= :parentup "
                    strSQL &= " AND B.YEAR= :pyear "
                    strSQL &= " ORDER BY U.UNITLEVEL,U.UNITID" '--1=(ID CHILD) 2=(TRANSFER LINE CHILD)2 3=(CHILD OF CHILD)

                    ' Zero-amount branch. It reads the same-year children exactly as in the branch
                    ' above, but it only changes statuses and moves no money.
                    Dim da As New OracleDataAdapter(strSQL, db.Conn)
                    da.SelectCommand.Parameters.Add(":parentup", _upid)
                    da.SelectCommand.Parameters.Add(":pyear", _year)
                    da.Fill(dt)

                    ' Without children, the node row itself is marked STATUS=2. With children,
                    ' only rows whose PARENTUP is this node are marked.
                    If dt.Rows.Count = 0 Or dt Is Nothing Then
                        '-- current Budget
                        strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                        strSQL &= " STATUS=2"
                        strSQL &= " WHERE UPID = :upid"
                        comm.CommandText = strSQL
                        comm.Parameters.Add(":upid", _upid)
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()
                    Else
                        For Each dr As DataRow In dt.Rows

                            '-- current Budget
                            strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                            strSQL &= " STATUS=2"
                            strSQL &= " WHERE UPID = :upid"
                            strSQL &= " AND PARENTUP= :parentup"
                            comm.CommandText = strSQL
                            comm.Parameters.Add(":upid", dr("UPID").ToString)
                            comm.Parameters.Add(":parentup", _upid)
                            comm.ExecuteNonQuery()
                            comm.Parameters.Clear()
                        Next
                    End If
                End If
                ' A single commit covers every write made through comm since this transaction
                ' began.
                trans.Commit()
                db.CloseConn()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Asks for confirmation using the node's Thai name, and rebuilds the tree only when Del_Budget
    ''' reports success.
    ''' </summary>
    Private Sub msDelBudget_Click(sender As Object, e As EventArgs) Handles msDelBudget.Click
        If MessageBox.Show(getMessage("ยืนยันการลบงบประมาณ " & txtNameTH.Text & " หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If Del_Budget() Then
                objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
            End If
        End If
    End Sub

    ''' <summary>
    ''' In status "0" it looks up the previous budget's borrowings for the selected unit. When there
    ''' are several rows, the last row's payflag decides: 0 opens DlgClearBorrowing, and any other
    ''' value opens DlgBorrowDetail. No rows means nothing opens. In other statuses only the detail
    ''' dialog is offered.
    ''' </summary>
    Private Sub msBorrowing_Click(sender As Object, e As EventArgs) Handles msBorrowing.Click

        If _status = "0" Then

            Dim borrowData As New DataTable
            ' This local variable shadows the borrowFlag field, so the field that tsbSave checks
            ' is unaffected here.
            Dim borrowFlag As Integer = 0

            Dim budgetid_ As Integer = CInt(_budgetid - 1)

            borrowData = objPolicy.BorrowingDetail(budgetid_, _unitid)

            If borrowData Is Nothing OrElse borrowData.Rows.Count = 0 Then

            Else

                For Each dr As DataRow In borrowData.Rows
                    borrowFlag = CInt(dr("payflag").ToString)
                Next

                If borrowFlag = 0 Then   'no pay

                    Dim dlgClear As New DlgClearBorrowing(_budgetid, _unitid, _upid)
                    If dlgClear.ShowDialog = DialogResult.OK Then
                        objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
                    End If
                Else
                    Dim dlgDetail As New DlgBorrowDetail(_upid)
                    If dlgDetail.ShowDialog = DialogResult.OK Then
                        objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
                    End If
                End If

            End If

        Else

            Dim dlgDetail As New DlgBorrowDetail(_upid)
            If dlgDetail.ShowDialog = DialogResult.OK Then
                objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
            End If

        End If

    End Sub

    Private Sub msPayBorrowing_Click(sender As Object, e As EventArgs) Handles msPayBorrowing.Click
        ' Opens the repayment dialog for the selected node in the current budget, and rebuilds the
        ' tree on OK.
        Dim dlg As New DlgPayBorrowDetail(_upid, _budgetid)
        If dlg.ShowDialog = DialogResult.OK Then
            objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)

        End If

    End Sub

    ''' <summary>
    ''' Loads Patron.exe from the application's Patron subfolder, looks up the type named after the
    ''' assembly plus ".FrmPTSearch", and uses it only when it implements ItfPatronSearch. An
    ''' approver chosen with OK replaces both UserID and _approver. The approver text box is
    ''' refreshed even on cancel or when the plug-in is missing.
    ''' </summary>
    Private Sub btnSearchPatron_Click(sender As Object, e As EventArgs) Handles btnSearchPatron.Click

        Dim sch As ItfPatronSearch
        Dim sType As Type
        Dim asm As System.Reflection.Assembly
        Dim isIt As Boolean

        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then

            asm = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            ' Assembly.GetType returns Nothing for an unknown name, and IsAssignableFrom(Nothing)
            ' is False. A missing type therefore skips the dialog with no message.
            sType = asm.GetType(asm.GetName.Name & ".FrmPTSearch")
            isIt = GetType(ItfPatronSearch).IsAssignableFrom(sType)

            If isIt Then


                'Type is found by type name
                'Deriving an instance by CreateInstance 
                sch = CType(Activator.CreateInstance(sType), ItfPatronSearch)
                Dim frm As Form

                frm = sch.getForm
                sch.sSearchType = 2 '0=ค้น barcode 1ค้น patroninfo   2 คนอนุมัติ

                If frm.ShowDialog = DialogResult.OK Then
                    UserID = sch.sMemberID
                    _approver = sch.sMemberID '_approver เอาไปใช้ตอนcopy budget
                End If

            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        txtApprover.Text = objPolicy.GetUserNameByMemberid(UserID)



    End Sub

    ''' <summary>
    ''' Unlocks the Thai and English names, the code, the three dates and both patron buttons, and
    ''' enables Save. It does not change txtAmount or txtBalance. Top-level nodes also get the
    ''' source group box reloaded.
    ''' </summary>
    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        txtNameTH.BackColor = SystemColors.Window
        txtNameTH.Enabled = True
        txtNameENG.BackColor = SystemColors.Window
        txtNameENG.Enabled = True
        txtCode.BackColor = SystemColors.Window
        txtCode.Enabled = True

        tsbSave.Enabled = True

        txtNameTH.BorderStyle = BorderStyle.Fixed3D
        txtNameENG.BorderStyle = BorderStyle.Fixed3D
        txtCode.BorderStyle = BorderStyle.Fixed3D

        txtNameTH.ReadOnly = False
        txtNameENG.ReadOnly = False
        txtCode.ReadOnly = False

        '------------------------date----------------------------
        dtpStart.Enabled = True
        dtpEnd.Enabled = True
        dtpLastuse.Enabled = True

        btnSearchPatron.Enabled = True
        btnSearchPatron2.Enabled = True

        'show budgetsource box
        If _parentUP = "0" Then
            grbBudgetSource.Visible = True
            Load_budgetSource(_upid)
        End If

    End Sub

    ''' <summary>
    ''' Returns the detail boxes to their read-only look (FixedSingle border, Control back colour)
    ''' and disables ckbTransfer and the dates. tsbCancel and a successful save call it.
    ''' </summary>
    Private Sub ClearTextBox()
        Dim bdg As Double = 0

        txtNameTH.ReadOnly = True
        txtNameENG.ReadOnly = True
        txtCode.ReadOnly = True
        txtAmount.ReadOnly = True
        txtBalance.ReadOnly = True

        txtNameTH.BorderStyle = BorderStyle.FixedSingle
        txtNameENG.BorderStyle = BorderStyle.FixedSingle
        txtCode.BorderStyle = BorderStyle.FixedSingle
        txtAmount.BorderStyle = BorderStyle.FixedSingle
        txtBalance.BorderStyle = BorderStyle.FixedSingle

        txtNameTH.BackColor = SystemColors.Control
        txtNameENG.BackColor = SystemColors.Control
        txtCode.BackColor = SystemColors.Control
        txtAmount.BackColor = SystemColors.Control
        txtBalance.BackColor = SystemColors.Control

        ckbTransfer.Enabled = False

        dtpStart.Enabled = False
        dtpEnd.Enabled = False
        dtpLastuse.Enabled = False

    End Sub

    ''' <summary>
    ''' Undoes tsbEdit without reloading any data, so edited text stays in the boxes until another
    ''' node is selected. The source box is hidden even for top-level nodes.
    ''' </summary>
    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        ClearTextBox()
        tsbSave.Enabled = False
        tsbEdit.Enabled = True
        btnSearchPatron.Enabled = False
        btnSearchPatron2.Enabled = False
        grbBudgetSource.Visible = False
    End Sub

    Private Sub btnCopyStruct_Click(sender As Object, e As EventArgs) Handles btnCopyStruct.Click
        ShowCopyStruct()
    End Sub


    ''' <summary>
    ''' Reads the node's year and PARENTUP, then hands the parent id to getParent, which does the
    ''' save. It returns False only when an exception occurs, for example when Rows(0) is read from
    ''' an empty result. getParent's return value is not checked.
    ''' </summary>
    Private Function UpdateUnitpolicy(pupid As String) As Boolean
        Try
            Dim sqlDB As New Database.DbExecute
            Dim dt_detail As New DataTable

            strSQL = "SELECT U.UNITNAMETHAI,UC.UPID,UC.PARENTUP,B.YEAR,UC.AMOUNT,UC.BALANCE,UC.BALANCETEMP,U.UNITLEVEL FROM LIB_ACQUNITPOLICY UC,LIB_ACQUNIT U ,LIB_ACQBUDGET B WHERE U.UNITID=UC.UNITID AND UC.BUDGETID=B.BUDGETID AND UC.UPID = :upid ORDER BY UC.UPID"
            Dim p(0) As Database.SQLParam
            p(0) = New Database.SQLParam(":upid", pupid, OracleDbType.Varchar2, 100)
            dt_detail = sqlDB.GetRows(strSQL, p)

            Dim upid As String = ""
            Dim parentup As String = ""
            Dim year_ As String = dt_detail.Rows(0)("year").ToString
            upid = dt_detail.Rows(0)("upid").ToString
            parentup = dt_detail.Rows(0)("parentup").ToString
            getParent(parentup, year_)

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Saves the edited node in one transaction. It updates the approver through UpdateApprover,
    ''' the budget dates, the unit names and code, the userid and officerid, and adds a history row.
    ''' If the parent row is found, it then rebalances money between parent and node, treating
    ''' txtAmount as the node's new amount. When the parent lookup returns nothing, only the detail
    ''' updates are committed.
    ''' </summary>
    Private Function getParent(parent As String, year As String) As Integer

        Dim unitnameth As String = txtNameTH.Text
        Dim unitnameeng As String = txtNameENG.Text
        Dim unitcode As String = txtCode.Text
        Dim parentup As Integer = _parentUP
        Dim startdate As String = dtpStart.Value.ToString("yyyyMMdd")
        Dim enddate As String = dtpEnd.Value.ToString("yyyyMMdd")
        Dim lastuse As String = dtpLastuse.Value.ToString("yyyyMMdd")
        ' The commas added by display formatting are stripped, so "1,500.00" becomes "1500.00"
        ' before any conversion.
        Dim amount As String = Replace(txtAmount.Text, ",", "")   '------------ เป็น parent amount
        Dim balance As String = Replace(txtBalance.Text, ",", "")
        Dim balancetemp As String = Replace(txtBalanceTemp.Text, ",", "") '-- parent blancest
        Dim lastupdate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim code As String = unitcode
        Dim lendflag As Integer = 0
        Dim transferflag As Integer = 0
        Dim user_id As String = UserID
        ' This logged-in user's id becomes OFFICERID of the history row, whereas user_id is the
        ' selected approver.
        Dim responsibilityunit As Integer = BelsaVik.Member.Users.UserID  'responsibilityunit = userid login
        Dim sdate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim servertime As String = objPolicy.GetServerTime()

        '------------ update LIB_ACQBUDGET startdate,enddate,lastusedate first
        Dim db As New Database.DbExecute
        If db.OpenConn() Then

            Dim comm As OracleCommand = db.Conn.CreateCommand
            Dim trans As OracleTransaction = db.Conn.BeginTransaction
            comm.Transaction = trans

            '----------update patron _approved
            strSQL = objPolicy.UpdateApprover(user_id)
            ' UpdateApprover returns SQL text for user_id. The same statement runs again after the
            ' unitpolicy update with UserID, which holds the same value.
            comm.CommandText = strSQL
            comm.ExecuteNonQuery()

            '---------update budgetdetail
            strSQL = "update lib_acqbudget set"
            strSQL &= " STARTDATE= :startdate"
            strSQL &= " ,ENDDATE= :enddate"
            strSQL &= " ,LASTUSEDATE= :lastuse"
            strSQL &= " WHERE BUDGETID= :budgetid"
            comm.CommandText = strSQL
            comm.Parameters.Add(":startdate", startdate)
            comm.Parameters.Add(":enddate", enddate)
            comm.Parameters.Add(":lastuse", lastuse)
            ' Dates are stored as yyyyMMdd strings taken from the date pickers, against the form's
            ' _budgetid rather than the node's year.
            comm.Parameters.Add(":budgetid", _budgetid)
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()
            strSQL = "UPDATE LIB_ACQUNIT SET"
            strSQL &= " UNITNAMETHAI= :unitnamethai"
            strSQL &= " ,UNITNAMEENG= :unitnameeng"
            strSQL &= " ,UNITCODE= :unitcode"
            strSQL &= " WHERE UNITID= :unitid"
            comm.CommandText = strSQL
            comm.Parameters.Add(":unitnamethai", unitnameth)
            comm.Parameters.Add(":unitnameeng", unitnameeng)
            comm.Parameters.Add(":unitcode", unitcode)
            comm.Parameters.Add(":unitid", _unitid)
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()

            strSQL = "update lib_acqunitpolicy set"
            strSQL &= " userid= :userid"
            strSQL &= " ,officerid= :officerid"
            strSQL &= " where upid= :upid"
            comm.CommandText = strSQL
            comm.Parameters.Add(":userid", user_id)
            comm.Parameters.Add(":officerid", PatronId)
            comm.Parameters.Add(":upid", _upid)
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()

            strSQL = objPolicy.UpdateApprover(UserID)
            comm.CommandText = strSQL
            comm.ExecuteNonQuery()

            ' BDGACTID is the literal 5. ACTDATE is the server date as yyyyMMdd, and ACTTIME comes
            ' from GetServerTime.
            strSQL = "INSERT INTO LIB_ACQBUDGETHISTORY (BDGACTID, BUDGETID, OFFICERID, ACTDATE, ACTTIME)"
            strSQL &= " VALUES("
            strSQL &= "5"
            strSQL &= ", :budgetid"
            strSQL &= ", :officerid"
            strSQL &= ", :actdate"
            strSQL &= ", :acttime"
            strSQL &= ")"
            comm.CommandText = strSQL
            comm.Parameters.Add(":budgetid", _budgetid)
            comm.Parameters.Add(":officerid", CStr(responsibilityunit))
            comm.Parameters.Add(":actdate", sdate)
            comm.Parameters.Add(":acttime", servertime)
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()

            '--------------------- budget below -----------------------

            Dim balance_below As Double = 0  'budget of budget below

            '----------------- parent budget of the selected budget ---------------
            Dim dt_child As New DataTable
            ' Loads the parent row, identified by the parent argument, through the same
            ' connection. Its amount, balance and balancetemp are the funds the node draws from or
            ' returns to.
            strSQL = "SELECT U.UNITNAMETHAI,UC.UPID,UC.PARENTUP,B.YEAR,UC.AMOUNT,UC.BALANCE,UC.BALANCETEMP,U.UNITLEVEL,U.UNITID,U.UNITCODE FROM LIB_ACQUNITPOLICY UC,LIB_ACQUNIT U ,LIB_ACQBUDGET B WHERE U.UNITID=UC.UNITID AND UC.BUDGETID=B.BUDGETID AND UC.UPID = :parent ORDER BY UC.UPID"
            Dim da = New OracleDataAdapter(strSQL, db.Conn)
            da.SelectCommand.Parameters.Add(":parent", parent)
            da.Fill(dt_child)

            Dim chkP As String = Replace(txtAmount.Text, ",", "")   '------------ เป็น parent amount

            ' Despite the name, this is the node's new amount typed in txtAmount, and it is
            ' compared with the amount stored for the node.
            Dim amountParent As Double = CDbl(chkP)   'เปลี่ยนค่า เพิ่มลบงบ

            If dt_child.Rows.Count > 0 Then

                Dim upid2 As String = ""
                Dim amount2 As Double = 0
                Dim balance2 As Double = 0

                Dim balancetemp2 As Double = 0
                Dim parentunit As String = ""
                Dim unitcode2 As String = ""

                '----------get parent budget amount and balance

                parentunit = dt_child.Rows(0)("parentup").ToString
                ' upid2 is the parent's upid. parentunit is first given PARENTUP and then
                ' overwritten with the parent's UNITID, which is the value the parent's
                ' transaction rows use.
                upid2 = dt_child.Rows(0)("upid").ToString

                parentunit = dt_child.Rows(0)("unitid").ToString
                unitcode2 = dt_child.Rows(0)("unitcode").ToString

                amount2 = CDbl(dt_child.Rows(0)("amount").ToString)
                balance2 = CDbl(dt_child.Rows(0)("balance").ToString)
                balancetemp2 = CDbl(dt_child.Rows(0)("balancetemp").ToString)

                '-------- if amount=0 budget not complete

                If amount2 <= 0 Then
                    ' The parent's amount must be positive. Otherwise a warning is shown and the
                    ' method returns before the commit.
                    MessageBox.Show(getMessage("ไม่สามารถจัดสรรงบประมาณได้ เนื่องจากงบประมาณหลักยังไม่ได้รับการจัดสรรงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return 0
                End If

                '----------chk amount budget if case <> add more amount to all------------------
                strSQL = "SELECT UC.*,U.* FROM LIB_ACQUNITPOLICY UC,LIB_ACQUNIT U WHERE UC.UPID= :upid"
                strSQL &= " AND UC.UNITID=U.UNITID"
                Dim dt_select As New DataTable
                ' Reads the selected node's current stored amounts on the connection, so the
                ' difference is taken from the stored row and not from the form.
                Dim da2 = New OracleDataAdapter(strSQL, db.Conn)
                da2.SelectCommand.Parameters.Add(":upid", _upid)
                da2.Fill(dt_select)

                Dim amount_select As Double = 0
                Dim balance_select As Double = 0
                Dim balancetemp_select As Double = 0
                Dim unitid_select As String = ""
                Dim unitcode_select As String = ""
                Dim upid_select As String = ""

                If dt_select.Rows.Count > 0 Then
                    upid_select = dt_select.Rows(0)("upid").ToString
                    unitid_select = dt_select.Rows(0)("unitid").ToString
                    unitcode_select = dt_select.Rows(0)("unitcode").ToString
                    amount_select = CDbl(dt_select.Rows(0)("amount"))   'currentbudget amount
                    balance_select = CDbl(dt_select.Rows(0)("balance")) 'currentbudget balance
                    balancetemp_select = CDbl(dt_select.Rows(0)("balancetemp")) 'currentbudget balancetemp

                End If

                '----------if case amount select =0( only remove pamount)
                '--กรณีงบประมาณผู้ใช้จากแบงค์ สามารถติดลบได้
                If amount_select <> 0 Then
                    ' Increase case. The difference leaves the parent's balance and balancetemp
                    ' and is added to all three node columns, logged as "25" on the parent and
                    ' "26" on the node. Example: stored 5,000 (balance 2,000) and new 7,000 give a
                    ' difference of 2,000. The parent balance 10,000 becomes 8,000, and the node
                    ' becomes 7,000 amount with 4,000 balance.
                    If amountParent > amount_select Then  'เพิ่มงบ

                        balance_below = amountParent - amount_select  'balance_below ที่คำนวณได้ให้พ่อ

                        'เก็บยอด balance ใน unitpolicy ที่พ่อ ไป = bllance - balance_below
                        strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                        strSQL &= " BALANCE = :balance"
                        strSQL &= " ,BALANCETEMP= :balancetemp"
                        strSQL &= " WHERE upid= :upid"
                        comm.CommandText = strSQL
                        comm.Parameters.Add(":balance", balance2 - balance_below)
                        comm.Parameters.Add(":balancetemp", balancetemp2 - balance_below)
                        comm.Parameters.Add(":upid", upid2)
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()

                        '--transaction แบ่งไป
                        strSQL = objPolicy.INSERT_TRANSACTION("", upid2, parentunit, _budgetid, balance_below, "25", "", unitcode_select, "", comm)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()

                        '----- change amount bdget current
                        strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                        strSQL &= " AMOUNT = :amount"
                        strSQL &= " ,BALANCE = :balance"
                        strSQL &= " ,BALANCETEMP= :balancetemp"
                        strSQL &= " WHERE upid= :upid "
                        comm.CommandText = strSQL
                        comm.Parameters.Add(":amount", amount_select + balance_below)
                        comm.Parameters.Add(":balance", balance_select + balance_below)
                        comm.Parameters.Add(":balancetemp", balancetemp_select + balance_below)
                        comm.Parameters.Add(":upid", upid_select)
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()

                        '--transaction ได้จากพ่อ
                        strSQL = objPolicy.INSERT_TRANSACTION("", upid_select, unitid_select, _budgetid, balance_below, "26", "", unitcode2, "", comm)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()

                        '------------ decress amount
                    ElseIf amountParent < amount_select Then   '----ลดงบ

                        ' Decrease case. The difference returns to the parent's balance and is
                        ' removed from the node, logged as "26" on the parent and "25" on the
                        ' node. Example: stored 5,000 and new 4,000 send 1,000 back. Equal amounts
                        ' fall through and move no money.
                        balance_below = amount_select - amountParent  'balance_below คืนให้พ่อ

                        strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                        strSQL &= " BALANCE = :balance"
                        strSQL &= " ,BALANCETEMP= :balancetemp"
                        strSQL &= " WHERE upid= :upid"
                        comm.CommandText = strSQL
                        comm.Parameters.Add(":balance", balance2 + balance_below)
                        comm.Parameters.Add(":balancetemp", balancetemp2 + balance_below)
                        comm.Parameters.Add(":upid", upid2)
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()

                        '--transaction คืนให้พ่อ
                        strSQL = objPolicy.INSERT_TRANSACTION("", upid2, parentunit, _budgetid, balance_below, "26", "", unitcode_select, "", comm)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()

                        '------------ แก้ไข amount ,balance ของ currentbudget
                        strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                        strSQL &= " AMOUNT = :amount"
                        strSQL &= " ,BALANCE = :balance"
                        strSQL &= " ,BALANCETEMP= :balancetemp"
                        strSQL &= " WHERE upid= :upid "
                        comm.CommandText = strSQL
                        comm.Parameters.Add(":amount", amount_select - balance_below)
                        comm.Parameters.Add(":balance", balance_select - balance_below)
                        comm.Parameters.Add(":balancetemp", balancetemp_select - balance_below)
                        comm.Parameters.Add(":upid", upid_select)
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()

                        '--transaction คืนให้พ่อ
                        strSQL = objPolicy.INSERT_TRANSACTION("", upid_select, unitid_select, _budgetid, balance_below, "25", "", unitcode2, "", comm)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()

                    Else

                    End If
                Else

                    'กรณีงบประมาณผู้ใช้จากแบงค์ สามารถติดลบได้
                    If amount2 < amountParent Then
                    Else
                        '------------------------------------------------------------------------------
                        '----ลด balance ที่พ่อ
                        strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                        ' This branch handles a node with zero stored amount. It is reached only
                        ' when the parent amount is not below the new amount. The full new amount
                        ' leaves the parent's balances, and the node's amount, balance and
                        ' balancetemp are all set to it. Otherwise nothing moves.
                        strSQL &= " BALANCE = :balance"
                        strSQL &= " ,BALANCETEMP= :balancetemp"
                        strSQL &= " WHERE upid= :upid"
                        comm.CommandText = strSQL
                        comm.Parameters.Add(":balance", balance2 - amountParent)
                        comm.Parameters.Add(":balancetemp", balancetemp2 - amountParent)
                        comm.Parameters.Add(":upid", upid2)
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()

                        '--transaction แบ่งไป
                        strSQL = objPolicy.INSERT_TRANSACTION("", upid2, parentunit, _budgetid, amountParent, "25", "", unitcode_select, "", comm)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()

                        '----- change amount bdget current
                        strSQL = "UPDATE LIB_ACQUNITPOLICY SET"
                        strSQL &= " AMOUNT = :amount"
                        strSQL &= " ,BALANCE = :balance"
                        strSQL &= " ,BALANCETEMP= :balancetemp"
                        strSQL &= " WHERE upid= :upid "
                        comm.CommandText = strSQL
                        comm.Parameters.Add(":amount", amountParent)
                        comm.Parameters.Add(":balance", amountParent)
                        comm.Parameters.Add(":balancetemp", amountParent)
                        comm.Parameters.Add(":upid", upid_select)
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()

                        '--transaction ได้จากพ่อ
                        strSQL = objPolicy.INSERT_TRANSACTION("", upid_select, unitid_select, _budgetid, amountParent, "26", "", unitcode2, "", comm)
                        comm.CommandText = strSQL
                        comm.ExecuteNonQuery()
                    End If
                End If
            End If

            ' Commits every detail and money update written through comm as one unit.
            trans.Commit()
            db.CloseConn()

            ' Every path returns 0, so callers cannot learn the outcome from the return value.
            Return 0

        End If

        Return 0

    End Function

    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click

        ' The checks run in the order Thai name, English name, code, approver and officer. The
        ' first empty one shows a warning and stops the save. Only the text boxes receive focus.
        If txtNameTH.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุชื่องบประมาณ (ภาษาไทย)"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNameTH.Select()
            Exit Sub
        End If
        If txtNameENG.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุชื่องบประมาณ (ภาษาอังกฤษ)"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNameENG.Select()
            Exit Sub
        End If
        If txtCode.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุรหัสงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtCode.Select()
            Exit Sub
        End If

        If UserID = "" Then
            MessageBox.Show(getMessage("กรุณาระบุผู้อนุมัติงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If PatronId = "" Then
            MessageBox.Show(getMessage("กรุณาระบุผู้มีสิทธิ์ทำรายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' UpdateUnitpolicy returns True even when getParent stops early, so the success message
        ' and reset below follow any run without an exception.
        If UpdateUnitpolicy(_upid) Then

            ' When borrowFlag is True, DlgClearBorrowing is shown before the success message, for
            ' the same budget, unit and node.
            If borrowFlag = True Then

                Dim dlgClear As New DlgClearBorrowing(_budgetid, _unitid, _upid)
                If dlgClear.ShowDialog = DialogResult.OK Then
                    objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
                End If

            Else

            End If


            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Resets the boxes to read-only and rebuilds the tree. tsbSave and the approver search
            ' are disabled again until tsbEdit is clicked.
            ClearTextBox()
            objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
            tsbSave.Enabled = False
            btnSearchPatron.Enabled = False

            Exit Sub
        Else

        End If

    End Sub

    ''' <summary>
    ''' Lets through control characters (codes 0–31, such as Backspace), comma, period, the digits
    ''' and DEL (127), and discards every other key press. It filters single keystrokes only, so the
    ''' order of separators is not checked.
    ''' </summary>
    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        Dim intAscii As Integer
        intAscii = Asc(e.KeyChar)
        Select Case intAscii
            Case 0 To 31, Asc(","), Asc("."), Asc("0") To Asc("9"), 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        Try
            ' Opens the resource dialog in "save" mode for the selected node, passing its Thai
            ' name, upid, budget and unit. An OK rebuilds the tree but not dgvBudgetSource.
            Dim objResource As New FrmBudgetResourceDialog("save", txtNameTH.Text, "", _upid, "", _budgetid, _unitid)
            If objResource.ShowDialog = DialogResult.OK Then
                objPolicy.LoadBudgetStruct(_year, _unitid, trvBudget, imgIcon)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub FrmBudgetManagement_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close sets DialogResult to OK, so a caller that opened this form with ShowDialog
        ' always receives OK.
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Uses the same Patron.exe plug-in lookup as the approver search, but with search type 1. On
    ''' OK it stores the officer id in PatronId. txtPatron is refreshed from PatronId whether or not
    ''' a choice was made.
    ''' </summary>
    Private Sub btnSearchPatron2_Click(sender As Object, e As EventArgs) Handles btnSearchPatron2.Click

        Dim sch As ItfPatronSearch
        Dim sType As Type
        Dim asm As System.Reflection.Assembly
        Dim isIt As Boolean

        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then

            asm = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            sType = asm.GetType(asm.GetName.Name & ".FrmPTSearch")
            isIt = GetType(ItfPatronSearch).IsAssignableFrom(sType)

            If isIt Then
                'Type is found by type name
                'Deriving an instance by CreateInstance 
                sch = CType(Activator.CreateInstance(sType), ItfPatronSearch)
                Dim frm As Form

                frm = sch.getForm
                sch.sSearchType = 1 '0=ค้น barcode 1ค้น patroninfo  2 คนอนุมัติ

                If frm.ShowDialog = DialogResult.OK Then
                    PatronId = sch.sOfficerID
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        txtPatron.Text = objPolicy.GetUserNameByOfficerid(PatronId)

    End Sub
End Class
