' A dialog for choosing a budget source and entering an amount. The constructor's mode decides
' what happens when the user presses Save. In "add" and "edit" the dialog only checks the input
' and closes with OK, and the caller then reads _Name, _Amount and _BGID. In "save" it asks the
' user to confirm, then AddBudgetSource adds the amount to the fund and to the unit policy and
' writes history and transaction rows, all in one Oracle transaction. The amount box filters
' keystrokes as they are typed and is reformatted to "#,##0.00" when focus leaves it.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Dates
Imports BelsaVik.Member

Public Class FrmBudgetResourceDialog
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 149
    ''' <summary>
    ''' Shared by every query in AddBudgetSource, and each statement overwrites it in turn.
    ''' </summary>
    Private strSQL As String = ""


    Dim objPolicy As New AcqPolicy
    Dim _Mode As String = ""
    ''' <summary>
    ''' In "save" mode this field, _budgetname, _upid and _unitid are filled by the constructor and
    ''' then used by the confirmation prompt and AddBudgetSource.
    ''' </summary>
    Dim _BudgetID As String = ""
    Dim BGSOURCEID As String = ""
    Dim sBalanceTemp As String = ""
    Dim sourceBudget As String = ""
    Dim curAmount As String = ""
    Dim _budgetname As String = ""
    Dim _upid As String = ""
    Dim _unitid As String = ""
    ''' <summary>
    ''' Mode strings are compared case-sensitively. Any other mode leaves the title and text boxes
    ''' as the designer set them. name and amount are used only in "edit", while id, bgid and unitid
    ''' are kept only in "save".
    ''' </summary>
    Public Sub New(ByVal mode As String, ByVal name As String, ByVal amount As String, ByVal id As String, ByVal balancetemp As String, ByVal bgid As String, Optional ByVal unitid As String = "")
        ' This call is required by the designer.

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Mode = mode
        If _Mode = "add" Then
            Me.Text = getMessage("เพิ่มแหล่งที่มาของงบประมาณ")
            txtResourceName.Text = ""
            txtAmount.Text = ""
        ElseIf _Mode = "edit" Then
            Me.Text = getMessage("แก้ไขแหล่งที่มาของงบประมาณ")
            txtResourceName.Text = name
            txtAmount.Text = amount
        ElseIf _Mode = "save" Then
            Me.Text = getMessage("เพิ่มแหล่งที่มาของงบประมาณ")
            _budgetname = name
            _upid = id
            _BudgetID = bgid
            _unitid = unitid
            txtResourceName.Text = ""
            txtAmount.Text = ""
        End If
        ' The combo must be bound before the "edit" branch below can select bgid. Binding also
        ' selects the 999 placeholder by default.
        Load_BudgetSource()
        If _Mode = "edit" Then
            ' Converted to Decimal so it matches the value type, like the placeholder CDec(999) in
            ' Load_BudgetSource.
            If bgid <> "" Then cmbBudgetSource.SelectedValue = CDec(bgid)
            ' Setting SelectedValue fires cmbBudgetSource_SelectedIndexChanged, which overwrites
            ' the name box with the combo text, so the caller's name is put back afterwards.
            txtResourceName.Text = name
        End If
        sBalanceTemp = balancetemp
    End Sub
    Public Property _Name() As String
        Get
            Return txtResourceName.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Returns the text as reformatted by txtAmount_Leave, for example "1,500.00" rather than
    ''' "1500".
    ''' </summary>
    Public Property _Amount() As String
        Get
            Return txtAmount.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Returns "999" while the placeholder is still selected. If nothing was bound, SelectedValue
    ''' is Nothing and ToString throws.
    ''' </summary>
    Public Property _BGID() As String
        Get
            Return cmbBudgetSource.SelectedValue.ToString
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Private Sub Load_BudgetSource()
        Try
            Dim dt As New DataTable
            Dim row As DataRow
            Lang = Lang.ToUpper
            dt = objPolicy.GetBudgetSource()
            ' When GetBudgetSource returns no rows, the combo is left unbound and gets no
            ' placeholder.
            If dt.Rows.Count > 0 Then
                row = dt.NewRow
                ' The placeholder row is added last with id "999", which btnSave_Click treats as
                ' "no source chosen".
                row.Item("BGSOURCEID") = "999"
                row.Item("BGSOURCENAME") = getMessage("[กรุณาเลือกแหล่งที่มาของงบประมาณ]")
                dt.Rows.Add(row)

                cmbBudgetSource.DataSource = dt
                cmbBudgetSource.DisplayMember = dt.Columns("BGSOURCENAME").ToString
                cmbBudgetSource.ValueMember = dt.Columns("BGSOURCEID").ToString
                cmbBudgetSource.SelectedValue = CDec(999)

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' The checks run in order: source chosen, amount not empty, amount not zero. The first one
    ''' that fails shows a message and focuses its control, and the dialog stays open.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If cmbBudgetSource.SelectedValue.ToString = "999" Then
            MessageBox.Show(getMessage("กรุณาระบุแหล่งที่มาของงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmbBudgetSource.Select()
        Else
            If txtAmount.TextLength = 0 Then
                MessageBox.Show(getMessage("กรุณาระบุจำนวนเงิน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtAmount.Focus()
            Else
                ' An empty box left by tabbing becomes "0.00" in txtAmount_Leave, so it is
                ' rejected here rather than by the length check.
                If CDbl(txtAmount.Text) = 0 Then
                    MessageBox.Show(getMessage("กรุณาระบุจำนวนเงิน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtAmount.Focus()
                Else
                    If sBalanceTemp <> "" Then
                    End If

                    ' If the user answers No, or AddBudgetSource returns False, DialogResult stays
                    ' unset and the dialog stays open for another try.
                    If _Mode = "save" Then
                        If MessageBox.Show("ยืนยันการเพิ่มข้อมูลแหล่งงบประมาณสำหรับ " & vbCrLf & "งบประมาณ : " & _budgetname & vbCrLf & "จำนวนเงิน : " + txtAmount.Text + " บาท หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            If AddBudgetSource(_BudgetID, _upid) Then
                                MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                            End If
                        End If
                    Else
                        ' In "add" and "edit" the result is returned once validation passes.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds the entered amount to the fund row and to the unit's policy row. New totals are computed
    ''' by the database from the current row values. Example: fund amount 10,000 and balance 4,000 plus an
    ''' entry of 1,500 are written as 11,500 and 5,500. Returns True only after Commit.
    ''' </summary>
    Private Function AddBudgetSource(ByVal budgetid As String, ByVal upid As String) As Boolean
        ' curdate is written as both lastupdate and actdate, and curtime as the history time. Both
        ' come from the server, not the local clock.
        Dim curdate As String = DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim curtime As String = objPolicy.GetServerTime()

        Dim db As DbExecute = New DbExecute
        Dim dtBudget As New DataTable
        ' These reads happen before the connection is opened and outside the transaction. Rows(0)
        ' requires that a matching row exists.
        strSQL = "select * from lib_acqbudget where budgetid=" & budgetid & ""
        dtBudget = db.GetRows(strSQL)
        Dim amountFund As Double = CDbl(dtBudget.Rows(0)("amount").ToString)
        Dim balanceFund As Double = CDbl(dtBudget.Rows(0)("balance").ToString)

        Dim dt As New DataTable
        ' parentup=0 limits the read to the top-level policy row for this unit and budget.
        strSQL = "select * from lib_acqunitpolicy where upid=" & upid & " and parentup=0 and budgetid=" & budgetid & ""
        dt = db.GetRows(strSQL)
        Dim amount As Double = CDbl(dt.Rows(0)("amount").ToString)
        Dim balance As Double = CDbl(dt.Rows(0)("balance").ToString)
        Dim balancetemp As Double = CDbl(dt.Rows(0)("balancetemp").ToString)

        ' If the connection cannot be opened, the function falls through and returns False without
        ' showing a message.
        If db.OpenConn Then
            Dim TRANS As OracleTransaction
            Dim cmd As OracleCommand
            cmd = db.Conn.CreateCommand
            ' One command and one transaction carry all four statements, so they commit or roll
            ' back together.
            TRANS = db.Conn.BeginTransaction
            cmd.Transaction = TRANS

            Try
                '***เพิ่มงบประมาณเข้ากองทุน
                strSQL = "update lib_acqbudget set"
                strSQL += " amount=amount+:amount"
                strSQL += " ,balance=balance+:balance"
                strSQL += " ,lastupdate=:lastupdate"
                strSQL += " where budgetid=:budgetid"
                cmd.CommandText = strSQL
                cmd.Parameters.Add("amount", CDbl(txtAmount.Text))
                cmd.Parameters.Add("balance", CDbl(txtAmount.Text))
                cmd.Parameters.Add("lastupdate", curdate)
                cmd.Parameters.Add("budgetid", budgetid)
                cmd.ExecuteNonQuery()
                ' The command is reused for the next statement, so its parameters are cleared.
                ' OracleCommand binds by position by default, so the order of Parameters.Add must
                ' follow the order of the placeholders.
                cmd.Parameters.Clear()

                '**อัพเดตยอดงบประมาณของหน่วยงาน
                strSQL = "update lib_acqunitpolicy set"
                strSQL += " amount=amount+:amount"
                strSQL += " ,balance=balance+:balance"
                strSQL += " ,balancetemp=balancetemp+:balancetemp"
                ' This filter uses only upid and budgetid, unlike the read above, which also
                ' checks parentup=0.
                strSQL += " where upid=:upid and budgetid=:budgetid"
                cmd.CommandText = strSQL
                cmd.Parameters.Add("amount", CDbl(txtAmount.Text))
                cmd.Parameters.Add("balance", CDbl(txtAmount.Text))
                cmd.Parameters.Add("balancetemp", CDbl(txtAmount.Text))
                cmd.Parameters.Add("upid", upid)
                cmd.Parameters.Add("budgetid", budgetid)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

                'อัพเดตประวัติธุรกรรม
                strSQL = "INSERT INTO LIB_ACQBUDGETHISTORY (BDGACTID, BUDGETID, OFFICERID, ACTDATE, ACTTIME)"
                strSQL += " VALUES("
                strSQL += "4"
                strSQL += ",:budgetid"
                strSQL += ",:officerid"
                strSQL += ",:actdate"
                strSQL += ",:acttime" & ")"
                cmd.CommandText = strSQL
                cmd.Parameters.Add("budgetid", budgetid)
                cmd.Parameters.Add("officerid", Users.UserID)
                cmd.Parameters.Add("actdate", curdate)
                cmd.Parameters.Add("acttime", curtime)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

                ' objPolicy.INSERT_TRANSACTION builds the SQL text for the transaction row from
                ' the unit, budget, amount, source name (passed through ReTextToInsert) and source
                ' id. The row is then run on the same command and transaction.
                strSQL = objPolicy.INSERT_TRANSACTION("", _upid, _unitid, _BudgetID, CDbl(txtAmount.Text), "1", "", objPolicy.ReTextToInsert(cmbBudgetSource.Text), cmbBudgetSource.SelectedValue.ToString, cmd)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                ' The commit happens only after all four statements succeed. The Finally block
                ' still runs after Return True.
                TRANS.Commit()
                db.CloseConn()
                Return True
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Every statement already run in this transaction is undone, and the function then
                ' returns False.
                TRANS.Rollback()
            Finally
                db.CloseConn()
            End Try
        End If

        Return False
    End Function
    ''' <summary>
    ''' Lets through control characters 0–31 such as backspace, plus comma, period, digits 0–9 and
    ''' 127, and drops every other keystroke. Pasted text skips this filter and is checked in
    ''' txtAmount_Leave.
    ''' </summary>
    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Dim sCode As Integer = Asc(e.KeyChar)

        If sCode >= 0 And sCode <= 31 Then Exit Sub
        If sCode = 44 Then Exit Sub
        If sCode = 46 Then Exit Sub '.
        If sCode >= 48 And sCode <= 57 Then Exit Sub
        If sCode = 127 Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub txtResourceName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResourceName.GotFocus
        ' objPolicy.ChangeKeyBoard is called with 1 for the name box and 0 for the amount box.
        objPolicy.ChangeKeyBoard(1)
    End Sub
    Private Sub txtAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        objPolicy.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' ReTextToInsert runs first, then the numeric and sign checks. For example, "1500" becomes
    ''' "1,500.00", while "-5" or "abc" are cleared with a message and focus returns. Any exception
    ''' raised here is ignored.
    ''' </summary>
    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        Try
            If txtAmount.TextLength <> 0 Then
                txtAmount.Text = objPolicy.ReTextToInsert(txtAmount.Text)
                If IsNumeric(txtAmount.Text) Then
                    If CDbl(txtAmount.Text) <= 0 Then
                        MessageBox.Show(getMessage("ระบุจำนวนเงินที่มากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtAmount.Clear()
                        txtAmount.Focus()
                    Else
                        txtAmount.Text = CDbl(txtAmount.Text).ToString("#,##0.00")
                    End If
                Else
                    MessageBox.Show(getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtAmount.Clear()
                    txtAmount.Focus()
                End If
            Else
                txtAmount.Text = "0.00"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel sets Retry rather than Cancel, so callers have to test for Retry to detect it.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selecting a source copies its display name into the name box, so _Name follows the combo.
    ''' Selecting the placeholder copies the placeholder text.
    ''' </summary>
    Private Sub cmbBudgetSource_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbBudgetSource.SelectedIndexChanged
        txtResourceName.Text = cmbBudgetSource.Text.ToString
    End Sub
End Class
