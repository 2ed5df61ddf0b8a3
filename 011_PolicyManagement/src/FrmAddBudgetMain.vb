' Dialog form that adds a new budget unit under an existing budget and records where the money
' comes from. The constructor shows the year, keeps the parent budget id and fills the location
' list. The toolbar, the edit and delete cells and the two person-search buttons change the source
' grid, the totals and the chosen officer and approver ids, all held in form fields. Save writes
' every row in one Oracle transaction: the unit, its allocation row, the parent budget totals,
' then one transaction row and one link row per source. It exposes the new allocation id through
' UPID when DialogResult is OK.
Imports System.Reflection
Imports System.IO
Public Class FrmAddBudgetMain
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Second part of the "01.143.x.y" code shown in this form's error messages.
    ''' </summary>
    Private Const FormID As Integer = 143
    ''' <summary>
    ''' year is only displayed; budgetid becomes the parent budget that Save links to and adds its
    ''' totals to.
    ''' </summary>
    Public Sub New(ByVal year As String, ByVal budgetid As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtYear.Text = year
        _BudgetID = budgetid
        Load_location()
    End Sub
    Dim strSQL As String = ""
    Dim objPolicy As New AcqPolicy
    ''' <summary>
    ''' Last row array built for the grid; myBudgetSource gives callers this same array.
    ''' </summary>
    Dim anyData() As String
    Dim _budget As New AcqPolicy.Budget
    ''' <summary>
    ''' Officer id from the first person search; it stays 0 until a search returns OK.
    ''' </summary>
    Dim USERID As Integer
    ''' <summary>
    ''' Member id from the approver search, also 0 until chosen.
    ''' </summary>
    Dim APPROVERID As Integer
    ''' <summary>
    ''' _Name, _Amount and _BGID cache the selected grid row so the edit dialog can open prefilled.
    ''' </summary>
    Dim _Name As String = ""
    Dim _Amount As String = ""
    Dim _BGID As String = ""
    Dim _BudgetID As String = ""
    Dim _UPID As String = ""
    ''' <summary>
    ''' Id of the allocation row created by Save; it is empty until a save commits.
    ''' </summary>
    Public Property UPID() As String
        Get
            Return _UPID
        End Get
        Set(ByVal value As String)
            _UPID = value
        End Set
    End Property
    Public Property myBudget() As AcqPolicy.Budget
        Get
            Return _budget
        End Get
        Set(ByVal value As AcqPolicy.Budget)
            _budget = value
        End Set
    End Property
    Public Property myBudgetSource() As String()
        Get
            Return anyData
        End Get
        Set(ByVal value As String())
            anyData = value
        End Set
    End Property
#Region "Private Sub"
    ''' <summary>
    ''' Binds the location combo to the rows of the query that AcqPolicy.Location returns, and
    ''' preselects the configured location id. An empty result leaves the combo unbound, so Save's
    ''' cmbLocation.SelectedValue.ToString would then fail and roll back.
    ''' </summary>
    Private Sub Load_location()
        Dim obj As New AcqPolicy
        Try
            Dim objDB As New BelsaVik.Database.DbExecute
            Dim myTable As New DataTable
            strSQL = obj.Location
            myTable = objDB.GetRows(strSQL)
            If myTable.Rows.Count > 0 Then
                cmbLocation.DataSource = myTable
                cmbLocation.DisplayMember = myTable.Columns("LOCATIONNAME").ToString
                cmbLocation.ValueMember = myTable.Columns("LOCATIONID").ToString
                cmbLocation.SelectedValue = CDec(BelsaVik.Library.LibConfig.LocationID)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' An empty amount stops Save with no message. An empty approver or an empty grid stops it
        ' with a warning.
        If txtAmount.Text = "" Then
            Exit Sub
        ElseIf txtApprover.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุผู้อนุมัติงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        ElseIf dgvBudgetSource.Rows.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุแหล่งที่มาของงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        _budget.UNITNAMETHAI = objPolicy.ReTextToInsert(txtNameTH.Text)
        _budget.UNITNAMEENG = objPolicy.ReTextToInsert(txtNameENG.Text)
        _budget.UNITCODE = objPolicy.ReTextToInsert(txtCode.Text)
        _budget.APPROVERID = APPROVERID
        _budget.USERID = USERID
        ' Thousands separators are stripped, so "12,500.00" becomes "12500.00".
        _budget.AMOUNT = Replace(txtAmount.Text, ",", "")
        _budget.BALANCE = Replace(txtBalance.Text, ",", "")
        _budget.BALANCETEMP = Replace(txtBalance.Text, ",", "")

        Dim objDB As New BelsaVik.Database.DbExecute
        With objDB
            ' Nothing is saved and no message is shown if the connection cannot be opened.
            If (.OpenConn) Then
                Dim CMD As Oracle.ManagedDataAccess.Client.OracleCommand = objDB.Conn.CreateCommand()
                ' Every statement below runs in this one transaction, so a failure in any source
                ' row also undoes the unit and allocation inserts.
                Dim TR As Oracle.ManagedDataAccess.Client.OracleTransaction = objDB.Conn.BeginTransaction()
                CMD.Transaction = TR
                Try
                    strSQL = "INSERT INTO LIB_ACQUNIT(UNITNAMETHAI,UNITNAMEENG,UNITCODE,PARENTUNIT,UNITLEVEL)"
                    strSQL += " VALUES("
                    strSQL += ":pNameThai"
                    strSQL += ",:pNameEng"
                    strSQL += ",:pUnitCode"
                    strSQL += ",0"
                    strSQL += ",1"
                    strSQL += ")"
                    ' Oracle fills :pUnitIDOut with the generated UNITID, which the allocation row
                    ' and each source transaction then reference.
                    strSQL += " RETURNING UNITID INTO :pUnitIDOut"
                    CMD.CommandText = strSQL
                    CMD.Parameters.Clear()
                    CMD.Parameters.Add("pNameThai", txtNameTH.Text)
                    CMD.Parameters.Add("pNameEng", txtNameENG.Text)
                    CMD.Parameters.Add("pUnitCode", txtCode.Text)
                    Dim pUnitIDOut As Oracle.ManagedDataAccess.Client.OracleParameter = CMD.Parameters.Add("pUnitIDOut", Oracle.ManagedDataAccess.Client.OracleDbType.Int32, ParameterDirection.Output)
                    CMD.ExecuteNonQuery()
                    ' The new unit's id is returned by the insert itself.
                    Dim unitidMAX As Integer = CInt(pUnitIDOut.Value.ToString)
                    CMD.Parameters.Clear()

                    strSQL = "INSERT INTO LIB_ACQUNITPOLICY(BUDGETID, UNITID, USERID, AMOUNT,BALANCE,BALANCETEMP, STATUS,LENDFLAG,TRANSFERFLAG,PARENTUP,OFFICERID,ROOTPARENT)"
                    strSQL += " VALUES("
                    strSQL += ":pBudgetID"
                    strSQL += ",:pUnitID"
                    strSQL += ",:pApproverID"
                    strSQL += ",:pAmount"
                    strSQL += ",:pBalance"
                    strSQL += ",:pBalanceTemp"
                    strSQL += ",0"
                    strSQL += ",1"
                    strSQL += ",1"
                    strSQL += ",0"
                    strSQL += ",:pOfficerID"
                    strSQL += ",:pRootParent"
                    strSQL += ")"
                    ' The new UPID comes back the same way and is used for the source links and
                    ' the UPID property.
                    strSQL += " RETURNING UPID INTO :pUpIDOut"
                    CMD.CommandText = strSQL
                    CMD.Parameters.Add("pBudgetID", _BudgetID)
                    CMD.Parameters.Add("pUnitID", unitidMAX)
                    CMD.Parameters.Add("pApproverID", APPROVERID)
                    CMD.Parameters.Add("pAmount", CDbl(Replace(txtAmount.Text, ",", "")))
                    CMD.Parameters.Add("pBalance", CDbl(Replace(txtBalance.Text, ",", "")))
                    CMD.Parameters.Add("pBalanceTemp", CDbl(Replace(txtBalance.Text, ",", "")))
                    CMD.Parameters.Add("pOfficerID", USERID)
                    CMD.Parameters.Add("pRootParent", cmbLocation.SelectedValue.ToString)
                    Dim pUpIDOut As Oracle.ManagedDataAccess.Client.OracleParameter = CMD.Parameters.Add("pUpIDOut", Oracle.ManagedDataAccess.Client.OracleDbType.Int32, ParameterDirection.Output)
                    CMD.ExecuteNonQuery()
                    Dim upidNew As Integer = CInt(pUpIDOut.Value.ToString)
                    CMD.Parameters.Clear()

                    ' Adds the new unit's amount and balance to the parent budget row, so the
                    ' parent's totals include this allocation.
                    strSQL = "update lib_acqbudget set "
                    strSQL += " amount = amount+:pAmount"
                    strSQL += ", balance = balance+:pBalance"
                    strSQL += " where budgetid=:pBudgetID"
                    CMD.CommandText = strSQL
                    CMD.Parameters.Add("pAmount", CDbl(Replace(txtAmount.Text, ",", "")))
                    CMD.Parameters.Add("pBalance", CDbl(Replace(txtBalance.Text, ",", "")))
                    CMD.Parameters.Add("pBudgetID", _BudgetID)
                    CMD.ExecuteNonQuery()
                    CMD.Parameters.Clear()

                    Dim upidMAX As String = ""
                    ' The Integer id is converted to text here because INSERT_TRANSACTION and the
                    ' link parameter take it as a string.
                    upidMAX = upidNew
                    UPID = upidMAX

                    Dim intIsMaster As String = "0"

                    For i As Integer = 0 To dgvBudgetSource.RowCount - 1
                        ' A row is written only when both its name and amount are non-empty. And
                        ' evaluates both sides, so a cell with no value throws here and the whole
                        ' save rolls back.
                        If dgvBudgetSource.Rows(i).Cells("ColBGSOURCENAME").Value.ToString <> "" And dgvBudgetSource.Rows(i).Cells("ColAmount").Value.ToString <> "" Then
                            ' INSERT_TRANSACTION returns the SQL text run next and also receives
                            ' CMD; amounts lose their commas first.
                            strSQL = objPolicy.INSERT_TRANSACTION("", upidMAX, unitidMAX, _BudgetID, Replace(dgvBudgetSource.Rows(i).Cells("ColAmount").Value, ",", ""), "1", "", objPolicy.ReTextToInsert(dgvBudgetSource.Rows(i).Cells("ColBGSOURCENAME").Value), dgvBudgetSource.Rows(i).Cells("ColBGID").Value, CMD)
                            CMD.CommandText = strSQL
                            CMD.ExecuteNonQuery()
                            CMD.Parameters.Clear()
                            ' Links the source id from ColBGID to the new allocation.
                            strSQL = "insert into lib_acqbudgetsourcelink(BGSOURCEID,UPID)"
                            strSQL += " values("
                            strSQL += ":pBgSourceID"
                            strSQL += ",:pUpID"
                            strSQL += ")"
                            CMD.CommandText = strSQL
                            CMD.Parameters.Add("pBgSourceID", dgvBudgetSource.Rows(i).Cells("ColBGID").Value.ToString)
                            CMD.Parameters.Add("pUpID", upidMAX)
                            CMD.ExecuteNonQuery()
                            CMD.Parameters.Clear()
                        End If
                    Next
                    TR.Commit()
                    .CloseConn()
                    ' Setting DialogResult closes the modal dialog; OK tells the caller UPID is
                    ' valid.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Catch ex As Exception
                    TR.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.DialogResult = Windows.Forms.DialogResult.Retry
                Finally
                    .CloseConn()
                End Try
            End If
        End With
    End Sub
    ''' <summary>
    ''' Opens the source dialog in add mode and appends its name, amount and id as a new row,
    ''' leaving cell 0 blank for numbering. It adds the amount to both totals, so "1,000.00" plus
    ''' 500 shows "1,500.00". Any conversion failure is dropped by the empty Catch.
    ''' </summary>
    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click
        Dim n_Amount As String = ""
        Try
            Dim frm As New FrmBudgetResourceDialog("add", "", "", "", "", "", "")
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                anyData = {"", objPolicy.ReTextToInsert(frm._Name), frm._Amount, frm._BGID}
                dgvBudgetSource.Rows.Add(anyData)
                n_Amount = CDbl(frm._Amount).ToString("#,##0.00")
                txtAmount.Text = (CDbl(txtAmount.Text) + CDbl(frm._Amount)).ToString("#,##0.00")
                txtBalance.Text = (CDbl(txtBalance.Text) + CDbl(frm._Amount)).ToString("#,##0.00")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the external search executable from the application's Patron folder by reflection. It
    ''' creates the type named "&lt;assembly name&gt;.FrmPTSearch" only if that type implements the
    ''' search interface, and runs it in officer-id mode.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim asNameM As AssemblyName
            Dim asmM As Assembly
            Dim tM As Type
            Dim itf As Type
            Dim bIsValidate As Boolean
            asmM = Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            asNameM = asmM.GetName
            tM = asmM.GetType(asNameM.Name & ".FrmPTSearch")
            itf = GetType(BelsaVik.ItfPatronSearch)
            bIsValidate = itf.IsAssignableFrom(tM)
            If bIsValidate Then
                Dim fSearchcdum As BelsaVik.ItfPatronSearch
                fSearchcdum = Activator.CreateInstance(tM)
                Dim frm As Form = fSearchcdum.getForm
                fSearchcdum.sSearchType = BelsaVik.ItfPatronSearch.SearchBy.search_m_officerid
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' USERID changes only when the search returns OK.
                    USERID = fSearchcdum.sOfficerID
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' This runs even after a cancelled search or a missing executable, so it shows the name
        ' for the current USERID, possibly the initial 0.
        txtPatron.Text = objPolicy.GetUserNameByOfficerid(USERID)
    End Sub

    ''' <summary>
    ''' Same reflection lookup as Button1_Click, but it searches by member id and fills APPROVERID.
    ''' </summary>
    Private Sub btnApproverSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApproverSearch.Click
        If File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim asNameM As AssemblyName
            Dim asmM As Assembly
            Dim tM As Type
            Dim itf As Type
            Dim bIsValidate As Boolean
            asmM = Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            asNameM = asmM.GetName
            tM = asmM.GetType(asNameM.Name & ".FrmPTSearch")
            itf = GetType(BelsaVik.ItfPatronSearch)
            bIsValidate = itf.IsAssignableFrom(tM)
            If bIsValidate Then
                Dim fSearchcdum As BelsaVik.ItfPatronSearch
                fSearchcdum = Activator.CreateInstance(tM)
                Dim frm As Form = fSearchcdum.getForm
                fSearchcdum.sSearchType = BelsaVik.ItfPatronSearch.SearchBy.search_m_memberid
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    APPROVERID = fSearchcdum.sMemberID
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' Shows the approver name from APPROVERID. Save checks this text box, not the id, before
        ' it writes.
        txtApprover.Text = objPolicy.GetUserNameByMemberid(APPROVERID)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Retry closes the modal dialog without a save, the same result a failed save gives.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub


    ''' <summary>
    ''' Writes the 1-based row number into cell 0 before each paint, so row index 2 shows 3. The
    ''' string comparison avoids reassigning a value that is already correct, which would repaint
    ''' the row again.
    ''' </summary>
    Private Sub dgvBudgetSource_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvBudgetSource.RowPrePaint
        If CStr(dgvBudgetSource.Rows(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgvBudgetSource.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub
#End Region

    ''' <summary>
    ''' The ColEdit and ColDelete cells act as buttons; other columns do nothing here.
    ''' </summary>
    Private Sub dgvBudgetSource_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBudgetSource.CellClick
        If dgvBudgetSource.Columns(e.ColumnIndex).Name = "ColEdit" Then
            Try
                Dim total_amount As String = "0"
                ' Prefills the dialog from the values cached by SelectionChanged, not from the
                ' clicked row.
                Dim frm As New FrmBudgetResourceDialog("edit", _Name, _Amount, "", "", _BGID, "")
                Dim row As Integer = dgvBudgetSource.CurrentRow.Index
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    anyData = {"", objPolicy.ReTextToInsert(frm._Name), frm._Amount, frm._BGID}
                    ' The edited row is removed and re-added, so it moves to the end of the grid
                    ' and is renumbered.
                    dgvBudgetSource.Rows.RemoveAt(row)
                    dgvBudgetSource.Rows.Add(anyData)
                    ' Totals are rebuilt from every row rather than adjusted. Rows of 1,000 and
                    ' 2,500.50 set both boxes to "3,500.50".
                    For i As Integer = 0 To dgvBudgetSource.Rows.Count - 1
                        total_amount = CStr(CDbl(total_amount) + CDbl(dgvBudgetSource.Rows(i).Cells("ColAmount").Value.ToString))
                    Next i
                    txtAmount.Text = CDbl(total_amount).ToString("#,##0.00")
                    txtBalance.Text = CDbl(total_amount).ToString("#,##0.00")
                End If
            Catch ex As Exception
                MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการแก้ไข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End Try
        ElseIf dgvBudgetSource.Columns(e.ColumnIndex).Name = "ColDelete" Then
            ' Only Yes deletes; No and Cancel leave the grid unchanged.
            If MessageBox.Show(getMessage("ยืนยันการลบแหล่งที่มาของงบประมาณ หรือไม่?"), "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Try
                    ' The grid's placeholder new row is never removed or subtracted.
                    If dgvBudgetSource.CurrentRow.IsNewRow = False Then
                        Dim total_amount As String = ""
                        ' The row's amount is subtracted from both totals before the row itself is
                        ' removed.
                        total_amount = CDbl(dgvBudgetSource.CurrentRow.Cells("ColAmount").Value.ToString)
                        txtAmount.Text = (CDbl(txtAmount.Text) - CDbl(total_amount)).ToString("#,##0.00")
                        txtBalance.Text = (CDbl(txtBalance.Text) - CDbl(total_amount)).ToString("#,##0.00")
                        dgvBudgetSource.Rows.Remove(dgvBudgetSource.CurrentRow)
                    End If
                Catch ex As Exception
                    MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The empty Catch covers moments with no current row or empty cells; the cache keeps its
    ''' previous values then.
    ''' </summary>
    Private Sub dgvBudgetSource_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBudgetSource.SelectionChanged
        Try
            _Name = dgvBudgetSource.CurrentRow.Cells("ColBGSOURCENAME").Value.ToString
            _Amount = dgvBudgetSource.CurrentRow.Cells("ColAmount").Value.ToString
            _BGID = dgvBudgetSource.CurrentRow.Cells("ColBGID").Value.ToString
        Catch ex As Exception

        End Try
    End Sub
End Class
