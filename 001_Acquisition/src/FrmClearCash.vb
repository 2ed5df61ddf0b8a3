' Clears a cash advance identified by a document id: it loads the advance, the vendor list and the
' advance's received items, then works out the amount used and the difference against the amount
' borrowed. The constructor fills the form in a fixed order. Load_BRCDetail must fill txtBorrowing
' and the budget ids before Load_resource compares totals and Save_ClearCash posts fees.
' txtFee_Leave recomputes the totals from the shared sum field whenever the fee changes. Saving
' updates the advance row and, for a nonzero fee, posts two transaction rows and two balance
' updates, all in one Oracle transaction.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database

Public Class FrmClearCash
    Inherits _inheritForm
    Implements ItfAcquisition

    ''' <summary>
    ''' Passed as the second part of every error code shown below, in the form
    ''' "06.formID.method.step".
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmClearCash

    Dim strSQL As String = ""
    Dim objClass As New AcqClass

    Dim objCash As New Cash
    Dim objResource As New Resource
    Dim objPolicy As New Policy
    Dim objBudget As New Budget
    Dim objVendor As New Vendor
    Dim objDocclass As New AcqDocumentClass
    ''' <summary>
    ''' Item total (eprice × qty per row) that Load_resource accumulates; txtFee_Leave adds the fee
    ''' to it to rebuild txtUse. It is not reset before adding, so it stays correct only while
    ''' Load_resource runs once.
    ''' </summary>
    Dim sum As Double = 0
    Dim Rdt As New DataTable
    ''' <summary>
    ''' Id of the advance being cleared, set by the constructor and bound as :brcid in every query
    ''' and in the save.
    ''' </summary>
    Dim BRCID As String = ""

    Private List As ArrayList
    Dim UNITID As String = ""
    ''' <summary>
    ''' UNITID, BUDGETID and UPID stay empty unless Load_BRCDetail finds a budget row for the
    ''' advance's upid; Save_ClearCash passes them to the fee transactions.
    ''' </summary>
    Dim BUDGETID As String = ""
    Dim UPID As String = ""

    Public ReadOnly Property getForm As Form Implements ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property
    Public WriteOnly Property ParentPanel As Panel Implements ItfAcquisition.ParentPanel
        Set(value As Panel)

        End Set
    End Property

    ''' <summary>
    ''' Order matters: vendors must be bound before Load_resource selects the items' vendor, and
    ''' txtBorrowing must be filled before Load_resource compares it with the used amount.
    ''' </summary>
    Public Sub New(ByVal docid As String)
        ' This call is required by the designer.
        InitializeComponent()
        BRCID = docid
        Load_Vendor()
        Load_BRCDetail()
        Load_resource()
    End Sub
    Private Sub Load_Vendor()
        Try


            Dim dt As New DataTable
            ' Empty filters are passed for all four arguments of the vendor query.
            strSQL = objVendor.QueryVendor("", "", "", "")
            Dim db As New DbExecute

            dt = db.GetRows(strSQL)
            ' With no vendors the combo stays unbound and no error is shown.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            Else
                cmbVendor.DataSource = dt
                cmbVendor.DisplayMember = dt.Columns("VDNAME").ToString
                cmbVendor.ValueMember = dt.Columns("VDID").ToString
                ' btnSave_Click treats a selected value of "0" as "no vendor chosen", so the combo
                ' starts in that state.
                SelectValue(cmbVendor, "0")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "",
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub Load_BRCDetail()
        Try
            Dim db As New DbExecute
            Dim dt As New DataTable
            Dim dt2 As New DataTable
            strSQL = "select * from lib_acqborrowingcash where brcid=:brcid"
            ' GetRowsByBrcid returns Nothing when the connection cannot be opened; the Nothing
            ' check below then ends the load quietly.
            dt = GetRowsByBrcid(db, strSQL)
            If db.GetError = "" Then
                If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                    Exit Sub
                Else
                    txtBRCID.Text = dt.Rows(0)("brcid").ToString
                    txtBrcNo.Text = dt.Rows(0)("brcno").ToString
                    txtResponse.Text = objClass.GetUserNameByMemberid(dt.Rows(0)("RESPONSIBLE").ToString)
                    ' CDbl throws on a null or non-numeric total, and the catch below reports it
                    ' with step code 2.1.
                    txtBorrowing.Text = CDbl(dt.Rows(0)("totalborrowing").ToString).ToString("#,##0.00")
                    dt2 = objBudget.QueryBudgetNamebyUpid(dt.Rows(0)("upid").ToString, "")
                    ' If no budget row matches the upid, the budget name and the three ids stay
                    ' empty.
                    If dt2.Rows.Count > 0 Then
                        txtBName.Text = dt2.Rows(0)("unitnamethai").ToString
                        BUDGETID = dt2.Rows(0)("budgetid").ToString
                        UNITID = dt2.Rows(0)("unitid").ToString
                        UPID = dt.Rows(0)("upid").ToString
                    End If
                End If
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.ToString, "",
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Load_resource()
        Try
            Dim db As New DbExecute
            Dim dt As New DataTable
            Dim strItem As String = ""
            ' Joins the advance to its borrowed items and their acquisition items, keeping only
            ' items whose processid is 602.
            strSQL = "select ci.acqitemid,i.vdid from lib_acqborrowingcash c,lib_acqborrowingitem ci,lib_acqitem i"
            strSQL &= " where ci.acqitemid=i.acqitemid and c.brcid=ci.brcid and c.brcid=:brcid"
            strSQL &= " and i.processid = 602"
            dt = GetRowsByBrcid(db, strSQL)
            If db.GetError = "" Then
                If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                    ' None of the borrowing's copies is received yet: there is nothing to clear.
                    Exit Sub
                Else
                    ' The first row's vendor becomes the selected vendor, even if later rows name
                    ' other vendors.
                    SelectValue(cmbVendor, dt.Rows(0)("vdid").ToString)
                    For i As Integer = 0 To dt.Rows.Count - 1
                        strItem &= dt.Rows(i)("acqitemid").ToString & ","
                    Next
                    ' Drops the trailing comma, e.g. "11,12," becomes "11,12", to form the id list
                    ' passed to the query below.
                    strItem = Mid(strItem, 1, Len(strItem) - 1)

                End If
                ' Rdt holds the display rows for the grid; its columns feed both the grid cells
                ' and the running sum.
                Rdt = objCash.QueryAcqItemForClearCash("602", strItem)
                If Rdt Is Nothing OrElse Rdt.Rows.Count = 0 Then
                    dgvSuggestion.Rows.Clear()
                    Exit Sub
                Else
                    With Rdt
                        dgvSuggestion.Rows.Clear()
                        For i As Integer = 0 To .Rows.Count - 1
                            ' The first cell (the checkbox text "False") and the row number lead;
                            ' the remaining cells follow Rdt's columns in grid column order.
                            dgvSuggestion.Rows.Add(CStr(False) _
                                                   , (i + 1).ToString _
                                                   , .Rows(i)("acqbibid").ToString _
                                                   , .Rows(i)("itemTitle").ToString _
                                                   , .Rows(i)("ISBN").ToString _
                                                   , .Rows(i)("VDNAME").ToString _
                                                   , .Rows(i)("year").ToString _
                                                   , .Rows(i)("edition").ToString _
                                                   , CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00") _
                                                   , .Rows(i)("qty").ToString _
                                                   , .Rows(i)("eprice").ToString
                                                   )

                            ' Example: rows with eprice 150 and qty 2, and eprice 100 and qty 1,
                            ' give sum = 300 + 100 = 400.
                            sum += CDbl(.Rows(i)("eprice").ToString) * CInt(.Rows(i)("qty").ToString)
                        Next
                        txtUse.Text = sum.ToString("#,##0.00")

                        Try

                            Dim clearCash As Double = 0
                            ' Same comparison as in txtFee_Leave but without the fee. With 400
                            ' used and 500 borrowed, the second branch sets txtClear to 100.00 and
                            ' shows the message about taking money back from the borrower. When
                            ' the two amounts are equal, neither branch runs and txtClear and
                            ' lblResult keep their previous text.
                            If txtUse.TextLength <> 0 Then
                                txtUse.Text = objClass.ReTextToInsert(txtUse.Text)
                                If IsNumeric(txtUse.Text) Then
                                    txtUse.Text = CDbl(txtUse.Text).ToString("#,##0.00")
                                    If CDbl(txtUse.Text) > CDbl(txtBorrowing.Text) Then
                                        clearCash = CDbl(txtUse.Text) - CDbl(txtBorrowing.Text)
                                        txtClear.Text = clearCash.ToString("#,##0.00")
                                        '---- จ่ายเพิ่ม
                                        lblResult.Text = getMessage("ต้องจ่ายเงินเพิ่มให้ผู้ยืม เป็นเงิน {0} บาท", {clearCash.ToString("#,##0.00")})
                                    ElseIf CDbl(txtUse.Text) < CDbl(txtBorrowing.Text) Then
                                        clearCash = CDbl(txtBorrowing.Text) - CDbl(txtUse.Text)
                                        txtClear.Text = clearCash.ToString("#,##0.00")
                                        'ผู้ยืม จ่าย
                                        lblResult.Text = getMessage("ต้องรับเงินคืนจากผู้ยืม เป็นเงิน {0} บาท", {clearCash.ToString("#,##0.00")})
                                    End If
                                Else
                                    MessageBox.Show(getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    txtUse.Clear()
                                    txtUse.Select()
                                    Exit Sub
                                End If
                            Else
                                txtUse.Text = "0.00"
                            End If


                        Catch ex As Exception
                        End Try
                    End With
                End If
            Else
                MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.ToString, "",
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Runs a query that has one :brcid parameter, bound to BRCID, and returns the filled table. It
    ''' returns Nothing if the connection fails, and it closes the connection even when Fill throws.
    ''' </summary>
    Private Function GetRowsByBrcid(ByVal db As DbExecute, ByVal sql As String) As DataTable
        Dim dbConn As OracleConnection = Nothing
        Dim dt As New DataTable
        If db.OpenConn(dbConn) = False Then Return Nothing
        Try
            Using com As OracleCommand = db.Conn.CreateCommand()
                com.CommandText = sql
                com.Parameters.Add("brcid", OracleDbType.Varchar2).Value = BRCID
                Using da As New OracleDataAdapter(com)
                    da.Fill(dt)
                End Using
            End Using
        Finally
            db.CloseConn(Nothing)
        End Try
        Return dt
    End Function
    Private Function Save_ClearCash() As Boolean
        Dim bResult As Boolean
        ' The invoice id is generated before the transaction and is not used in the statements
        ' below.
        Dim AutoID As String = objCash.Gen_INVOICEID
        ' Server date in yyyyMMdd form; it is written as the return date, together with the
        ' current user as the return officer.
        Dim remitDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim db As New DbExecute
        With db
            Dim dbConn As OracleConnection = Nothing
            If .OpenConn(dbConn) = False Then Exit Function
            Dim com As OracleCommand = db.Conn.CreateCommand()
            ' Every statement below runs on this transaction, so the advance update and the fee
            ' postings commit or roll back together.
            Dim oraTran As OracleTransaction = db.Conn.BeginTransaction()
            com.Transaction = oraTran
            Try

                strSQL = "update lib_acqborrowingcash set"
                strSQL &= " brcstatus=2"
                strSQL &= " ,totalinvoice=:totalinvoice"
                strSQL &= " ,brcfee=:brcfee"
                strSQL &= " ,returndate='" & remitDate & "'"
                strSQL &= " ,returnofficer=" & Member.Users.UserID
                strSQL &= " where brcid=:brcid"
                com.CommandText = strSQL
                ' Commas are stripped from the formatted totals before conversion, e.g. "1,234.50"
                ' becomes 1234.50.
                com.Parameters.Add("totalinvoice", OracleDbType.Double).Value = CDbl(Replace(txtUse.Text, ",", ""))
                com.Parameters.Add("brcfee", OracleDbType.Double).Value = CDbl(Replace(txtFee.Text, ",", ""))
                com.Parameters.Add("brcid", OracleDbType.Varchar2).Value = BRCID
                com.ExecuteNonQuery()
                ' The parameters are cleared so the next command text, built by the policy
                ' helpers, does not carry stale bindings.
                com.Parameters.Clear()

                ' A zero fee skips all fee postings, so only the advance row changes.
                If CDbl(txtFee.Text) <> 0 Then
                    'lib_acqtransaction
                    strSQL = objPolicy.INSERT_TRANSACTION("", UNITID, BUDGETID, CDbl(txtFee.Text), "16", BRCID, "ค่าธรรมเนียมขอยืมเงินสด", com, UPID, False)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()
                    ' Each of the two transaction rows, with types "16" and "17", is paired with a
                    ' balance update on UPID for the same fee, the first tagged "temp" and the
                    ' second "real".
                    strSQL = objPolicy.UpdateBalance(UPID, CDbl(txtFee.Text), "temp", com)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()

                    'lib_acqtransaction
                    strSQL = objPolicy.INSERT_TRANSACTION("", UNITID, BUDGETID, CDbl(txtFee.Text), "17", BRCID, "ค่าธรรมเนียมขอยืมเงินสด", com, UPID, False)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()
                    strSQL = objPolicy.UpdateBalance(UPID, CDbl(txtFee.Text), "real", com)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()
                End If


                ' After a commit, CloseConn also runs in Finally, so the close happens twice on
                ' success.
                oraTran.Commit()
                .CloseConn(Nothing)
                bResult = True
            Catch ex As Exception
                ' Rollback undoes the advance update as well, and the method returns False so the
                ' form stays open.
                oraTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbCrLf & ex.Message, "",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                bResult = False
            Finally
                .CloseConn(Nothing)
            End Try
        End With
        Return bResult
    End Function
    ''' <summary>
    ''' Collects the non-empty acqbibid cell of each grid row into List, in grid order.
    ''' </summary>
    Private Sub Select_ACQBIBIDList()
        List = New ArrayList
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            If row.Cells("Colacqbibid").Value.ToString.Length > 0 Then
                List.Add(row.Cells("Colacqbibid").Value.ToString)
            End If
        Next
    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' With no grid rows (no received items) saving does nothing.
        If dgvSuggestion.Rows.Count = 0 Then Exit Sub
        ' Checks run in order, vendor first and then the used amount, and each one stops at the
        ' first problem and focuses the control to fix.
        If cmbVendor.SelectedValue.ToString = "0" Then
            MessageBox.Show(getMessage("โปรดระบุตัวแทนจำหน่าย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmbVendor.Select()
        ElseIf txtUse.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุจำนวนเงินที่ใช้จริง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtUse.Select()
        Else
            Dim ans As DialogResult = MessageBox.Show(getMessage("ยืนยันการบันทึกการคืนเงินยืมหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If ans = Windows.Forms.DialogResult.Yes Then
                If Save_ClearCash() = True Then

                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' OK tells the caller the advance was cleared; btnClose_Click returns Retry
                    ' instead.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If
        End If

    End Sub

    Private Sub btnAddVendor_Click(sender As Object, e As EventArgs)
        ' When the vendor dialog returns OK, the combo is reloaded so the new vendor can be
        ' chosen.
        Dim child As New FrmAddVendor(True, False, False, False, True, False)
        Dim ans = child.ShowDialog()
        If ans = Windows.Forms.DialogResult.OK Then
            Load_Vendor()
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub txtFee_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFee.KeyPress
        ' Lets through control keys (0–31, such as backspace), the comma, the period, the digits
        ' and DEL (127); every other key is swallowed.
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 44
            Case 46
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtFee_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFee.Leave
        Try
            Dim clearCash As Double = 0
            If txtFee.TextLength <> 0 Then
                txtFee.Text = objClass.ReTextToInsert(txtFee.Text)
                If IsNumeric(txtFee.Text) Then
                    txtFee.Text = CDbl(txtFee.Text).ToString("#,##0.00")
                    ' The used amount is rebuilt from the item sum plus the fee, e.g. 400 + 20 =
                    ' 420.00. With 500 borrowed, txtClear then shows 80.00 and the message about
                    ' taking money back from the borrower.
                    clearCash = sum + CDbl(txtFee.Text)
                    txtUse.Text = clearCash.ToString("#,##0.00")
                    If CDbl(txtUse.Text) > CDbl(txtBorrowing.Text) Then
                        clearCash = CDbl(txtUse.Text) - CDbl(txtBorrowing.Text)
                        txtClear.Text = clearCash.ToString("#,##0.00")
                        '---- จ่ายเพิ่ม
                        lblResult.Text = getMessage("ต้องจ่ายเงินเพิ่มให้ผู้ยืม เป็นเงิน {0} บาท", {clearCash.ToString("#,##0.00")})
                        lblResult.Visible = True
                    ElseIf CDbl(txtUse.Text) < CDbl(txtBorrowing.Text) Then
                        clearCash = CDbl(txtBorrowing.Text) - CDbl(txtUse.Text)
                        txtClear.Text = clearCash.ToString("#,##0.00")
                        'ผู้ยืม จ่าย
                        lblResult.Text = getMessage("ต้องรับเงินคืนจากผู้ยืม เป็นเงิน {0} บาท", {clearCash.ToString("#,##0.00")})
                        lblResult.Visible = True
                    Else
                        ' When the amounts are equal nothing is owed either way, so the message is
                        ' hidden; txtClear keeps its last value.
                        lblResult.Visible = False
                    End If
                Else
                    MessageBox.Show(getMessage("ระบุค่าดำเนินการ/ค่าธรรมเนียมเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtFee.Clear()
                    ' The focus change is queued with BeginInvoke, so it runs after this Leave
                    ' handler finishes and does not fire inside the event that moved the focus
                    ' away.
                    BeginInvoke(New MethodInvoker(AddressOf txtFee.Select))
                    Exit Sub
                End If
            Else
                ' An empty fee counts as zero and txtUse falls back to the item total. lblResult
                ' and txtClear are then recalculated as for a typed fee.
                txtFee.Text = "0.00"
                clearCash = sum + CDbl(txtFee.Text)
                txtUse.Text = clearCash.ToString("#,##0.00")
                ' Calling itself again with "0.00" goes through the numeric branch once, which
                ' refreshes txtClear and lblResult. It does not recurse further because the text
                ' is no longer empty.
                txtFee_Leave(sender, e)
            End If


        Catch ex As Exception

        End Try

    End Sub

End Class
