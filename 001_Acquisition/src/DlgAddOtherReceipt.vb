''' <summary>
''' A Windows Forms dialog that records an "other" receipt examination and charges its amount to a
''' budget chosen by the user. The constructor loads the default examining team into ExaTeam and
''' fills the team grid, and the team toolbar buttons replace or reload that team. btnSearch_Click
''' stores the chosen budget in BUDGETID, UPID and UNITID. btnSave_Click checks the inputs and calls
''' Cut_Budget, which writes the invoice, the examine row, the budget transactions, the balance
''' updates and the team history in one Oracle transaction. On success the dialog closes with OK and
''' the caller reads the charged amount through addReceipt.
''' </summary>
Public Class DlgAddOtherReceipt

    ''' <summary>
    ''' Used as the second segment of the numbered error codes, such as 06.formId.1.1, shown in this
    ''' form's message boxes.
    ''' </summary>
    Dim formId As Integer = GlobalVar._DlgAddOtherReceipt
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    Dim objResource As New Resource


    Dim sum As Double = 0
    Dim strSQL As String = ""
    Dim acqList As String = ""
    ''' <summary>
    ''' Assigned only inside Cut_Budget, after the invoice and examine inserts have run but before
    ''' the commit.
    ''' </summary>
    Dim cutMoney As Double
    ''' <summary>
    ''' BUDGETID, UPID and UNITID are set together by btnSearch_Click and passed to Policy by
    ''' Cut_Budget; btnSave_Click refuses to save while UPID is empty.
    ''' </summary>
    Dim BUDGETID As String = ""
    Dim UPID As String = ""
    Dim UNITID As String = "" 'หน่วยงานที่ใช้งบประมาณ
    ''' <summary>
    ''' Holds a team id that is put unquoted into SQL and converted with CInt, so it must be numeric
    ''' text.
    ''' </summary>
    Dim ExaTeam As String = ""
    Dim defaultExateam As String = "" 'คณะกรรมการตรวจรับเริ่มต้น

    ''' <summary>
    ''' The setter ignores its value, so callers can only read the amount that Cut_Budget charged.
    ''' </summary>
    Public Property addReceipt As Double
        Get
            Return cutMoney
        End Get
        Set(value As Double)

        End Set
    End Property


    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim DB As New BelsaVik.Database.DbExecute
        ' Selects the team flagged both default and in use; defaultExateam keeps a copy of that
        ' id.
        strSQL = "SELECT EXCTEAMID FROM LIB_ACQEXAMINTEAM WHERE DEFAULTFLAG=1 AND USEFLAG=1"
        ExaTeam = DB.GetResult(strSQL)
        defaultExateam = ExaTeam
        Query_ExamineTeam()
    End Sub

    Private Sub Query_ExamineTeam()
        Try
            Dim DT As New DataTable
            ' CInt throws if ExaTeam is empty or not numeric; the Catch below shows error
            ' 06.formId.1.1.
            DT = objPolicy.GetExamineTeam(CInt(ExaTeam))

            ' With no rows, the label and grid keep whatever they showed before.
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then
                Exit Sub
            End If

            ' The team description is read from the first row, and each row is one team member.
            lblTeam.Text = DT.Rows(0)("EXCTEAMDESC").ToString
            dgvInteam.Rows.Clear()
            For i As Integer = 0 To DT.Rows.Count - 1
                ' Cells are the running number, member name, position name, member id and position
                ' id; Cut_Budget reads the last two by column name.
                dgvInteam.Rows.Add(New Object() {(i + 1).ToString, DT.Rows(i)("fnamethai").ToString, DT.Rows(i)("positionnamethai").ToString, DT.Rows(i)("memberid").ToString, DT.Rows(i)("positionid").ToString})
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Same filter as txtAmount_KeyPress: control characters, comma, period, digits and 127 pass,
    ''' and any other key is swallowed.
    ''' </summary>
    Private Sub txtTransfer_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim charCode As Integer = Asc(e.KeyChar)

        ' Allow control characters
        ' 0 is null, 8 is backspace
        If charCode >= 0 AndAlso charCode <= 31 Then
            Return
        End If

        ' Allow comma
        If charCode = 44 Then
            Return
        End If

        ' Allow period
        If charCode = 46 Then
            Return
        End If

        ' Allow numbers
        If charCode >= 48 AndAlso charCode <= 57 Then
            Return
        End If

        ' 127 is the delete character.
        If charCode = 127 Then
            Return
        End If

        ' User intended to enter other character that we block from entering
        e.Handled = True

    End Sub
    ''' <summary>
    ''' Same character filter as txtTransfer_KeyPress.
    ''' </summary>
    Private Sub txtTax_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim charCode As Integer = Asc(e.KeyChar)

        ' Allow control characters
        ' 0 is null, 8 is backspace
        If charCode >= 0 AndAlso charCode <= 31 Then
            Return
        End If

        ' Allow comma
        If charCode = 44 Then
            Return
        End If

        ' Allow period
        If charCode = 46 Then
            Return
        End If

        ' Allow numbers
        If charCode >= 48 AndAlso charCode <= 57 Then
            Return
        End If

        If charCode = 127 Then
            Return
        End If

        ' User intended to enter other character that we block from entering
        e.Handled = True

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closing with Retry lets the caller tell a cancel apart from a saved receipt, which
        ' returns OK.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Function Cut_Budget() As Boolean
        Dim DT As New DataTable
        ' Server date as yyyyMMdd; the same date and time are stamped on the examine row and the
        ' history rows.
        Dim dtpDateIn As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim dtpTimeIn As String = objClass.GetServerTime()
        ' The invoice id is created before the connection opens and is put unquoted into both the
        ' invoice and examine inserts, linking them.
        Dim invoiceID As String = objResource.Gen_INVOICEID
        Dim DB As New BelsaVik.Database.DbExecute
        With DB
            ' If the connection fails to open, nothing is written and the function falls through
            ' to Return False without a message.
            If .OpenConn(Nothing) = True Then
                Dim oCmd As Oracle.ManagedDataAccess.Client.OracleCommand = DB.Conn.CreateCommand
                Dim oTran As Oracle.ManagedDataAccess.Client.OracleTransaction
                ' oCmd and pCmd share this transaction, so every insert and balance update commits
                ' or rolls back as one unit.
                oTran = DB.Conn.BeginTransaction()
                oCmd.Transaction = oTran
                Dim pCmd As Oracle.ManagedDataAccess.Client.OracleCommand = DB.Conn.CreateCommand
                pCmd.Transaction = oTran
                ' BindByName makes :INVCODE, :NOTE and :EXCNO match parameters by name, not by
                ' position.
                pCmd.BindByName = True

                Try
                    'INSERT INVOICE
                    strSQL = "insert into lib_acqinvoice(INVID,INVCODE,INVDATE)"
                    strSQL &= " values("
                    strSQL &= invoiceID & ",:INVCODE"
                    strSQL &= ",'" & dtpINVDate.Value.ToString("yyyMMdd") & "'"
                    strSQL &= ")"
                    pCmd.CommandText = strSQL
                    pCmd.Parameters.Clear()
                    pCmd.Parameters.Add("INVCODE", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = txtInvoice.Text
                    pCmd.ExecuteNonQuery()

                    'GET KEY INVOICE
                    ' The examine row is linked to the invoice just inserted, whose id is invoiceID.
                    Dim invid As String = invoiceID

                    'INSERT TO LIB_ACQOTHEREXAMINE
                    strSQL = "insert into LIB_ACQOTHEREXAMINE(EXCDATE,EXCTIME,INVID,STATUS,NOTE,PRICE,EXCNO,EXCTEAMID,OFFICERID,UPID)"
                    strSQL &= " values("
                    strSQL &= "'" & dtpDateIn & "','" & dtpTimeIn & "'," & invid & ",1"
                    strSQL &= ",:NOTE"
                    ' CDbl parses the formatted text and the round trip removes the separators, so
                    ' "1,234.50" is written as 1234.5.
                    strSQL &= "," & Replace(CStr(CDbl(txtAmount.Text)), ",", "")
                    strSQL &= ",:EXCNO"
                    strSQL &= "," & ExaTeam
                    strSQL &= "," & BelsaVik.Member.Users.UserID
                    strSQL &= " ," & UPID
                    strSQL &= ")"
                    pCmd.CommandText = strSQL
                    pCmd.Parameters.Clear()
                    pCmd.Parameters.Add("NOTE", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = txtNote.Text
                    pCmd.Parameters.Add("EXCNO", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = txtExcNo.Text
                    pCmd.ExecuteNonQuery()

                    'CUT การใช้งบประมาณ
                    cutMoney = CDbl(Replace(CStr(CDbl(txtAmount.Text)), ",", ""))
                    ' Writes transaction code 16, then the "temp" balance, then code 17, then the
                    ' "real" balance, all for the same amount and the same UPID.
                    strSQL = objPolicy.INSERT_TRANSACTION("", UNITID, BUDGETID, cutMoney, "16", txtExcNo.Text, "ตรวจรับอื่นๆ", oCmd, UPID, False)
                    oCmd.CommandText = strSQL
                    oCmd.ExecuteNonQuery()

                    strSQL = objPolicy.UpdateBalance(UPID, cutMoney, "temp", oCmd)
                    oCmd.CommandText = strSQL
                    oCmd.ExecuteNonQuery()

                    strSQL = objPolicy.INSERT_TRANSACTION("", UNITID, BUDGETID, cutMoney, "17", txtExcNo.Text, "ตรวจรับอื่นๆ", oCmd, UPID, False)
                    oCmd.CommandText = strSQL
                    oCmd.ExecuteNonQuery()

                    strSQL = objPolicy.UpdateBalance(UPID, cutMoney, "real", oCmd)
                    oCmd.CommandText = strSQL
                    oCmd.ExecuteNonQuery()


                    'ADD INTEAM HISTORY
                    For Each row As DataGridViewRow In dgvInteam.Rows
                        strSQL = "INSERT INTO LIB_ACQINTEAMHISTORY(EXCTEAMID,OFFICERID,POSITION,EXCNO,EXCDATE)"
                        strSQL &= " values(" & ExaTeam & "," & row.Cells("Colmemberid").Value.ToString
                        strSQL &= "," & row.Cells("Colpositionid").Value.ToString
                        strSQL &= ",:EXCNO"
                        strSQL &= ",'" & dtpDateIn & "'"
                        strSQL &= " )"
                        pCmd.CommandText = strSQL
                        pCmd.Parameters.Clear()
                        pCmd.Parameters.Add("EXCNO", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = txtExcNo.Text
                        pCmd.ExecuteNonQuery()
                    Next

                    'End Transaction
                    oTran.Commit()

                    .CloseConn(Nothing)
                    Return True
                Catch ex As Exception
                    ' The rollback undoes the invoice and examine inserts already made, and False
                    ' keeps the dialog open with its inputs.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    oTran.Rollback()
                    .CloseConn(Nothing)
                    Return False
                End Try
            End If
        End With

        Return False
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The receipt number, invoice number and budget are checked in that order; the first
        ' missing one stops the save.
        If txtExcNo.Text.Trim = "" Then
            MessageBox.Show("โปรดระบุเลขที่ใบตรวจรับ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtInvoice.Text.Trim = "" Then
            MessageBox.Show("โปรดระบุเลขที่ใบเสร็จ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' UPID is set only by choosing a budget in btnSearch_Click.
        If UPID = "" Then
            MessageBox.Show("โปรดเลือกงบประมาณที่ใช้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("ยืนยันการบันทึกข้อมูลหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' When Cut_Budget fails, it has already shown its error, and the dialog stays open.
            If Cut_Budget() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub


    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            ' Offers budgets of the current budget year; any exception here is swallowed without a
            ' message.
            Dim d As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
            If d.ShowDialog = Windows.Forms.DialogResult.OK Then
                BUDGETID = d._BudgetID
                UPID = d._UPID
                UNITID = d._Unitid
                txtBudget.Text = d._NameTH & " " & d._Year
                ' Balances are shown with two decimals and thousands separators, e.g. 1234.5
                ' becomes "1,234.50".
                txtBTemp.Text = CDbl(d._BalanceTemp).ToString("#,##0.00")
                txtBalance.Text = CDbl(d._Balance).ToString("#,##0.00")
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tsnEnew_Click(sender As Object, e As EventArgs) Handles tsnEnew.Click
        Dim d As New DlgSelectExaminTeam
        If d.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The team picked in the selector replaces ExaTeam, and the grid is reloaded from it.
            ExaTeam = d._ExTeam
            Query_ExamineTeam()
        End If
    End Sub

    Private Sub tsbEedit_Click(sender As Object, e As EventArgs) Handles tsbEedit.Click
        ' Opens the current team for editing and reloads the grid only when the editor returns OK.
        Dim d As New DlgPOAcqAddExamin(ExaTeam, DlgPOAcqAddExamin.OpenMode.Edit_Record)
        If d.ShowDialog = Windows.Forms.DialogResult.OK Then
            Query_ExamineTeam()
        End If
    End Sub

    Private Sub tsbEdefault_Click(sender As Object, e As EventArgs) Handles tsbEdefault.Click
        Try
            ' Uses the same query as the constructor, so the grid returns to the default team;
            ' failures show code 06.formId.3.1.
            strSQL = "select excteamid from lib_acqexaminteam where defaultflag=1 and useflag=1"
            Dim DB As New BelsaVik.Database.DbExecute
            ExaTeam = DB.GetResult(strSQL)
            Query_ExamineTeam()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        Dim charCode As Integer = Asc(e.KeyChar)

        ' Allow control characters
        ' 0 is null, 8 is backspace
        If charCode >= 0 AndAlso charCode <= 31 Then
            Return
        End If

        ' Allow comma
        If charCode = 44 Then
            Return
        End If

        ' Allow period
        If charCode = 46 Then
            Return
        End If

        ' Allow numbers
        If charCode >= 48 AndAlso charCode <= 57 Then
            Return
        End If

        If charCode = 127 Then
            Return
        End If

        ' User intended to enter other character that we block from entering
        e.Handled = True
    End Sub

    Private Sub txtAmount_Leave(sender As Object, e As EventArgs) Handles txtAmount.Leave
        Try
            ' An empty field becomes "0.00" and skips the checks below.
            If txtAmount.TextLength = 0 Then
                txtAmount.Text = "0.00"
                Exit Sub
            End If
            ' The text is passed through ReTextToInsert before the numeric check.
            txtAmount.Text = objClass.ReTextToInsert(txtAmount.Text)
            If IsNumeric(txtAmount.Text) = False Then
                MessageBox.Show(getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtAmount.Clear()
                ' BeginInvoke runs Select after the Leave event finishes, so focus goes back to
                ' the cleared box.
                BeginInvoke(New MethodInvoker(AddressOf txtAmount.Select))
                Exit Sub
            End If
            ' Reformats e.g. "1234.5" as "1,234.50", which Cut_Budget parses back with CDbl.
            txtAmount.Text = CDbl(txtAmount.Text).ToString("#,##0.00")
        Catch ex As Exception

        End Try
    End Sub

End Class
