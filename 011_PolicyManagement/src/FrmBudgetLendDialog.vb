' Records a budget loan from the unit policy passed to the constructor (the lender, the "From"
' fields) to a second unit policy picked by the user (the borrower, the "To" fields). The borrower
' can be picked either through FrmSelectBudget or through the cmbBudget combo box; both fill the
' same shared "To" fields that the save path reads. The amount is checked against the lender's
' estimated balance when its text box loses focus. Save runs a fixed chain of checks, then
' BorrowingBudgetTransaction uploads the approval file and writes the borrowing inside one Oracle
' transaction. After that the user may print the borrowing document.
Imports BelsaVik
Public Class FrmBudgetLendDialog
    Inherits _inheritForm
    Implements ItfAcquisition
    Private Const FormID As Integer = 145
#Region "ItfAcquisition Members"

    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    Private _parentPanel As Panel
    Public WriteOnly Property ParentPanel() As System.Windows.Forms.Panel Implements ItfAcquisition.ParentPanel
        Set(ByVal value As System.Windows.Forms.Panel)
            _parentPanel = value
        End Set
    End Property
#End Region
    Dim objClass As New AcqClass
    Dim objPolicy As New AcqPolicy
    ''' <summary>
    ''' The numeric value becomes the third part of that error code.
    ''' </summary>
    Private Enum functionID As Integer
        fn_BorrowingBudgetTransaction = 1
    End Enum
    ''' <summary>
    ''' The lender's values are set once in the constructor and never changed afterwards.
    ''' _FromBalanceTemp is the limit that txtTransferMoney_Leave checks against.
    ''' </summary>
    Dim _FromBalanceTemp As String = ""
    Dim _FromBalance As String = ""
    Dim _FromNameTH As String = ""
    Dim _FromNameENG As String = ""
    Dim _FromCode As String = ""
    Dim _FromYear As String = ""
    Dim _FromBudgetID As String
    Dim strSQL As String = ""
    ''' <summary>
    ''' Set by BorrowingBudgetTransaction to the generated BORID. btnSave_Click reads it afterwards
    ''' to fetch the printable document.
    ''' </summary>
    Dim _BorrowID As String = ""
    ''' <summary>
    ''' The borrower's values are filled by btnSelectBudget_Click or
    ''' cmbBudget_SelectionChangeCommitted and read by btnSave_Click and BorrowingBudgetTransaction.
    ''' Only the selection dialog sets _ToUPID.
    ''' </summary>
    Dim _ToBudgetID As String = ""
    Dim _ToLendFlag As Integer = 0
    Dim _ToTransferFlag As Integer = 0
    Dim _ToStatusFlag As Integer = 0
    Dim _ToBalance As String = ""
    Dim _ToBalanceTemp As String = ""
    Dim _YEAR As String = ""
    Dim _FromUNIT As String = ""
    Dim _TOCODE As String = ""
    Dim _TOUnit As String
    Dim _FromUPID As String = ""
    Dim _ToUPID As String = ""

    ''' <summary>
    ''' Set only when the approval file is uploaded. Its Extension is appended to the borrow ID to
    ''' name the attachment in both transaction rows.
    ''' </summary>
    Dim fi As System.IO.FileInfo
    Dim picPath As String = ""
    Dim picUsername As String = ""
    Dim picPwd As String = ""
    ''' <summary>
    ''' InitializeComponent must run first because the following lines write into controls it
    ''' creates. The balance box at first shows the lender's estimated balance; choosing a budget in
    ''' the combo box later overwrites it with the borrower's balance.
    ''' </summary>
    Public Sub New(ByVal fromunit As String, ByVal frombudget As String, ByVal balance As String, ByVal balancetemp As String, ByVal nameth As String, ByVal nameeng As String, ByVal code As String, ByVal year As String, ByVal fromupid As String)

        InitializeComponent()
        _FromBalanceTemp = balancetemp
        _FromBalance = balance
        _FromNameTH = nameth
        _FromNameENG = nameeng
        _FromCode = code
        _FromYear = year
        txtToBalanceTemp.Text = _FromBalanceTemp
        txtFromNameENG.Text = _FromNameENG
        txtFromNameTH.Text = _FromNameTH & " " & _FromYear
        txtFromCODE.Text = _FromCode
        _FromBudgetID = frombudget
        _FromUNIT = fromunit
        _FromUPID = fromupid
        ' The number shown here is what BorrowingBudgetTransaction stores as BORCODE. A separate
        ' BORID is generated at save time, so the two values need not match.
        txtTransferNo.Text = objPolicy.GenBorrowingID
        _YEAR = year
        txtofficer.Text = objClass.GetUserNameByOfficerid(Member.Users.UserID)
        ' The combo box is filled once, when the dialog opens; it is not refreshed later.
        Call Load_LendBudget(_FromUNIT, _YEAR)
    End Sub

    ''' <summary>
    ''' Copies every field of the picked row into the shared "To" state, including _ToUPID, which
    ''' the transaction uses to find and update the borrower's policy row. Cancelling the dialog
    ''' leaves the earlier choice in place.
    ''' </summary>
    Private Sub btnSelectBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectBudget.Click
        Dim sb As New FrmSelectBudget(FrmSelectBudget.Type.borrow)
        If sb.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _ToBudgetID = sb._BudgetID
            _TOCODE = sb._Code
            _TOUnit = sb._Unitid
            _ToLendFlag = sb._LendFlag
            _ToTransferFlag = sb._TransferFlag
            _ToStatusFlag = sb._StatusFlag
            _ToBalance = sb._Balance
            _ToBalanceTemp = sb._BalanceTemp
            _ToUPID = sb._UPID
            txtToNameTH.Text = sb._NameTH
            txtToNameENG.Text = sb._NameENG
            txtToCODE.Text = sb._Code
        End If
    End Sub

    ''' <summary>
    ''' Validates and normalises the amount whenever the box loses focus. This also covers text that
    ''' reached the box without passing the KeyPress filter. Any failure clears the box, so
    ''' btnSave_Click then sees an empty amount and asks for one.
    ''' </summary>
    Private Sub txtTransferMoney_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTransferMoney.Leave
        Try
            If txtTransferMoney.TextLength <> 0 Then
                ' The value is passed through ReTextToInsert before it is checked.
                txtTransferMoney.Text = objClass.ReTextToInsert(txtTransferMoney.Text)
                If IsNumeric(txtTransferMoney.Text) = True Then
                    ' The text is compared as a number through implicit conversion, which is safe
                    ' here because IsNumeric has just accepted it.
                    If txtTransferMoney.Text <= 0 Then
                        MessageBox.Show(getMessage("ระบุจำนวนเงินที่มากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtTransferMoney.Clear()
                        Exit Sub
                    Else
                        ' Reformats the value with grouping and two decimals, so "2500" becomes
                        ' "2,500.00". The next CDbl parses that formatted text back under the
                        ' current culture.
                        txtTransferMoney.Text = CDbl(txtTransferMoney.Text).ToString("#,##0.00")
                        If CDbl(txtTransferMoney.Text) > CDbl(_FromBalanceTemp) Then
                            MessageBox.Show(getMessage("จำนวนเงินที่ต้องการยืมมากกว่าจำนวนเงินคงเหลือประมาณการของผู้ให้ยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            txtTransferMoney.Clear()
                            txtToBalanceTempLast.Clear()
                            Exit Sub
                        Else
                            ' Shows what would remain to the lender. For example, an estimated
                            ' balance of 10000 and an amount of 2,500.00 give "7,500.00".
                            txtToBalanceTempLast.Text = CDbl(_FromBalanceTemp - CDbl(txtTransferMoney.Text)).ToString("#,##0.00")
                        End If
                    End If
                Else
                    MessageBox.Show(getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtTransferMoney.Clear()
                    Exit Sub
                End If
            Else
                MessageBox.Show(getMessage("ระบุจำนวนเงินที่ต้องการยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtTransferMoney.Clear()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lets through only control characters (0 to 31, which includes Backspace), comma (44), period
    ''' (46), digits (48 to 57) and Delete (127). Setting Handled on any other key stops it from
    ''' reaching the box.
    ''' </summary>
    Private Sub txtTransferMoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTransferMoney.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127
            Case Else
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order, and each one stops the save: an approval file is chosen, a
    ''' borrower is chosen, the balance text is not "0.00", an amount is entered, the user confirms,
    ''' the two units differ, and the borrower allows transfers and is open. Only when both flags
    ''' are exactly 1 is the transaction run. blnSaved records its success.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim strRet As String = ""
        Dim blnSaved As Boolean = False
        If txtPath.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาอัพโหลดเอกสารการอนุมัติการให้ยืมงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If _ToBudgetID = "" Then
                MessageBox.Show(getMessage("กรุณาเลือกงบประมาณที่ต้องการให้ยืม"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' This is an exact text match, so only the formatted value "0.00" blocks the save;
                ' an empty box does not.
                If txtToBalanceTemp.Text = "0.00" Then
                    MessageBox.Show(getMessage("งบประมาณของผู้ให้ยืมมีไม่เพียงพอ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    If txtTransferMoney.Text.Length <> 0 Then
                        If MessageBox.Show(getMessage("ยืนยันการยืมงบประมาณ หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            ' Compares the unit IDs as strings. Choosing the lender's own unit as
                            ' the borrower is refused, and the amount and the remaining-balance
                            ' box are cleared.
                            If _FromUNIT = _TOUnit Then
                                strRet = getMessage(" งบประมาณที่ขอยืมกับงบประมาณที่ให้ยืมเป็นงบเดียวกัน")
                                MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", strRet), "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                txtTransferMoney.Clear()
                                txtToBalanceTempLast.Clear()

                                Exit Sub
                            Else
                                If (_ToTransferFlag = 0) Then
                                    strRet = getMessage(" ไม่อนุญาตให้ยืมงบประมาณ")
                                    MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", strRet), "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                    txtTransferMoney.Clear()
                                    txtToBalanceTempLast.Clear()

                                    Exit Sub
                                Else
                                    If (_ToStatusFlag = 0) Then
                                        strRet = getMessage(" งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                                        MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", strRet), "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                        txtTransferMoney.Clear()
                                        txtToBalanceTempLast.Clear()
                                        Exit Sub

                                    Else
                                        If (_ToTransferFlag = 0 And _ToStatusFlag = 0) Then
                                            strRet = getMessage(" ไม่อนุญาตให้ยืมงบประมาณ และ งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                                            MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", strRet), "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                            txtTransferMoney.Clear()
                                            txtToBalanceTempLast.Clear()
                                            Exit Sub
                                        Else
                                            ' A flag value other than 0 or 1 falls through without
                                            ' any message, and the dialog result stays unset.
                                            If (_ToTransferFlag = 1 And _ToStatusFlag = 1) Then

                                                If BorrowingBudgetTransaction() Then
                                                    blnSaved = True

                                                    If MessageBox.Show(getMessage("ยืมงบประมาณเรียบร้อยแล้ว vbCrLf ต้องการพิมพ์เอกสารการยืมงบประมาณหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                                        Dim socid As String = ""
                                                        ' _BorrowID holds the BORID just written, so the
                                                        ' document is fetched for this exact borrowing.
                                                        socid = _BorrowID

                                                        Dim dt As New DataTable
                                                        ' The template name ("borrow-EN" or "borrow-TH") is
                                                        ' chosen by the configured culture: "en" selects
                                                        ' English, and any other value selects Thai.
                                                        If LocalSettings.Default.SysCulture.ToString = "en" Then
                                                            dt = objPolicy.GetDocument("borrow", "borrow-EN", True, socid, "", 0)
                                                        Else
                                                            dt = objPolicy.GetDocument("borrow", "borrow-TH", True, socid, "", 0)
                                                        End If

                                                        Dim fs As New FrmBudgetDoc(FrmBudgetDoc.Doc.borrow, dt)
                                                        ' The form closes only if the document viewer
                                                        ' returns OK. Otherwise the borrow dialog stays open
                                                        ' even though the save is already committed.
                                                        If fs.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                                            Me.Close()
                                                        End If

                                                    Else
                                                        Me.Close()

                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                End If

                            End If
                        End If
                    Else
                        MessageBox.Show(getMessage("กรุณาระบุจำนวนเงินที่ต้องการยืมงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        txtTransferMoney.Focus()
                        Exit Sub
                    End If
                    'dialog return ok
                    If blnSaved Then Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True after a commit. It returns False when the upload fails, when the transaction
    ''' rolls back, or when the connection cannot be opened; in that last case nothing is written
    ''' and no message is shown. The upload runs before any database write, so a failed upload
    ''' leaves the database untouched.
    ''' </summary>
    Private Function BorrowingBudgetTransaction() As Boolean
        Dim userid As String = Member.Users.UserID
        ' The date and time come from the server, not the client clock, so BORDATE and BORTIME
        ' follow the server.
        Dim sysDate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim sysTime As String = objClass.GetServerTime
        ' A new borrowing ID is generated for every save attempt. It becomes BORID, the key of the
        ' uploaded file name and _BorrowID.
        Dim newPO As String = objPolicy.GenBorrowingID
        Dim BorrowNo As String = txtTransferNo.Text
        Dim ToUNIT As Integer = _TOUnit
        Dim FromUNIT As Integer = _FromUNIT
        Dim BorrowDate As String = sysDate
        Dim BorrowTime As String = sysTime
        ' Commas are stripped so that the formatted "2,500.00" is stored as "2500.00".
        Dim BorrowAmount As String = Replace(txtTransferMoney.Text, ",", "")
        ' The approval level decides which branch of the transaction runs: "1" only records the
        ' request, while "0" records it and moves the money at once.
        Dim brapvlevel As String = objPolicy.Get_BRAPVFLAG
        Dim resDate As String = sysDate
        Dim payDate As String = sysDate
        Dim payMoney As String = BorrowAmount
        Dim borrowid As String

        borrowid = newPO
        _BorrowID = borrowid
        Dim borrowstatus As Integer = 2
        Dim payflag As Integer

        Dim db As New Database.DbExecute
        Dim dt As New DataTable

        strSQL = "select * from lib_acqunitpolicy where upid=" & _ToUPID & ""
        dt = db.GetRows(strSQL)

        ' Reads the borrower's current RECBORRMONEY as text, without commas, so that the new total
        ' can be computed from it. Replace returns Nothing for an empty string, so an empty column
        ' becomes "0" on the next line.
        Dim recborrowmoney As String = Replace(dt.Rows(0).Item("RECBORRMONEY").ToString, ",", "")
        If recborrowmoney Is Nothing Then recborrowmoney = "0"

        Dim dt2 As New DataTable

        strSQL = "select * from lib_acqunitpolicy where upid=" & _FromUPID & ""
        dt2 = db.GetRows(strSQL)

        ' The lender's running LENDMONEY total is read in the same way.
        Dim lendmoney As String = Replace(dt2.Rows(0).Item("LENDMONEY").ToString, ",", "")
        If lendmoney Is Nothing Then lendmoney = "0"

        Dim dt3 As New DataTable
        ' The first row supplies the upload base path ("Full") and the credentials for it.
        dt3 = objClass.loadFtpPath

        Dim filetoupload As String = txtPath.Text

        ' If no file exists at the path, the upload is skipped silently and fi stays unset.
        If filetoupload.Trim() <> "" Then
            If System.IO.File.Exists(filetoupload.Trim) = True Then
                fi = New System.IO.FileInfo(filetoupload)
                Dim request As System.Net.WebClient
                request = New System.Net.WebClient
                Try
                    request.Credentials = New System.Net.NetworkCredential(dt3.Rows(0).Item("picusername").ToString, dt3.Rows(0).Item("picpassword").ToString)
                    ' The target is the base path plus "/approve/borrowing/" plus the borrow ID
                    ' plus the local file's extension. A file "x.pdf" is therefore stored as
                    ' ".../approve/borrowing/<borrowid>.pdf".
                    request.UploadFile(dt3.Rows(0).Item("Full").ToString & "/approve/borrowing/" & borrowid & fi.Extension, filetoupload)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Returning here skips the whole transaction, so no borrowing row exists
                    ' without its uploaded file.
                    Return False
                Finally
                    request.Dispose()
                End Try
            End If
        End If

        If db.OpenConn Then
            Dim objComm As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
            ' Every statement below shares this transaction, so the Catch rollback undoes all of
            ' them together.
            Dim objTran As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
            objComm.Transaction = objTran
            Try
                ' Level "1" inserts the row with BORSTATUS 0 and leaves both policies' totals and
                ' balances unchanged.
                If brapvlevel = "1" Then
                    strSQL = "INSERT INTO LIB_ACQBORROWING(BORID,BORCODE,BORROWER,LENDER,BORDATE,BORTIME,BORAMOUNT,BORSTATUS,BORTYPE,OFFICERID,PAYFLAG,DOCNO)"
                    strSQL += " VALUES(:p0,:p1,:p2,:p3,:p4,:p5,:p6,0,1,:p7,0,:p8)"
                    objComm.CommandText = strSQL
                    ' The values bind in order to :p0 to :p8. BORROWER receives the "To" policy
                    ' and LENDER receives the "From" policy.
                    SetParameters(objComm, borrowid, BorrowNo, _ToUPID, _FromUPID, BorrowDate, BorrowTime, BorrowAmount, userid, txtDocNo.Text)
                    objComm.ExecuteNonQuery()
                    objComm.Parameters.Clear()

                ElseIf brapvlevel = "0" Then
                    strSQL = "INSERT INTO LIB_ACQBORROWING(BORID,BORCODE,BORROWER,LENDER,BORDATE,BORTIME,BORAMOUNT,BORSTATUS,BORTYPE,OFFICERID,PAYFLAG,DOCNO)"
                    ' Level "0" inserts with BORSTATUS 1, and the statements that follow apply the
                    ' loan at once.
                    strSQL += " VALUES(:p0,:p1,:p2,:p3,:p4,:p5,:p6,1,1,:p7,0,:p8)"
                    objComm.CommandText = strSQL
                    SetParameters(objComm, borrowid, BorrowNo, _ToUPID, _FromUPID, BorrowDate, BorrowTime, BorrowAmount, userid, txtDocNo.Text)
                    objComm.ExecuteNonQuery()
                    objComm.Parameters.Clear()


                    strSQL = "UPDATE LIB_ACQUNITPOLICY SET "
                    strSQL += " USERID=:p0"
                    strSQL += ",LENDMONEY=:p1"
                    strSQL += " where upid=:p2"
                    objComm.CommandText = strSQL
                    ' The new total is the old value plus the amount. For example, a LENDMONEY of
                    ' 1000 and an amount of 2500 store 3500.
                    SetParameters(objComm, userid, CDbl(BorrowAmount) + CDbl(lendmoney), _FromUPID)
                    objComm.ExecuteNonQuery()
                    objComm.Parameters.Clear()

                    strSQL = "UPDATE LIB_ACQUNITPOLICY SET "
                    strSQL += " USERID=:p0"
                    strSQL += ",RECBORRMONEY=:p1"
                    strSQL += " where upid=:p2"
                    objComm.CommandText = strSQL
                    ' The borrower's received-borrowing total grows by the same amount.
                    SetParameters(objComm, userid, CDbl(BorrowAmount) + CDbl(recborrowmoney), _ToUPID)
                    objComm.ExecuteNonQuery()
                    objComm.Parameters.Clear()


                    ' The lender's transaction row uses type "8" and carries the borrower's code,
                    ' with the attachment named by borrow ID and extension.
                    strSQL = objPolicy.INSERT_TRANSACTION("", _FromUPID, _FromUNIT, _FromBudgetID, BorrowAmount, "8", borrowid & fi.Extension, _TOCODE, "", objComm)
                    objComm.CommandText = strSQL
                    objComm.ExecuteNonQuery()

                    ' Applies the amount to the lender's policy in two modes, "temp" and then
                    ' "real". The statements come from UpdateBalance and run on the same command,
                    ' so they stay inside the transaction.
                    strSQL = objPolicy.UpdateBalance(_FromUPID, BorrowAmount, "temp", objComm)
                    objComm.CommandText = strSQL
                    objComm.ExecuteNonQuery()

                    strSQL = objPolicy.UpdateBalance(_FromUPID, BorrowAmount, "real", objComm)
                    objComm.CommandText = strSQL
                    objComm.ExecuteNonQuery()


                    ' The mirror row for the borrower uses type "7" and carries the lender's code.
                    strSQL = objPolicy.INSERT_TRANSACTION("", _ToUPID, _TOUnit, _ToBudgetID, BorrowAmount, "7", borrowid & fi.Extension, _FromCode, "", objComm)
                    objComm.CommandText = strSQL
                    objComm.ExecuteNonQuery()

                    ' Applies the amount to the borrower's policy with the "plus" and then the
                    ' "plusreal" modes.
                    strSQL = objPolicy.UpdateBalance(_ToUPID, BorrowAmount, "plus", objComm)
                    objComm.CommandText = strSQL
                    objComm.ExecuteNonQuery()

                    strSQL = objPolicy.UpdateBalance(_ToUPID, BorrowAmount, "plusreal", objComm)
                    objComm.CommandText = strSQL
                    objComm.ExecuteNonQuery()

                End If
                objTran.Commit()
                db.CloseConn()
                Return True
            Catch ex As Exception
                objTran.Rollback()
                ' The error code joins "01", FormID, the function ID and 1 with dots, followed by
                ' a line break and the exception text.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, CInt(functionID.fn_BorrowingBudgetTransaction), 1) + Chr(13) + Chr(10) + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                ' Runs on every path out of the Try, including after the CloseConn call just
                ' before the successful return.
                db.CloseConn()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Clears any earlier parameters, then adds the values as "p0", "p1" and so on, in call order.
    ''' ODP.NET binds by position by default, so the argument order must match the order of the
    ''' placeholders in the SQL text.
    ''' </summary>
    Private Shared Sub SetParameters(ByVal cmd As Oracle.ManagedDataAccess.Client.OracleCommand, ByVal ParamArray values() As Object)
        cmd.Parameters.Clear()
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.Add("p" & i.ToString(), values(i))
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Retry lets the caller tell a cancel apart from the OK that a successful save sets.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click


    End Sub
    ''' <summary>
    ''' Loads the budgets offered to borrow for this lender. A placeholder row with unitid "0" is
    ''' appended and selected, so nothing real is chosen when the dialog opens. If the query returns
    ''' no rows, the combo box is left unbound.
    ''' </summary>
    Private Sub Load_LendBudget(ByVal main As String, ByVal year As String)
        Try
            Dim dt As DataTable = New DataTable
            dt = objPolicy.Query_Lend(main, _FromBudgetID, POMod.Lang)
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.NewRow
                dr("unitid") = "0"
                dr("unitnamethai") = getMessage("[เลือกงบประมาณที่ต้องการยืม]")
                dt.Rows.Add(dr)

                cmbBudget.DataSource = dt
                cmbBudget.DisplayMember = dt.Columns("unitnamethai").ToString
                cmbBudget.ValueMember = dt.Columns("unitid").ToString
                cmbBudget.SelectedValue = "0"

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user changes the choice, not when SelectedValue
    ''' is set in code. The flag values are assigned from strings, so a non-numeric flag throws. The
    ''' Catch then clears _ToBudgetID, and that makes save refuse until another budget is chosen.
    ''' </summary>
    Private Sub cmbBudget_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBudget.SelectionChangeCommitted
        Try
            Dim dt As DataTable = New DataTable
            dt = objPolicy.QueryUnitByUnitID(cmbBudget.SelectedValue.ToString)
            If dt.Rows.Count > 0 Then

                ' The placeholder only blanks the displayed fields; any earlier borrower state
                ' stays in the fields.
                If cmbBudget.SelectedValue.ToString = "0" Then
                    txtToNameTH.Text = ""
                    txtToNameENG.Text = ""
                    txtToCODE.Text = ""
                    txtToBalanceTemp.Text = ""
                Else
                    _ToBudgetID = dt.Rows(0).Item("budgetid").ToString
                    _TOCODE = dt.Rows(0).Item("unitcode").ToString
                    _TOUnit = dt.Rows(0).Item("unitid").ToString
                    _ToLendFlag = dt.Rows(0).Item("lendflag").ToString
                    _ToTransferFlag = dt.Rows(0).Item("transferflag").ToString
                    _ToStatusFlag = dt.Rows(0).Item("status").ToString
                    _ToBalance = dt.Rows(0).Item("balance").ToString
                    _ToBalanceTemp = dt.Rows(0).Item("balancetemp").ToString
                    txtToNameTH.Text = dt.Rows(0).Item("unitnamethai").ToString
                    txtToNameENG.Text = dt.Rows(0).Item("unitnameeng").ToString
                    txtToCODE.Text = _TOCODE
                    ' The stored value is the raw text, but the box shows it in grouped
                    ' two-decimal form, which is the format the "0.00" check in save relies on.
                    txtToBalanceTemp.Text = CDbl(_ToBalanceTemp).ToString("#,##0.00")
                End If

            Else
                txtToNameTH.Text = ""
                txtToNameENG.Text = ""
                txtToCODE.Text = ""
                txtToBalanceTemp.Text = ""
            End If

        Catch ex As Exception
            _ToBudgetID = ""
            txtToNameTH.Text = ""
            txtToNameENG.Text = ""
            txtToCODE.Text = ""
            txtToBalanceTemp.Text = ""
        End Try
    End Sub

    Private Sub btnPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPath.Click
        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the path is stored here. The file is read and uploaded during save.
            txtPath.Text = dlgOpen.FileName
        End If
    End Sub
End Class
