' Creates a new top-level acquisition budget unit for one fiscal year, with its amount built up
' from a grid of budget sources. The constructor reads the latest stored budget year, proposes the
' next one and sets default dates. The user then fills in names, code, approver and sources; the
' add, edit and delete handlers keep the amount and balance boxes in step with the grid.
' btnSave_Click validates the input, predicts the next unit and budget ids, and passes an
' AcqPolicy.Budget to InsertBudget. InsertBudget writes every related row inside one Oracle
' transaction. strSQL is shared scratch text, and UserID (approver member id) and PatronId
' (officer id) are set by the two search buttons and read at save time.
Imports System.Windows
Imports System.Windows.Forms
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Message
Imports System.IO
Imports System.Reflection
Imports BelsaVik.Controls
Imports BelsaVik.Member
Imports Oracle.ManagedDataAccess.Client

Public Class FrmUnitConfig
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition
    ''' <summary>
    ''' Its only value is used inside the error code that InsertBudget shows when it fails.
    ''' </summary>
    Private Enum functionID
        fn_InsertBudget = 1
    End Enum
    ''' <summary>
    ''' Used only as one segment of the error code text in InsertBudget's failure message.
    ''' </summary>
    Private Const FormID As Integer = 153
    ''' <summary>
    ''' Shared by every query method, and each one overwrites it before use, so the value left
    ''' between calls carries no meaning.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Serves lookups of user names, keyboard switching, uniqueness checks and building some of the
    ''' SQL text.
    ''' </summary>
    Private objPolicy As New AcqPolicy
    Private dt As New DataTable("TreeNodeData")
    Private ds As DataSet

    Private _userID As String = "", _parentPanel As Panel
    ''' <summary>
    ''' Holds the text of MAX(UNITID); it is set to "0" when the table is empty, so the predicted
    ''' next id becomes 1.
    ''' </summary>
    Private maxUnitID As String = ""
    Private maxBudgetID As String = ""
    ''' <summary>
    ''' Copy of the grid's current row, refreshed by dgvBudgetSource_SelectionChanged and passed to
    ''' the edit dialog as its starting values.
    ''' </summary>
    Private _Name As String = "", _Amount As String = "", _BGID As String = ""
    ''' <summary>
    ''' Row buffer for dgvBudgetSource: a blank cell for the row number (filled in by RowPrePaint),
    ''' then the source name, the amount and the source id.
    ''' </summary>
    Private anyData() As String
    Private currentYear As String = ""
    ''' <summary>
    ''' Approver member id set by btnApproverSearch_Click; it is empty until a search returns OK and
    ''' is saved as APPROVERID.
    ''' </summary>
    Private UserID As String = ""
    ''' <summary>
    ''' Officer id recorded as OFFICERID on the policy and history rows; it starts as the logged-in
    ''' user and Button1_Click can replace it.
    ''' </summary>
    Private PatronId As String = ""
    Public ReadOnly Property getForm() As Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property
    Public WriteOnly Property ParentPanel() As Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(value As Panel)
            _parentPanel = value
        End Set
    End Property
    ''' <summary>
    ''' InitializeComponent must run first because the following lines use the controls.
    ''' Load_CurrentBudget must run before the date lines because they parse currentYear.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        PatronId = BelsaVik.Member.Users.UserID
        txtPatron.Text = objPolicy.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID)
        Load_CurrentBudget()
        ' The defaults run from 1 October of currentYear to 30 September of the following year.
        ' currentYear is the latest stored YEAR, not the value shown in txtYear (MAX plus one).
        ' For example, with MAX(YEAR) 2023, txtYear shows 2024 but the start is 2023-10-01. If
        ' Load_CurrentBudget swallowed an error, currentYear holds the local clock's year.
        dtpStart.Value = CDate(DateTime.Format(currentYear & "1001", "/"))
        ' Setting dtpStart one line above fires dtpStart_ValueChanged, which moves the other three
        ' pickers to start plus 364 days. These explicit assignments then overwrite them with 30
        ' September, so the result does not depend on whether that span contains a leap day.
        dtpEnd.Value = CDate(DateTime.Format((CInt(currentYear) + 1) & "0930", "/"))
        dtpLastUse.Value = CDate(DateTime.Format((CInt(currentYear) + 1) & "0930", "/"))
        dtpLastTransac.Value = CDate(DateTime.Format((CInt(currentYear) + 1) & "0930", "/"))

    End Sub


    ''' <summary>
    ''' GetResult returns "" when MAX(YEAR) is null, which happens with no budget rows. In that case
    ''' the year comes from the server date and txtYear shows it unchanged. Otherwise txtYear shows
    ''' the stored maximum plus one.
    ''' </summary>
    Private Sub Load_CurrentBudget()
        Try
            Dim db As New DbExecute
            strSQL = "SELECT MAX(YEAR) FROM LIB_ACQBUDGET"
            currentYear = db.GetResult(strSQL)
            If currentYear = "" Then
                ' The server date comes back as yyyyMMdd, so its first four characters are the
                ' year; for example "20240315" gives "2024".
                currentYear = DateTime.GetServerDateTime("yyyyMMdd", True).Substring(0, 4)
                txtYear.Text = currentYear
            Else
                ' The integer result is converted back to text on assignment; for example "2023"
                ' becomes 2024.
                txtYear.Text = CInt(currentYear) + 1
            End If

        Catch ex As Exception
            ' Any failure, such as a non-numeric stored year in the CInt above, ends up here. Only
            ' currentYear is set, so txtYear keeps whatever it held before.
            currentYear = Date.Now.Year.ToString
        End Try
    End Sub
    ''' <summary>
    ''' The caller adds one to the result to predict the id the database will give the next unit
    ''' row.
    ''' </summary>
    Private Sub GetMaxUnitID()
        strSQL = "SELECT MAX(UNITID) FROM LIB_ACQUNIT"
        Dim db As New DbExecute
        maxUnitID = db.GetResult(strSQL)
        If maxUnitID = "" Then
            maxUnitID = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as GetMaxUnitID, for the budget id that btnSave_Click assigns explicitly.
    ''' </summary>
    Private Sub GetMaxBudgetID()
        Dim db As New DbExecute
        strSQL = "SELECT MAX(BUDGETID) FROM LIB_ACQBUDGET"
        maxBudgetID = db.GetResult(strSQL)
        If maxBudgetID = "" Then
            maxBudgetID = "0"
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after the commit. Any failing statement rolls back every row, so no unit
    ''' is left without its budget. When OpenConn fails, no branch returns, so the function gives
    ''' Boolean's default, False.
    ''' </summary>
    Private Function InsertBudget(ByVal _budget As AcqPolicy.Budget) As Boolean
        ' Captured once so the history row carries one consistent server date and time.
        Dim servdate As String = DateTime.GetServerDateTime("yyyyMMdd", True), servtime As String = objPolicy.GetServerTime
        Dim bID As Integer = 0 'BudgetID
        Dim uID As Integer = 0 'UnitID
        Dim db As New DbExecute
        ' Every statement below uses this one connection and transaction, so each read of a
        ' maximum also sees the rows already inserted here.
        If db.OpenConn Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim orcTran As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = orcTran
            ' The statements below use named placeholders such as :UNITNAMETHAI; by default Oracle
            ' binds parameters by position.
            cmd.BindByName = True
            Try
                strSQL = "INSERT INTO LIB_ACQUNIT(UNITNAMETHAI,UNITNAMEENG,UNITCODE,PARENTUNIT,UNITLEVEL)"
                strSQL += " VALUES("

                strSQL += ":UNITNAMETHAI"
                strSQL += ",:UNITNAMEENG"
                strSQL += ",:UNITCODE"
                ' PARENTUNIT is written as an integer literal (btnSave_Click passes 0), and
                ' UNITLEVEL is always 1.
                strSQL += "," & CInt(_budget.PARENTUNIT)
                strSQL += ",1)"
                cmd.CommandText = strSQL
                cmd.Parameters.Add("UNITNAMETHAI", OracleDbType.Varchar2).Value = _budget.UNITNAMETHAI
                cmd.Parameters.Add("UNITNAMEENG", OracleDbType.Varchar2).Value = _budget.UNITNAMEENG
                cmd.Parameters.Add("UNITCODE", OracleDbType.Varchar2).Value = _budget.UNITCODE
                cmd.ExecuteNonQuery()
                ' Cleared so these three parameters do not carry over into the next statement on
                ' the same command.
                cmd.Parameters.Clear()

                ' The unit insert supplies no UNITID, so the new unit's id is read back as the
                ' largest one visible inside this transaction.
                strSQL = "SELECT MAX(UNITID) FROM LIB_ACQUNIT"
                cmd.CommandText = strSQL
                uID = cmd.ExecuteScalar

                ' The budget row takes the BUDGETID predicted in btnSave_Click. RESPONSIBILITYUNIT
                ' gets PARENTUNIT, CODE gets UNITCODE and COPYFLAG is 0. The last-use and
                ' last-transaction dates are read from the pickers as yyyyMMdd, not from _budget.
                strSQL = "INSERT INTO LIB_ACQBUDGET(BUDGETID,STARTDATE,ENDDATE,AMOUNT,BALANCE,LASTUPDATE,YEAR,STATUS,CODE,RESPONSIBILITYUNIT,LENDFLAG,TRANSFERFLAG,lastusedate,LASTTRANSACDATE,COPYFLAG)"
                strSQL += " values("
                strSQL += _budget.BUDGETID & ""
                strSQL += ",'" & _budget.STARTDATE & "'"
                strSQL += ",'" & _budget.ENDDATE & "'"
                strSQL += "," & _budget.AMOUNT
                strSQL += "," & _budget.BALANCE
                strSQL += ",'" & _budget.LASTUPDATE & "'"
                strSQL += ",:YEAR"
                strSQL += "," & _budget.STATUS
                strSQL += ",:CODE"
                strSQL += "," & _budget.PARENTUNIT
                strSQL += "," & _budget.LENDFLAG
                strSQL += "," & _budget.TRANSFERFLAG
                strSQL += ",'" & dtpLastUse.Value.ToString("yyyyMMdd") & "'"
                strSQL += ",'" & dtpLastTransac.Value.ToString("yyyyMMdd") & "'"
                strSQL += ",0)"
                cmd.CommandText = strSQL
                cmd.Parameters.Add("YEAR", OracleDbType.Varchar2).Value = _budget.YEAR
                cmd.Parameters.Add("CODE", OracleDbType.Varchar2).Value = _budget.UNITCODE
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                ' From here on the statements are plain text built by concatenation and carry no
                ' named parameters of their own.
                cmd.BindByName = False




                ' The budget row was inserted with the id predicted in btnSave. The approver,
                ' policy, history and transaction rows use that same id.
                bID = CInt(_budget.BUDGETID)


                ' Links the approver, by member id, to the new budget.
                strSQL = "INSERT INTO LIB_ACQAPPROVER(USERID,BUDGETID)"
                strSQL += " values("
                strSQL += _budget.APPROVERID & ""
                strSQL += "," & bID
                strSQL += ")"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' The unit policy row joins the predicted budget id to the unit id read back
                ' above. PARENTUP is 0 and OFFICERID is the selected officer.
                strSQL = "INSERT INTO LIB_ACQUNITPOLICY(BUDGETID, UNITID, USERID, AMOUNT,BALANCE,BALANCETEMP, STATUS,LENDFLAG,TRANSFERFLAG,PARENTUP,OFFICERID)"
                strSQL += " VALUES("
                strSQL += bID & ""
                strSQL += "," & uID
                strSQL += "," & _budget.APPROVERID
                strSQL += "," & _budget.AMOUNT
                strSQL += "," & _budget.BALANCE
                strSQL += "," & _budget.BALANCETEMP
                strSQL += "," & _budget.STATUS
                strSQL += "," & _budget.LENDFLAG
                strSQL += "," & _budget.TRANSFERFLAG
                strSQL += ",0"
                strSQL += "," & PatronId
                strSQL += ")"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' The history row takes a fixed activity id, the new budget and the server date
                ' and time captured at the top.
                strSQL = "INSERT INTO LIB_ACQBUDGETHISTORY (BDGACTID, BUDGETID, OFFICERID, ACTDATE, ACTTIME)"
                strSQL += " VALUES("
                strSQL += "4"
                strSQL += "," & bID
                strSQL += "," & PatronId
                strSQL += ",'" & servdate & "'"
                strSQL += ",'" & servtime & "'"
                strSQL += ")"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                Dim parentID As String = "0"
                ' One transaction row is written per grid row. Rows whose name or amount cell is
                ' empty are skipped rather than rejected.
                For i = 0 To dgvBudgetSource.RowCount - 1
                    If dgvBudgetSource.Rows(i).Cells("ColBGSOURCENAME").Value.ToString <> "" And dgvBudgetSource.Rows(i).Cells("ColAmount").Value.ToString <> "" Then
                        ' Re-read on each pass; it returns the largest UPID visible in this
                        ' transaction, which includes the policy row inserted above.
                        strSQL = "SELECT MAX(UPID) FROM LIB_ACQUNITPOLICY"
                        Dim UPID As String = ""
                        cmd.CommandText = strSQL
                        UPID = CInt(cmd.ExecuteScalar())
                        ' Thousands separators are stripped, so "1,250.00" is passed as "1250.00".
                        ' INSERT_TRANSACTION receives the command and returns SQL text, which then
                        ' runs on that same command inside the transaction.
                        strSQL = objPolicy.INSERT_TRANSACTION("", UPID, uID, bID, Replace(dgvBudgetSource.Rows(i).Cells("ColAmount").Value, ",", ""), "1", "", objPolicy.ReTextToInsert(dgvBudgetSource.Rows(i).Cells("ColBGSOURCENAME").Value), dgvBudgetSource.Rows(i).Cells("ColBGID").Value, cmd)
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If
                Next



                ' Runs last before the commit, so a failure here still rolls back every insert
                ' above.
                strSQL = objPolicy.UpdateApprover(UserID)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                orcTran.Commit()
                ' The Finally block closes the connection again after this call.
                db.CloseConn()
                Return True
            Catch ex As Exception
                orcTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, functionID.fn_InsertBudget, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn()
            End Try
        End If
    End Function
    ''' <summary>
    ''' Resets the entry boxes. Setting dtpStart fires its ValueChanged handler, and the next line
    ''' then sets dtpEnd back to today. The year, the grid, UserID and the last-use and
    ''' last-transaction pickers are left unchanged.
    ''' </summary>
    Private Sub clearText()
        txtNameTH.Text = ""
        txtNameENG.Text = ""

        txtAmount.Text = ""
        txtBalance.Text = ""
        txtCode.Text = ""
        txtApprover.Text = ""
        dtpStart.Value = Date.Now.Date
        dtpEnd.Value = Date.Now.Date
    End Sub
    ''' <summary>
    ''' The checks run in order, and the first one that fails shows its warning and stops the save.
    ''' An empty amount stops the save without any message.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtYear.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุปีงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If txtNameTH.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่องบประมาณภาษาไทย"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If txtNameENG.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่องบประมาณภาษาอังกฤษ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If txtCode.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุรหัสงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        If txtAmount.Text = "" Then

            Exit Sub
        End If

        If txtApprover.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุผู้อนุมัติงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If dgvBudgetSource.Rows.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาระบุแหล่งที่มาของงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            ' Fixed-width yyyyMMdd strings sort the same way as the dates they encode. The rule is
            ' start < last use <= end. For example, start 20231001, last use 20240930 and end
            ' 20240930 pass, but a last use equal to the start fails. The last-transaction date is
            ' not checked.
            If Not (dtpStart.Value.ToString("yyyyMMdd") < dtpLastUse.Value.ToString("yyyyMMdd") AndAlso dtpLastUse.Value.ToString("yyyyMMdd") <= dtpEnd.Value.ToString("yyyyMMdd")) Then
                MessageBox.Show(getMessage("วันสุดท้ายของการใช้งบประมาณต้องอยู่ระหว่างวันเริ่มต้นปีงบประมาณและวันสิ้นสุดปีงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' The tree is rebuilt from scratch on each attempt, so it shows only the unit being
            ' saved now.
            trvUnit.Nodes.Clear()

            ' maxUnitID and maxBudgetID are re-read just before predicting the next ids. The tree
            ' is cleared and rebuilt on every attempt and keeps the node even when the insert
            ' fails.
            Dim newNode As New TreeNodeCtrl
            GetMaxUnitID()
            GetMaxBudgetID()
            ' The predicted unit id becomes the node's key, id and node id; for example,
            ' MAX(UNITID) 41 gives 42.
            newNode.Name = CInt(maxUnitID) + 1
            newNode.Text = objPolicy.ReTextToInsert(txtNameTH.Text)
            newNode._unitID = CInt(maxUnitID) + 1
            newNode._budgetnameTH = txtNameTH.Text
            newNode._budgetnameENG = txtNameENG.Text
            newNode._unitCode = txtCode.Text
            newNode._parentID = 0
            newNode._budgetID = CInt(maxBudgetID) + 1
            newNode._startDate = dtpStart.Value.ToString("yyyyMMdd")
            newNode._endDate = dtpEnd.Value.ToString("yyyyMMdd")
            newNode._amount = txtAmount.Text
            newNode._balance = txtBalance.Text
            newNode._lastUpdate = DateTime.GetServerDateTime("yyyyMMdd", True)
            newNode._year = txtYear.Text
            newNode._status = 1
            newNode._budgetCode = txtCode.Text
            newNode._userID = CInt(objPolicy.ReTextToInsert(UserID))
            newNode._nodeID = CInt(maxUnitID) + 1
            trvUnit.Nodes.Add(newNode)

            ' Carries the same predicted budget id as the tree node. STATUS is 0 here while the
            ' node holds 1.
            Dim _bg As New AcqPolicy.Budget
            With _bg
                .UNITCODE = txtCode.Text
                .UNITNAMETHAI = txtNameTH.Text
                .UNITNAMEENG = txtNameENG.Text
                .PARENTUNIT = 0
                .BUDGETID = CInt(maxBudgetID) + 1
                ' Separators are removed because the amount is concatenated into the SQL as a
                ' numeric literal; for example, "1,250.00" becomes "1250.00".
                .AMOUNT = Replace(txtAmount.Text, ",", "")
                .BALANCE = Replace(txtBalance.Text, ",", "")
                ' The temporary balance starts equal to the balance.
                .BALANCETEMP = Replace(txtBalance.Text, ",", "")
                .STARTDATE = dtpStart.Value.ToString("yyyyMMdd")
                .ENDDATE = dtpEnd.Value.ToString("yyyyMMdd")
                .YEAR = txtYear.Text
                .LASTUPDATE = DateTime.GetServerDateTime("yyyyMMdd", True)
                If ckbLend.Checked = True Then
                    .LENDFLAG = 1
                Else
                    .LENDFLAG = 0
                End If
                If ckbTransfer.Checked = True Then
                    .TRANSFERFLAG = 1
                Else
                    .TRANSFERFLAG = 0
                End If
                .APPROVERID = UserID
                .STATUS = 0
            End With

            ' After a successful save, Yes opens the budget split form with the new year, budget
            ' id and status, and this form closes whatever that form returns. No clears the boxes
            ' and closes with OK.
            If InsertBudget(_bg) Then
                If MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย vbCrLf ต้องการแบ่งงบประมาณในปีงบประมาณ {0} หรือไม่", txtYear.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Dim pop As New FrmBudgetManagement(txtYear.Text, _bg.BUDGETID, _bg.STATUS)
                    If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                    Me.Cursor = Cursors.Default
                    Me.Close()
                Else
                    clearText()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                ' On failure the form stays open with its input kept, so the user can retry; the
                ' tree node added above stays as well.
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads Patron.exe from the Patron folder under the application directory and looks up the
    ''' type &lt;assembly name&gt;.FrmPTSearch. The type is used only if it implements
    ''' ItfPatronSearch. Search type 0 returns a member id for the approver.
    ''' </summary>
    Private Sub btnApproverSearch_Click(sender As Object, e As EventArgs) Handles btnApproverSearch.Click
        Const sPatron = "Patron.exe"
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "Patron" & "\" & sPatron) Then
            Dim ass = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\" & "Patron" & "\" & sPatron)
            Dim ty As Type = ass.GetType(ass.GetName.Name & ".FrmPTSearch")
            Dim isAssigned As Boolean = GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(ty)
            If isAssigned Then
                Dim ptrn As BelsaVik.ItfPatronSearch = CType(System.Activator.CreateInstance(ty), BelsaVik.ItfPatronSearch)
                Dim ptrnFrm As Form = ptrn.getForm
                ptrn.sSearchType = 0
                If ptrnFrm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    UserID = ptrn.sMemberID
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Runs even when the search is cancelled or the file is missing, so the shown name always
        ' reflects the current UserID.
        txtApprover.Text = objPolicy.GetUserNameByMemberid(UserID)
    End Sub
    ''' <summary>
    ''' The Thai-name box switches the keyboard with 1 and every other box here uses 0.
    ''' </summary>
    Private Sub txtYear_GotFocus(sender As Object, e As EventArgs) Handles txtYear.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtNameTH_GotFocus(sender As Object, e As EventArgs) Handles txtNameTH.GotFocus
        objPolicy.ChangeKeyBoard(1)
    End Sub

    Private Sub txtNameeng_GotFocus(sender As Object, e As EventArgs) Handles txtNameENG.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtcode_GotFocus(sender As Object, e As EventArgs) Handles txtCode.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtamount_GotFocus(sender As Object, e As EventArgs) Handles txtAmount.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtbalance_GotFocus(sender As Object, e As EventArgs) Handles txtBalance.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' Accepts ASCII digits 0–9, backspace (8) and delete (127). Any other typed character is
    ''' marked Handled and never reaches the box.
    ''' </summary>
    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Dim intkey As Integer = Asc(e.KeyChar)
        If intkey >= 48 AndAlso intkey <= 57 Then '48-57
            Exit Sub
        End If
        If intkey = 8 Then '8
            Exit Sub
        End If
        If intkey = 127 Then '127
            Exit Sub
        End If
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Accepts ASCII control characters 0–31 (which include backspace and the Ctrl shortcuts),
    ''' comma, period, digits and delete; everything else is discarded.
    ''' </summary>
    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Dim intkey As Integer = Asc(e.KeyChar)
        If intkey >= 0 AndAlso intkey <= 31 Then
            Exit Sub
        End If
        If intkey = 44 Then '44
            Exit Sub
        End If
        If intkey = 46 Then '46
            Exit Sub
        End If
        If intkey >= 48 AndAlso intkey <= 57 Then '48-57
            Exit Sub
        End If
        If intkey = 127 Then '127
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Opens the source dialog empty in "add" mode. On OK it appends a row and adds the dialog's
    ''' amount to both the amount and the balance boxes.
    ''' </summary>
    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        Dim value As String = ""
        Try
            Dim pop As New FrmBudgetResourceDialog("add", "", "", "", "", "", "")
            If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Both totals are stored as "#,##0.00" text and parsed back with CDbl. For
                ' example, "1,000.00" plus 250 gives "1,250.00". An empty box counts as 0. The
                ' totals are computed before the row is added, so a parse failure adds nothing.
                Dim amountTotal As Double = If(txtAmount.Text = "", 0, CDbl(txtAmount.Text)) + CDbl(pop._Amount)
                Dim balanceTotal As Double = If(txtBalance.Text = "", 0, CDbl(txtBalance.Text)) + CDbl(pop._Amount)
                ' Column order: a blank row-number cell, the name, the amount as the dialog
                ' returned it, then the source id.
                anyData = New String() {"", objPolicy.ReTextToInsert(pop._Name), pop._Amount, pop._BGID}
                dgvBudgetSource.Rows.Add(anyData)
                value = CDbl(pop._Amount).ToString("#,##0.00")
                txtAmount.Text = amountTotal.ToString("#,##0.00")
                txtBalance.Text = balanceTotal.ToString("#,##0.00")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Subtracts the current row's amount from both boxes before removing the row; for example,
    ''' "1,250.00" minus a 250 row gives "1,000.00". With no current row, the exception shows the
    ''' select-a-row warning.
    ''' </summary>
    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles tsbDelete.Click
        Try
            If dgvBudgetSource.CurrentRow.IsNewRow = False Then
                Dim txt As String = ""
                ' The amount is parsed to Double and stored back as text, so the CDbl calls below
                ' parse a plain number.
                txt = CDbl(dgvBudgetSource.CurrentRow.Cells("ColAmount").Value.ToString)
                txtAmount.Text = (CDbl(txtAmount.Text) - CDbl(txt)).ToString("#,##0.00")
                txtBalance.Text = (CDbl(txtBalance.Text) - CDbl(txt)).ToString("#,##0.00")
                dgvBudgetSource.Rows.Remove(dgvBudgetSource.CurrentRow)
            End If
        Catch ex As Exception
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' CheckUnitname is given the column name and the year currently typed. It returns False for a
    ''' name already in use, and the box is then cleared so the duplicate cannot be saved.
    ''' </summary>
    Private Sub txtNameTH_Leave(sender As Object, e As EventArgs) Handles txtNameTH.Leave
        If txtNameTH.TextLength = 0 Then
            Exit Sub
        End If
        If objPolicy.CheckUnitname(objPolicy.ReTextToInsert(txtNameTH.Text), "UNITNAMETHAI", objPolicy.ReTextToInsert(txtYear.Text)) = False Then
            MessageBox.Show(getMessage("มีชื่องบประมาณภาษาไทย นี้แล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNameTH.Clear()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same uniqueness check as the Thai name, against UNITNAMEENG.
    ''' </summary>
    Private Sub txtNameENG_Leave(sender As Object, e As EventArgs) Handles txtNameENG.Leave
        If txtNameENG.TextLength = 0 Then
            Exit Sub
        End If
        If objPolicy.CheckUnitname(objPolicy.ReTextToInsert(txtNameENG.Text), "UNITNAMEENG", objPolicy.ReTextToInsert(txtYear.Text)) = False Then
            MessageBox.Show(getMessage("มีชื่องบประมาณภาษาอังกฤษ นี้แล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNameENG.Clear()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same uniqueness check, against UNITCODE.
    ''' </summary>
    Private Sub txtCode_Leave(sender As Object, e As EventArgs) Handles txtCode.Leave
        If txtCode.TextLength = 0 Then
            Exit Sub
        End If
        If objPolicy.CheckUnitname(objPolicy.ReTextToInsert(txtCode.Text), "UNITCODE", objPolicy.ReTextToInsert(txtYear.Text)) = False Then
            MessageBox.Show(getMessage("มีรหัสงบประมาณ นี้แล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtCode.Clear()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moves the end, last-use and last-transaction dates to start plus 364 days. For example,
    ''' 2022-10-01 gives 2023-09-30, but 2023-10-01 gives 2024-09-29 because that span contains 29
    ''' February.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(sender As Object, e As EventArgs) Handles dtpStart.ValueChanged
        dtpEnd.Value = dtpStart.Value.Date.AddDays(364)
        dtpLastUse.Value = dtpStart.Value.Date.AddDays(364)
        dtpLastTransac.Value = dtpStart.Value.Date.AddDays(364)
    End Sub

    ''' <summary>
    ''' Cancel also reports DialogResult.OK to the caller.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dialog is prefilled from the fields cached by SelectionChanged. On OK the row is removed
    ''' and the edited version is appended at the end, and RowPrePaint then renumbers the rows. Both
    ''' totals are recomputed from scratch, so the balance is reset to the amount.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            Dim value As String = "0"
            Dim pop As New FrmBudgetResourceDialog("edit", _Name, _Amount, "", "", _BGID, "")
            Dim _row As Integer = dgvBudgetSource.CurrentRow.Index
            If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
                anyData = New String() {"", objPolicy.ReTextToInsert(pop._Name), pop._Amount, pop._BGID}
                dgvBudgetSource.Rows.RemoveAt(_row)
                dgvBudgetSource.Rows.Add(anyData)
                For i = 0 To dgvBudgetSource.Rows.Count - 1
                    ' Running sum kept as text; for example, rows "1,000.00" and "250" give
                    ' "1250", which is shown as "1,250.00".
                    value = CDbl(value) + CDbl(dgvBudgetSource.Rows(i).Cells("ColAmount").Value.ToString)
                Next
                txtAmount.Text = CDbl(value).ToString("#,##0.00")
                txtBalance.Text = CDbl(value).ToString("#,##0.00")
            End If
        Catch ex As Exception
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการแก้ไข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' When there is no current row, the exception is swallowed and the previously cached values
    ''' stay.
    ''' </summary>
    Private Sub dgvBudgetSource_SelectionChanged(sender As Object, e As EventArgs) Handles dgvBudgetSource.SelectionChanged
        Try
            _Name = dgvBudgetSource.CurrentRow.Cells("ColBGSOURCENAME").Value.ToString
            _Amount = dgvBudgetSource.CurrentRow.Cells("ColAmount").Value.ToString
            _BGID = dgvBudgetSource.CurrentRow.Cells("ColBGID").Value.ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the 1-based position into the first cell only when it differs, so painting does not
    ''' keep rewriting the cell. After row 1 is removed, the former row 2 repaints as 1.
    ''' </summary>
    Private Sub dgvBudgetSource_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvBudgetSource.RowPrePaint
        If CStr(dgvBudgetSource.Rows(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgvBudgetSource.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' The edit column repeats the toolbar edit logic. The delete column acts only on Yes, and both
    ''' No and Cancel leave the grid unchanged.
    ''' </summary>
    Private Sub dgvBudgetSource_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBudgetSource.CellClick
        If dgvBudgetSource.Columns(e.ColumnIndex).Name = "ColEdit" Then
            Try
                Dim value As String = "0"
                Dim pop As New FrmBudgetResourceDialog("edit", _Name, _Amount, "", "", _BGID, "")
                Dim _row As Integer = dgvBudgetSource.CurrentRow.Index
                If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
                    anyData = New String() {"", objPolicy.ReTextToInsert(pop._Name), pop._Amount, pop._BGID}
                    dgvBudgetSource.Rows.RemoveAt(_row)
                    dgvBudgetSource.Rows.Add(anyData)
                    For i = 0 To dgvBudgetSource.Rows.Count - 1
                        value = CDbl(value) + CDbl(dgvBudgetSource.Rows(i).Cells("ColAmount").Value.ToString)
                    Next
                    txtAmount.Text = CDbl(value).ToString("#,##0.00")
                    txtBalance.Text = CDbl(value).ToString("#,##0.00")
                End If
            Catch ex As Exception
                MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการแก้ไข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End Try
        ElseIf dgvBudgetSource.Columns(e.ColumnIndex).Name = "ColDelete" Then
            If MessageBox.Show(getMessage("ยืนยันการลบแหล่งที่มาของงบประมาณ หรือไม่?"), "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Try
                    If dgvBudgetSource.CurrentRow.IsNewRow = False Then
                        Dim txt As String = ""
                        txt = CDbl(dgvBudgetSource.CurrentRow.Cells("ColAmount").Value.ToString)
                        txtAmount.Text = (CDbl(txtAmount.Text) - CDbl(txt)).ToString("#,##0.00")
                        txtBalance.Text = (CDbl(txtBalance.Text) - CDbl(txt)).ToString("#,##0.00")
                        dgvBudgetSource.Rows.Remove(dgvBudgetSource.CurrentRow)
                    End If
                Catch ex As Exception
                    MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same loading of Patron.exe as the approver search. Search type 1 returns an officer id,
    ''' which replaces PatronId and the name shown.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Const sPatron = "Patron.exe"
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "Patron" & "\" & sPatron) Then
            Dim ass = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\" & "Patron" & "\" & sPatron)
            Dim ty As Type = ass.GetType(ass.GetName.Name & ".FrmPTSearch")
            Dim isAssigned As Boolean = GetType(BelsaVik.ItfPatronSearch).IsAssignableFrom(ty)
            If isAssigned Then
                Dim ptrn As BelsaVik.ItfPatronSearch = CType(System.Activator.CreateInstance(ty), BelsaVik.ItfPatronSearch)
                Dim ptrnFrm As Form = ptrn.getForm
                ptrn.sSearchType = 1
                If ptrnFrm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    PatronId = ptrn.sOfficerID
                End If
            End If
        Else
            MessageBox.Show(getMessage("ไม่พบ Project Patron"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        txtPatron.Text = objPolicy.GetUserNameByOfficerid(PatronId)
    End Sub

    ''' <summary>
    ''' An empty year only warns. Otherwise the typed year is looked up with a bound parameter. If
    ''' the year already exists, Yes closes the form and No clears the box and puts focus back on
    ''' it. Any exception is swallowed without a message.
    ''' </summary>
    Private Sub txtYear_Leave(sender As Object, e As EventArgs) Handles txtYear.Leave
        Try
            If txtYear.TextLength = 0 Then
                MessageBox.Show(getMessage("กรุณาระบุปีงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            lblWarnYear.Text = "*"
            Dim syear As String = ""
            strSQL = "SELECT YEAR FROM LIB_ACQBUDGET WHERE YEAR=:YEAR"
            Dim objDb As New DbExecute
            If objDb.OpenConn Then
                Try
                    Dim cmd As OracleCommand = objDb.Conn.CreateCommand
                    cmd.BindByName = True
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add("YEAR", OracleDbType.Varchar2).Value = txtYear.Text
                    Dim result As Object = cmd.ExecuteScalar()
                    ' ExecuteScalar gives Nothing when no row matches and DBNull for a null value,
                    ' and both leave syear empty.
                    If result IsNot Nothing AndAlso Not IsDBNull(result) Then
                        syear = result.ToString
                    End If
                Finally
                    ' The connection is closed even when the query throws; that exception then
                    ' reaches the outer Catch.
                    objDb.CloseConn()
                End Try
            End If
            If syear = "" Or syear Is Nothing Then
                Exit Sub
            Else
                If syear = txtYear.Text Then

                    If MessageBox.Show(getMessage("มีการตั้งค่างบประมาณปี {0} อยู่แล้ว vbCrLf ต้องการกลับไปยังรายการงบประมาณหรือไม่", syear), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtYear.Clear()
                        txtYear.Select()
                        Exit Sub
                    End If

                End If
            End If


        Catch ex As Exception

        End Try
    End Sub
End Class
