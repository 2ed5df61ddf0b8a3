' Records a budget transfer from one acquisition unit policy to another. The constructor fills the
' source side, btnSelectBudget_Click fills the destination side from FrmSelectBudget, and
' txtTransferMoney_Leave checks and formats the amount. btnSave_Click runs its checks and then
' calls TranferBudgetTransaction. That method writes the transfer row, updates both policies'
' running totals and balances, and uploads the approval document, all inside one Oracle
' transaction. The form fields carry state between these handlers, so the save path relies on a
' destination having been picked and an amount having been entered first.
Imports BelsaVik
Imports BelsaVik.Utility
Imports BelsaVik.Database
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Public Class FrmBudgetTransferDialog
    Const FormID = 151
    Dim objClass As New AcqClass
    Dim objPolicy As New AcqPolicy

    Dim _parentPanel As Panel
    ''' <summary>
    ''' Source balance passed in by the caller as text; txtTransferMoney_Leave compares the typed
    ''' amount against it.
    ''' </summary>
    Dim _FromBalanceTemp As String = ""
    Dim _FromBalance As String = ""
    Dim _FromNameTH As String = ""
    Dim _FromNameENG As String = ""
    Dim _FromCode As String = ""
    Dim _FromYear As String = ""
    ''' <summary>
    ''' Parsed with CInt in the constructor, so a non-integer frombudget argument throws before the
    ''' form is shown.
    ''' </summary>
    Dim _FromBudgetID As Integer

    Dim strSQL As String = ""


    ''' <summary>
    ''' Stays empty until a destination is chosen; btnSave_Click checks for that empty value to
    ''' block saving.
    ''' </summary>
    Dim _ToBudgetID As String = ""

    Dim _TOUNITID As String = ""
    ''' <summary>
    ''' The three destination flags come from FrmSelectBudget. btnSave_Click only runs the transfer
    ''' when the transfer and status flags are both 1.
    ''' </summary>
    Dim _ToLendFlag As Integer = 0
    Dim _ToTransferFlag As Integer = 0
    Dim _ToStatusFlag As Integer = 0
    Dim _ToBalance As String = ""
    Dim _ToBalanceTemp As String = ""

    Dim filename As String = ""

    Dim _YEAR As String = ""
    Dim _FROMUNIT As String = ""

    Dim _TOCode As String = ""
    Dim _FromUPID As String = ""
    Dim _ToUPID As String = ""
    ''' <summary>
    ''' Set only after a successful commit; btnSave_Click reads it to decide the dialog result and
    ''' which document to print.
    ''' </summary>
    Dim _LastTnfID As String = ""
    ''' <summary>
    ''' Assigned only when the chosen approval file exists; its Extension builds the stored document
    ''' name and the upload target.
    ''' </summary>
    Dim fi As System.IO.FileInfo
    Dim picPath As String = ""
    Dim picUsername As String = ""
    Dim picPwd As String = ""
    ''' <summary>
    ''' Copies the caller's source-budget values into fields and read-only text boxes. It shows a
    ''' transfer number from GenTransferID, which is only for display. TranferBudgetTransaction
    ''' generates its own id when saving.
    ''' </summary>
    Sub New(ByVal fromunit As String, ByVal frombudget As String, ByVal balance As String, ByVal balancetemp As String, ByVal nameth As String, ByVal nameeng As String, ByVal code As String, ByVal year As String, ByVal fromUPID As String)

        ' This call is required by the designer.
        InitializeComponent()
        _FromBalanceTemp = balancetemp
        _FromBalance = balance
        _FromNameTH = nameth
        _FromNameENG = nameeng
        _FromCode = code
        _FromUPID = fromUPID
        _FromYear = year

        txtFromBalanceTemp.Text = _FromBalanceTemp
        txtFromNameENG.Text = _FromNameENG
        ' The Thai name is shown with the year appended, for example "name 2024" becomes the
        ' display text.
        txtFromNameTH.Text = _FromNameTH & " " & _FromYear
        txtFromCODE.Text = _FromCode
        _FromBudgetID = CInt(frombudget)
        _FROMUNIT = fromunit

        txtTransferNo.Text = objPolicy.GenTransferID

        _YEAR = year

        txtOfficer.Text = objClass.GetUserNameByOfficerid(Member.Users.UserID)

    End Sub

    Private Sub btnSelectBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectBudget.Click
        ' Opens the picker in transfer mode. Only an OK result overwrites the destination fields,
        ' so cancelling keeps any earlier selection.
        Dim frm As New FrmSelectBudget(FrmSelectBudget.Type.transfer)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _ToBudgetID = frm._BudgetID
            txtToNameTH.Text = frm._NameTH
            txtToNameENG.Text = frm._NameENG
            txtToCODE.Text = frm._Code

            _TOCode = frm._Code
            _ToLendFlag = frm._LendFlag
            _ToTransferFlag = frm._TransferFlag
            _ToStatusFlag = frm._StatusFlag
            _ToBalance = frm._Balance
            _ToBalanceTemp = frm._BalanceTemp
            _TOUNITID = frm._Unitid
            ' The destination UPID is the key used later for the lib_acqunitpolicy reads and
            ' updates on the receiving side.
            _ToUPID = frm._UPID
        End If
    End Sub

    Private Sub txtTransferMoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTransferMoney.Leave

        Try
            ' TextLength is used as a Boolean here, so any non-zero length counts as entered.
            If Me.txtTransferMoney.TextLength Then
                ' The text passes through ReTextToInsert before the numeric checks, so they see
                ' the processed text and not the raw input.
                Me.txtTransferMoney.Text = objClass.ReTextToInsert(Me.txtTransferMoney.Text)
                If IsNumeric(Me.txtTransferMoney.Text) Then


                    If CDbl(Me.txtTransferMoney.Text) <= 0 Then
                        MessageBox.Show(getMessage("ระบุจำนวนเงินที่มากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.txtTransferMoney.Clear()
                        Return
                    End If
                    ' Checks the amount against the source estimated balance passed to the
                    ' constructor. Amounts equal to that balance are allowed.
                    If CDbl(Me.txtTransferMoney.Text) > CDbl(_FromBalanceTemp) Then
                        MessageBox.Show(getMessage("จำนวนเงินที่ต้องการโอนมากกว่าจำนวนเงินคงเหลือประมาณการของผู้ใช้โอน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.txtTransferMoney.Clear()
                        Me.txtFromBalanceTempLast.Clear()
                        Return
                    Else
                        ' Formats to two decimals with thousand separators and shows the remaining
                        ' balance. For example, with a balance of 2,000.00, typing 1500 gives
                        ' "1,500.00" and leaves 500.00.
                        Me.txtTransferMoney.Text = CDbl(Me.txtTransferMoney.Text).ToString("#,##0.00")
                        Me.txtFromBalanceTempLast.Text = (CDbl(Me.txtFromBalanceTemp.Text) - CDbl(Me.txtTransferMoney.Text)).ToString("#,##0.00")
                    End If
                Else
                    MessageBox.Show(getMessage("ระบุจำนวนเงินเป็นตัวเลข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.txtTransferMoney.Clear()
                    Return
                End If
            Else
                MessageBox.Show(getMessage("ระบุจำนวนเงินที่ต้องการโอน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtTransferMoney.Clear()
                Return
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Keeps control characters (0 to 31 and 127, so Backspace works), comma (44), period (46) and
    ''' digits (48 to 57). Every other key is dropped, so letters or minus signs never reach the
    ''' text box.
    ''' </summary>
    Private Sub txtTransferMoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTransferMoney.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127

            Case Else
                e.Handled = True
        End Select

    End Sub


    ''' <summary>
    ''' Runs the checks in a fixed order: approval file path, destination chosen, source balance not
    ''' "0.00", amount entered, user confirmation, different unit, then the destination flags. Only
    ''' when all of them pass does it call TranferBudgetTransaction.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim str_reason As String = ""
        If txtPath.TextLength = 0 Then
            MessageBox.Show(getMessage("กรุณาอัพโหลดเอกสารการอนุมัติการให้โอนงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf _ToBudgetID = "" Then
            MessageBox.Show(getMessage("กรุณาเลือกงบประมาณที่ต้องการโอน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf Me.txtFromBalanceTemp.Text = "0.00" Then
            MessageBox.Show(getMessage("งบประมาณของผู้ให้โอนมีไม่เพียงพอ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If txtTransferMoney.Text.Length Then
                If MessageBox.Show(getMessage("ยืนยันการโอนงบประมาณ หรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                    ' Compares the unit ids, so a transfer between two budgets of the same unit is
                    ' refused.
                    If _FROMUNIT = _TOUNITID Then
                        str_reason = getMessage(" งบประมาณที่โอนกับที่ต้องการโอนเป็นงบเดียวกัน")
                        MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", str_reason), "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

                        ' Each refusal clears the amount and the computed remaining balance, so
                        ' the user has to enter the amount again after changing the destination.
                        txtTransferMoney.Clear()
                        Me.txtFromBalanceTempLast.Clear()
                        Exit Sub
                    End If

                    If _ToTransferFlag = 0 Then
                        str_reason = getMessage(" ไม่อนุญาตให้โอนงบประมาณ")
                        MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", str_reason), "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        txtTransferMoney.Clear()
                        Me.txtFromBalanceTempLast.Clear()
                        Exit Sub
                    End If
                    If _ToStatusFlag = 0 Then
                        str_reason = getMessage(" งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                        MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", str_reason), "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        txtTransferMoney.Clear()
                        Me.txtFromBalanceTempLast.Clear()
                        Exit Sub
                    End If
                    If _ToTransferFlag = 0 And _ToStatusFlag = 0 Then
                        str_reason = getMessage(" ไม่อนุญาตให้โอนงบประมาณ และ งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                        MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", str_reason), "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

                        txtTransferMoney.Clear()
                        Me.txtFromBalanceTempLast.Clear()
                        Exit Sub
                    End If
                    ' Only the case where both flags are 1 reaches the database. Any other flag
                    ' values fall through with no message.
                    If _ToTransferFlag = 1 And _ToStatusFlag = 1 Then
                        If TranferBudgetTransaction() Then
                            If MessageBox.Show(getMessage("โอนงบประมาณเรียบร้อยแล้ว vbCrLf ต้องการพิมพ์เอกสารการโอนงบประมาณหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                Dim tnfid As String = ""
                                tnfid = _LastTnfID
                                Dim dtTransfer As New DataTable
                                ' The language setting picks the "transfer-EN" or "transfer-TH"
                                ' document template for the id that was just committed.
                                If LocalSettings.Default.SysCulture.ToString = "en" Then
                                    dtTransfer = objPolicy.GetDocument("transfer", "transfer-EN", True, tnfid, "", 0)
                                Else
                                    dtTransfer = objPolicy.GetDocument("transfer", "transfer-TH", True, tnfid, "", 0)
                                End If
                                Dim frm As New FrmBudgetDoc(FrmBudgetDoc.Doc.transfer, dtTransfer)
                                ' The dialog closes only if the document viewer returns OK. If the
                                ' user declines printing, the form closes straight away.
                                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    Me.Close()
                                End If
                            Else
                                Me.Close()
                            End If
                        End If
                    End If

                End If
            Else
                MessageBox.Show(getMessage("กรุณาระบุจำนวนเงินที่ต้องการโอนงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Me.txtTransferMoney.Focus()
                Exit Sub
            End If

            ' This still runs after Close inside the branches above. A committed transfer
            ' therefore always ends with DialogResult OK, which tells the caller to reload its
            ' data.
            If _LastTnfID <> "" Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only after commit. If OpenConn fails, no branch returns, so the Boolean default
    ''' False is the result. On an exception everything in the transaction is rolled back and the
    ''' error is shown.
    ''' </summary>
    Private Function TranferBudgetTransaction() As Boolean


        'Update User log-------------------------
        Dim adddate As String = Member.Users.UserID
        ' Server date as yyyyMMdd. It fills the date-like values below, and several of those are
        ' not used later.
        Dim aa As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim bb As String = objClass.GetServerTime
        '----------------------------------------

        Dim tnfid As String = objPolicy.GenTransferID
        Dim tnfcode As String = objClass.ReTextToInsert(txtTransferNo.Text)
        Dim toupid As Integer = CInt(_TOUNITID)
        Dim fromunit As Integer = CInt(_FROMUNIT)

        Dim officerid As String = CStr(aa)
        Dim tnfdate As String = CStr(aa)
        Dim tnftime As String = CStr(bb)

        ' Removes thousand separators so "1,500.00" becomes "1500.00" before CDbl and the insert
        ' parameter.
        Dim TNFAMOUNT As String = Replace(txtTransferMoney.Text, ",", "")
        Dim TNFSTATUS As Integer = 1

        Dim buyid As String = CStr(aa)
        Dim moveindate As String = CStr(aa)
        Dim bibliomoney As String = TNFAMOUNT

        Dim bibliomoneyfull As String = tnfid

        Dim bibliostatus As Integer = 1

        Dim db As New DbExecute

        Dim dt1 As New DataTable
        ' Reads the source policy's running total of transferred-out money before the transaction
        ' starts. An empty value is treated as 0 so the addition below works.
        strSQL = "select * from lib_acqunitpolicy where upid=" & Me._FromUPID & ""
        dt1 = db.GetRows(strSQL)
        Dim transfermoney As String = Replace(dt1.Rows(0)("TRANSFERMONEY").ToString, ",", "")
        If String.IsNullOrEmpty(transfermoney) Then
            transfermoney = "0"
        End If

        Dim dt2 As New DataTable
        ' The same pre-read for the destination's received-transfer total.
        strSQL = "select * from lib_acqunitpolicy where upid=" & Me._ToUPID & ""
        dt2 = db.GetRows(strSQL)
        Dim recTransfermoney As String = Replace(dt2.Rows(0)("RECTRANSFMONEY").ToString, ",", "")
        If String.IsNullOrEmpty(recTransfermoney) Then
            recTransfermoney = "0"
        End If

        Dim dt3 As New DataTable
        ' The FTP table supplies the credentials and base address used by the upload at the end of
        ' the transaction.
        dt3 = objClass.loadFtpPath()

        Dim path1 As String = txtPath.Text
        If Not path1.Trim = "" Then
            If System.IO.File.Exists(path1.Trim) Then
                fi = New FileInfo(path1)

            End If
        End If

        With db
            If .OpenConn Then
                Dim cmd As OracleCommand = .Conn.CreateCommand
                ' The transfer insert, the totals updates, the ledger rows, the balance updates
                ' and the upload all run on this one transaction. If any step throws, everything
                ' is rolled back.
                Dim tr As OracleTransaction = .Conn.BeginTransaction
                cmd.Transaction = tr
                Try
                    strSQL = "insert into lib_acqtransfer(tnfid,tnfcode,transferee,transferor,tnfdate,tnftime,tnfamount,tnfstatus,officerid,docno)"
                    strSQL += " values(:tnfid"
                    strSQL += ",:tnfcode"
                    strSQL += ",:transferee"
                    strSQL += ",:transferor"
                    strSQL += ",:tnfdate"
                    strSQL += ",:tnftime"
                    strSQL += ",:tnfamount"
                    strSQL += ",:tnfstatus"
                    strSQL += ",:officerid"
                    strSQL += ",:docno"
                    strSQL += ")"


                    cmd.CommandText = strSQL
                    cmd.Parameters.Add(New OracleParameter("tnfid", tnfid))
                    cmd.Parameters.Add(New OracleParameter("tnfcode", tnfcode))
                    ' The transferee is the destination UPID and the transferor is the source
                    ' UPID.
                    cmd.Parameters.Add(New OracleParameter("transferee", _ToUPID))
                    cmd.Parameters.Add(New OracleParameter("transferor", _FromUPID))
                    cmd.Parameters.Add(New OracleParameter("tnfdate", tnfdate))
                    cmd.Parameters.Add(New OracleParameter("tnftime", tnftime))
                    cmd.Parameters.Add(New OracleParameter("tnfamount", TNFAMOUNT))
                    cmd.Parameters.Add(New OracleParameter("tnfstatus", TNFSTATUS))
                    cmd.Parameters.Add(New OracleParameter("officerid", adddate))
                    cmd.Parameters.Add(New OracleParameter("docno", txtDocNo.Text))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                    strSQL = "update lib_acqunitpolicy set "
                    strSQL += " userid=:userid"
                    strSQL += ",rectransfmoney=:rectransfmoney"
                    strSQL += " where upid=:upid"

                    cmd.CommandText = strSQL
                    cmd.Parameters.Add(New OracleParameter("userid", adddate))
                    ' Adds the new amount to the previously read total. For example, a stored 1000
                    ' plus a transfer of 500 is written as 1500.
                    cmd.Parameters.Add(New OracleParameter("rectransfmoney", CDbl(TNFAMOUNT) + CDbl(recTransfermoney)))
                    cmd.Parameters.Add(New OracleParameter("upid", _ToUPID))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                    strSQL = "update lib_acqunitpolicy set "
                    strSQL += " userid=:userid"
                    strSQL += ",transfermoney=:transfermoney"
                    strSQL += " where upid=:upid"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add(New OracleParameter("userid", adddate))
                    ' The same running-total update on the source's transferred-out column.
                    cmd.Parameters.Add(New OracleParameter("transfermoney", CDbl(TNFAMOUNT) + CDbl(transfermoney)))
                    cmd.Parameters.Add(New OracleParameter("upid", _FromUPID))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()


                    'lib_acqbudgettrans User ต้น
                    strSQL = objPolicy.INSERT_TRANSACTION("", Me._FromUPID, _FROMUNIT, CStr(_FromBudgetID), CDbl(TNFAMOUNT), "5", tnfid & fi.Extension, _TOCode, "", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    'Update lib_acqunitpolicy สำหรับผู้ใช้
                    strSQL = objPolicy.UpdateBalance(Me._FromUPID, CDbl(TNFAMOUNT), "temp", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = objPolicy.UpdateBalance(Me._FromUPID, CDbl(TNFAMOUNT), "real", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    'lib_acqbudgettrans ผู้ใช้ปลายทาง
                    strSQL = objPolicy.INSERT_TRANSACTION("", Me._ToUPID, _TOUNITID, _ToBudgetID, CDbl(TNFAMOUNT), "6", tnfid & fi.Extension, _FromCode, "", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    'Update lib_acqunitpolicy สำหรับปลายทาง
                    strSQL = objPolicy.UpdateBalance(Me._ToUPID, CDbl(TNFAMOUNT), "plus", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = objPolicy.UpdateBalance(Me._ToUPID, CDbl(TNFAMOUNT), "plusreal", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()


                    ' The upload comes after all database statements but before Commit. A failed
                    ' upload throws into the Catch and rolls the transfer back.
                    If Not path1.Trim = "" AndAlso System.IO.File.Exists(path1.Trim) Then
                        Dim client As New Net.WebClient()
                        client.Credentials = New Net.NetworkCredential(dt3.Rows(0)("picusername").ToString, dt3.Rows(0)("picpassword").ToString)
                        ' The target is the configured base path plus "/approve/transfer/" plus
                        ' the transfer id and extension, the same name stored in both ledger rows.
                        client.UploadFile(dt3.Rows(0)("Full").ToString & "/approve/transfer/" & tnfid & fi.Extension, path1)
                    End If

                    tr.Commit()
                    ' Set only after Commit succeeds, so btnSave_Click never sees an id for a
                    ' rolled-back transfer.
                    _LastTnfID = tnfid

                    .CloseConn()
                    Return True
                Catch ex As Exception
                    tr.Rollback()
                    ' Shows the error code built from FormID above the exception text.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Finally
                    ' Runs after both the success and failure paths, so the connection is closed
                    ' even when an exception occurs.
                    .CloseConn()
                End Try
            End If
        End With


    End Function


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Retry tells the caller the dialog was cancelled without a transfer, as distinct from the
        ' OK set after a save.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

    End Sub

    Private Sub btnPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPath.Click
        ' Only the path is kept here. The file's existence is checked again when saving.
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPath.Text = dlgOpen.FileName
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dt3 As New DataTable
        ' Uses the same FTP settings as the save path but uploads to "/approve/" under the file's
        ' own name rather than the transfer id.
        dt3 = objClass.loadFtpPath()

        Dim path1 As String = txtPath.Text
        If Not path1.Trim = "" Then
            If System.IO.File.Exists(path1.Trim) Then
                fi = New FileInfo(path1)
                Dim client As New Net.WebClient()
                client.Credentials = New Net.NetworkCredential(dt3.Rows(0)("picusername").ToString, dt3.Rows(0)("picpassword").ToString)
                client.UploadFile(dt3.Rows(0)("Full").ToString + "/approve/" + fi.Name, path1)

            End If
        End If
    End Sub
End Class
