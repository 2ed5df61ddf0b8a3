' Lists budget transfer transactions in dgvBudget, moves between budget years, filters keystrokes,
' and checks whether a new transfer or borrowing may start before opening its dialog. The toolbar
' handlers call New_Transfer or New_Borrow. These check the budget row's dates (and, for
' transfers, its status), the officer recorded for _UPID, the ckbTransfer box and the form's
' _STATUS. They then open a modal dialog and, on OK, rebuild trvBudget and reload the matching
' grid. All of them share the form's strSQL, myBudgetID, _UPID and the text boxes that hold
' balances and names. Most handlers catch and drop exceptions, so a failed step ends the action
' without a message.
Imports BelsaVik.Member
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Util
Partial Public Class FrmBudgetTransaction
    Inherits BelsaVik._inheritForm


    ''' <summary>
    ''' Fills dgvBudget with transactions of type 5 or 6. With search False the rows are limited to
    ''' _UPID. With search True they are limited instead to the dates picked in dtpFrom and dtpTo,
    ''' and _UPID is not filtered.
    ''' </summary>
    Private Sub Load_Transfer(ByVal search As Boolean, ByVal docid As String)
        Dim objData As New DataTable
        Dim db As New DbExecute
        Try
            ' The four tables are joined on budgetid and unitid, and DISTINCT collapses result
            ' rows that repeat exactly across the join.
            strSQL = "select distinct b.budgetid ,"
            strSQL &= "  ts.acqtstdate," ' วันที่
            strSQL &= " ts.acqtsttime," ' เวลา
            strSQL &= " u.unitnamethai,"
            strSQL &= " ts.balancestart,"
            strSQL &= " ts.realamount,"
            strSQL &= " ts.realbalance,"
            strSQL &= " ts.tempamount,"
            strSQL &= " ts.tempbalance,"
            strSQL &= " uc.balancetemp,"
            strSQL &= "uc.balance,"
            strSQL &= "  ts.acqtstdocno ,"
            strSQL &= " ts.note"
            strSQL &= " from lib_acqunit u ,"
            strSQL &= "   lib_acqbudget b ,"
            strSQL &= "   lib_acqtransaction ts ,"
            strSQL &= " lib_acqunitpolicy uc"
            strSQL &= "    where ts.budgetid = b.budgetid"
            strSQL &= " and u.unitid   =ts.unitid"
            strSQL &= " and uc.budgetid=ts.budgetid"
            strSQL &= " and uc.unitid  =u.unitid"
            strSQL &= " and uc.budgetid=b.budgetid"
            strSQL &= " and ts.tstypeid in(5,6)"
            If search = False Then
                strSQL &= " and ts.upid=" & _UPID
            End If
            If search = True Then
                ' Dates are compared as yyyyMMdd text, so BETWEEN '20240101' AND '20240131'
                ' includes both end days. This only matches calendar order if acqtstdate is stored
                ' in the same eight-digit form.
                strSQL &= " and ts.acqtstdate between '" & dtpFrom.Value.ToString("yyyyMMdd") & "' and '" & dtpTo.Value.ToString("yyyyMMdd") & "'"
            End If
            ' desc applies only to acqtsttime. Dates run oldest first, and within one date the
            ' latest time comes first.
            strSQL &= " order by ts.acqtstdate,ts.acqtsttime desc"
            ' If this query throws, the Catch leaves objData as the empty table created above, so
            ' the grid is simply cleared below.
            objData = db.GetRows(strSQL, New SQLParam() {})
            ' The extra transferfile column gets a copy of each row's full document number before
            ' the date column is rewritten.
            objData.Columns.Add("transferfile", GetType(String))
            With objData
                For i As Integer = 0 To objData.Rows.Count - 1
                    ' ConvertLongDate replaces the stored date text in place, so the grid shows
                    ' the converted form while the query sorted on the raw value.
                    .Rows(i).Item("ACQTSTDATE") = objPolicy.ConvertLongDate(.Rows(i).Item("ACQTSTDATE").ToString())
                    .Rows(i).Item("transferfile") = .Rows(i).Item("ACQTSTDOCNO").ToString()
                Next
            End With
        Catch ex As Exception

        End Try

        ' An empty result also clears the grid, so rows from an earlier load never linger after a
        ' search with no matches.
        If objData.Rows.Count > 0 Then
            dgvBudget.Rows.Clear()
            With objData
                For r As Integer = 0 To objData.Rows.Count - 1
                    ' Values are added by position, so their order must match the column order of
                    ' dgvBudget. ACQTSTDOCNO must be at least six characters and the amount
                    ' columns must hold numbers. Otherwise Substring or CDbl throws, and this loop
                    ' is outside the Try. Amounts show two decimals with separators, e.g.
                    ' 1234567.5 becomes "1,234,567.50". The row is filled before it is added
                    ' (Mono's Rows.Add(values) adds it first, and SelectionChanged then read no
                    ' document number for the row to print).
                    Dim transferRow As New DataGridViewRow
                    ' CStr(False) puts the text "False" in the first cell, and (r + 1) gives a
                    ' 1-based row number, e.g. the third record shows 3.
                    transferRow.CreateCells(dgvBudget, CStr(False), _
                    (r + 1).ToString, _
                .Rows(r).Item("ACQTSTDOCNO").ToString().Substring(0, 6), _
               .Rows(r).Item("ACQTSTDATE").ToString, _
               CDbl(.Rows(r).Item("balancestart").ToString).ToString("#,##0.00"), _
               .Rows(r).Item("note").ToString, _
           CDbl(.Rows(r).Item("realamount").ToString).ToString("#,##0.00"), _
           CDbl(.Rows(r).Item("realbalance").ToString).ToString("#,##0.00"), _
           CDbl(.Rows(r).Item("tempamount").ToString).ToString("#,##0.00"), _
           CDbl(.Rows(r).Item("tempbalance").ToString).ToString("#,##0.00"), _
          .Rows(r).Item("ACQTSTDOCNO").ToString _
           )
                    dgvBudget.Rows.Add(transferRow)
                Next
            End With
        Else
            dgvBudget.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Passes an empty year with True as the second flag. How LoadYear uses the flags is decided
    ''' there. Any exception is dropped, leaving the form as it was.
    ''' </summary>
    Private Sub btnFirst_Click(sender As Object, e As EventArgs) Handles btnFirst.Click
        Try
            LoadYear("", True, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same call as btnFirst_Click but with True in the third flag instead of the second.
    ''' </summary>
    Private Sub btnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        Try
            LoadYear("", False, True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Steps one year back from the number in txtYearNav, e.g. "2020" becomes "2019". Text that
    ''' CInt cannot parse throws, and the Catch skips the load.
    ''' </summary>
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        Try
            LoadYear(CStr(CInt(txtYearNav.Text) - 1), False, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Steps one year forward, e.g. "2020" becomes "2021", with the same parse rule as
    ''' btnPrev_Click.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Try
            LoadYear(CStr(CInt(txtYearNav.Text) + 1), False, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each GotFocus handler here calls ChangeKeyBoard. The Thai-name box passes 1 and every other
    ''' box passes 0.
    ''' </summary>
    Private Sub txtYear_GotFocus(sender As Object, e As EventArgs)
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtNameTH_GotFocus(sender As Object, e As EventArgs)
        objPolicy.ChangeKeyBoard(1)
    End Sub

    Private Sub txtNameeng_GotFocus(sender As Object, e As EventArgs)
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtcode_GotFocus(sender As Object, e As EventArgs)
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtamount_GotFocus(sender As Object, e As EventArgs)
        objPolicy.ChangeKeyBoard(0)
    End Sub

    Private Sub txtbalance_GotFocus(sender As Object, e As EventArgs)
        objPolicy.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' Lets through digits 0–9 (codes 48–57), backspace (8) and DEL (127). Setting Handled drops
    ''' every other key, so a minus sign (45) or a letter never reaches the box.
    ''' </summary>
    Private Sub txtYear_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 48 To 57, 8, 127
            Case Else
                e.Handled = True

        End Select
    End Sub

    ''' <summary>
    ''' Accepts every control code 0–31, so backspace, Enter and Ctrl shortcuts still work. It also
    ''' accepts comma (44), period (46), digits and DEL, which allows grouped entries such as
    ''' 1,250.00.
    ''' </summary>
    Private Sub txtAmount_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31, 44, 46, 48 To 57, 127
            Case Else
                e.Handled = True

        End Select
    End Sub


    Private Sub trvBudget_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles trvBudget.MouseDown
        ' Only the right button opens ContextMenuStrip1. e.X and e.Y are relative to trvBudget, so
        ' the tree is passed as the control the point is measured from.
        If e.Button = Windows.Forms.MouseButtons.Right Then ContextMenuStrip1.Show(trvBudget, New Point(e.X, e.Y))
    End Sub

    Private Sub dgvSubbudget_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvSubbudget.RowPrePaint
        ' Rewrites the first cell as a 1-based row number each time a row paints, so numbers stay
        ' in sequence after rows are added or removed; e.g. the row at index 4 shows 5. Comparing
        ' the strings first skips the write when the number is already right.
        If CStr(dgvSubbudget.Rows(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgvSubbudget.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Enter reloads the typed year. CStr(CInt(...)) normalizes the text first, e.g. " 0202" is
    ''' loaded as "202".
    ''' </summary>
    Private Sub txtYearNav_KeyDown(sender As Object, e As KeyEventArgs) Handles txtYearNav.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    Cursor = Cursors.WaitCursor
                    LoadYear(CStr(CInt(txtYearNav.Text)), False, False)
                    Cursor = Cursors.Default
            End Select
        Catch ex As Exception
            ' An exception skips the reset after LoadYear, so the cursor is restored here instead.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Only Yes runs the checks. No or Cancel fall straight through to the tree reload. ckbTransfer
    ''' is tested before _STATUS, so when both fail only the checkbox message appears.
    ''' </summary>
    Private Sub btnTransfer_Click(sender As Object, e As EventArgs)
        Try
            Dim sWarn As String = ""
            If MessageBox.Show(getMessage("ยืนยันการโอนงบประมาณ หรือไม่"), "", Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If ckbTransfer.Checked = False Then
                    sWarn = getMessage(" ไม่อนุญาตให้โอนงบประมาณ")
                    MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                    Exit Sub
                Else
                    If Not _STATUS = "1" Then
                        sWarn = getMessage(" งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                        MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        If ckbTransfer.Checked = False And Not _STATUS = "1" Then
                            sWarn = getMessage(" ไม่อนุญาตให้โอนงบประมาณ และ งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                            MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                            Exit Sub
                        End If

                    End If
                End If

            End If


            ' Reached after Yes with both checks passing, or after No or Cancel. It rebuilds
            ' trvBudget from curYear with imgList, whereas New_Transfer reloads from
            ' txtYearNav.Text with imgIcon.
            objPolicy.LoadBudgetStruct(curYear, curUnitid, trvBudget, imgList)


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Repeats the confirmation and the ckbTransfer and _STATUS checks of btnTransfer_Click, with
    ''' borrowing wording in the messages.
    ''' </summary>
    Private Sub btnLend_Click(sender As Object, e As EventArgs)
        Try
            Dim sWarn As String = ""

            If MessageBox.Show(getMessage("ยืนยันการยืมงบประมาณ หรือไม่"), "", Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If ckbTransfer.Checked = False Then
                    sWarn = getMessage(" ไม่อนุญาตให้ยืมงบประมาณ")
                    MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf  กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                    Exit Sub
                Else
                    If Not _STATUS = "1" Then
                        sWarn = getMessage(" งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                        MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        If ckbTransfer.Checked = False And Not _STATUS = "1" Then
                            sWarn = getMessage(" ไม่อนุญาตให้ยืมงบประมาณ และ งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                            MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                            Exit Sub
                        End If

                    End If
                End If

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs its checks in a fixed order: the budget row, then the responsible officer, then the
    ''' form-level flags. FrmBudgetTransferDialog opens only if every check passes; each failure
    ''' shows its own message and exits. On OK the tree and the transfer grid are rebuilt.
    ''' </summary>
    Private Sub New_Transfer()
        Try
            Dim db As New DbExecute
            ' The server date is taken as yyyyMMdd so the limits can be compared with plain string
            ' operators. "20240315" > "20240301" matches calendar order because both strings have
            ' eight digits.
            Dim currDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
            Dim dtBudget As New DataTable
            strSQL = "select * from lib_acqbudget where budgetid=" & myBudgetID & ""
            dtBudget = db.GetRows(strSQL, New SQLParam() {})
            ' If no budget row exists for myBudgetID, the status and date checks are skipped and
            ' the flow goes straight on to the officer check.
            If dtBudget.Rows.Count > 0 Then
                Dim _BStatus As String = dtBudget.Rows(0).Item("status").ToString
                Dim BDateStart As String = dtBudget.Rows(0).Item("startdate").ToString
                Dim BDateEnd As String = dtBudget.Rows(0).Item("enddate").ToString
                Dim BDateLastUsing As String = dtBudget.Rows(0).Item("lastusedate").ToString
                Dim BDateLastTransac As String = dtBudget.Rows(0).Item("LASTTRANSACDATE").ToString
                ' This is the status stored on the budget row, which is separate from the form's
                ' _STATUS tested further down.
                If Not _BStatus = "1" Then
                    MessageBox.Show(getMessage("ไม่อยู่ในสถานะให้ใช้งานได้"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                Else

                    ' The transaction cutoff is tested before the end date, so when both dates
                    ' have passed, the cutoff message is the one shown.
                    If currDate > BDateLastTransac Then
                        MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาการอนุญาตให้ทำการโอนงบประมาณ"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If currDate > BDateEnd Then
                        MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้ เนื่องจากเกินวันสิ้นสุดงบประมาณแล้ว"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' For example, with startdate "20240401" a server date of "20240331" is
                    ' blocked here.
                    If currDate < BDateStart Then
                        MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้ เนื่องจากยังไม่ถึงวันใช้งบประมาณ"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            End If

            ' The policy row for this budget and _UPID names the one officer who may act, and any
            ' other UserID is refused. If officerid is DBNull, CStr throws and the Catch ends the
            ' method with no message.
            strSQL = "select officerid from lib_acqunitpolicy where budgetid=" & myBudgetID & " and upid=" & _UPID & ""
            Dim currUserID As String = CStr(db.GetResult(strSQL, New SQLParam() {}))
            If Not currUserID = Users.UserID Then
                MessageBox.Show(getMessage("ไม่มีสิทธิ์ในการดำเนินการโอนงบประมาณ กรุณาติดต่อผู้ดูแลระบบ"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim sWarn As String = ""
            ' The form-level checks run only after the database checks, so a user who fails both
            ' sees only the database message.
            If ckbTransfer.Checked = False Then
                sWarn = getMessage(" ไม่อนุญาตให้โอนงบประมาณ")
                MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                Exit Sub
            Else
                If Not _STATUS = "1" Then
                    sWarn = getMessage(" งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                    MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                    Exit Sub
                Else
                    If ckbTransfer.Checked = False And Not _STATUS = "1" Then
                        sWarn = getMessage(" ไม่อนุญาตให้โอนงบประมาณ และ งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                        MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If

                End If
            End If


            ' Balances are reformatted for the dialog, e.g. txtBalance "1234.5" arrives as
            ' "1,234.50". Text that CDbl cannot parse throws before the dialog opens, and the
            ' Catch drops it. Using disposes the dialog once it closes.
            Using trnsf As New FrmBudgetTransferDialog(_unitid, myBudgetID, _
                                              CDbl(txtBalance.Text).ToString("#,##0.00"), _
                                              CDbl(txtBalanceTemp.Text).ToString("#,##0.00"), _
                                              objClass.ReTextToInsert(txtNameTH.Text), _
                                              objClass.ReTextToInsert(txtNameENG.Text), _
                                              objClass.ReTextToInsert(txtCode.Text), _
                                              txtYear.Text, _UPID)
            ' Only OK refreshes anything. Load_Transfer runs with search False, so the grid shows
            ' this _UPID's transfers rather than the last date search.
            If trnsf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                objPolicy.LoadBudgetStruct(txtYearNav.Text, curUnitid, trvBudget, imgIcon)
                Call Load_Transfer(False, "")

            End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbNewTransfer_Click(sender As Object, e As EventArgs) Handles tsbNewTransfer.Click
        Try
            Call New_Transfer()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Follows New_Transfer's sequence with two differences. The budget row's status is not
    ''' checked, only its dates. The dialog is FrmBudgetLendDialog, after which the lend grid is
    ''' reloaded through Load_Lend.
    ''' </summary>
    Private Sub New_Borrow()
        Try
            Dim db As New DbExecute
            Dim sWarn As String = ""
            Dim currDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
            Dim dtBudget As New DataTable
            strSQL = "select * from lib_acqbudget where budgetid=" & myBudgetID & ""
            dtBudget = db.GetRows(strSQL, New SQLParam() {})
            If dtBudget.Rows.Count > 0 Then
                Dim BDateStart As String = dtBudget.Rows(0).Item("startdate").ToString
                Dim BDateEnd As String = dtBudget.Rows(0).Item("enddate").ToString
                Dim BDateLastUsing As String = dtBudget.Rows(0).Item("lastusedate").ToString
                Dim BDateLastTransac As String = dtBudget.Rows(0).Item("LASTTRANSACDATE").ToString
                ' The dates are checked in the same order as in New_Transfer, cutoff first, then
                ' end date, then start date, using the same message texts.
                If currDate > BDateLastTransac Then
                    MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาการอนุญาตให้ทำการโอนงบประมาณ"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If currDate > BDateEnd Then
                    MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้ เนื่องจากเกินวันสิ้นสุดงบประมาณแล้ว"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If currDate < BDateStart Then
                    MessageBox.Show(getMessage("ไม่สามารถโอนงบประมาณได้ เนื่องจากยังไม่ถึงวันใช้งบประมาณ"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
            ' Same officer rule as New_Transfer, including the silent exit when officerid is
            ' DBNull.
            strSQL = "select officerid from lib_acqunitpolicy where budgetid=" & myBudgetID & " and upid=" & _UPID & ""
            Dim currUserID As String = CStr(db.GetResult(strSQL, New SQLParam() {}))
            If Not currUserID = Users.UserID Then
                MessageBox.Show(getMessage("ไม่มีสิทธิ์ในการดำเนินการโอนงบประมาณ กรุณาติดต่อผู้ดูแลระบบ"), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If ckbTransfer.Checked = False Then
                sWarn = getMessage(" ไม่อนุญาตให้ยืมงบประมาณ")
                MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                Exit Sub
            Else
                If Not _STATUS = "1" Then
                    sWarn = getMessage(" งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                    MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                    Exit Sub
                Else
                    If ckbTransfer.Checked = False And Not _STATUS = "1" Then
                        sWarn = getMessage(" ไม่อนุญาตให้ยืมงบประมาณ และ งบประมาณยังไม่เปิดใช้หรือปิดไปแล้ว")
                        MessageBox.Show(getMessage("ไม่สามารถยืมงบประมาณได้เนื่องจาก {0} vbCrLf กรุณาตรวจสอบความถูกต้องของข้อมูลอีกครั้ง", sWarn), "", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If

                End If
            End If


            ' Uses the same balance formatting and parse rule as the transfer dialog.
            Using trnsf As New FrmBudgetLendDialog(_unitid, myBudgetID, _
                                              CDbl(txtBalance.Text).ToString("#,##0.00"), _
                                              CDbl(txtBalanceTemp.Text).ToString("#,##0.00"), _
                                              objClass.ReTextToInsert(txtNameTH.Text), _
                                              objClass.ReTextToInsert(txtNameENG.Text), _
                                              objClass.ReTextToInsert(txtCode.Text), _
                                              txtYear.Text, _UPID)
            ' Only OK refreshes; the tree is rebuilt from txtYearNav.Text before the lend grid
            ' reloads with search False.
            If trnsf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                objPolicy.LoadBudgetStruct(txtYearNav.Text, curUnitid, trvBudget, imgIcon)

                Load_Lend(False, "")

            End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbNewLend_Click(sender As Object, e As EventArgs) Handles tsbNewLend.Click
        Try
            Call New_Borrow()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' No renumbering is needed here, because Load_Transfer already writes the row number into the
    ''' second cell as it builds each row.
    ''' </summary>
    Private Sub dgvBudget_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvBudget.RowPrePaint
    End Sub

    Private Sub dgvLend_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvLend.RowPrePaint
    End Sub

    Private Sub dgvAPV_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvAPV.RowPrePaint
        ' Unlike dgvSubbudget, the row number here lives in the second cell (index 1). The same
        ' string comparison avoids needless writes; e.g. index 0 shows 1.
        If CStr(dgvAPV.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then dgvAPV.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

    Private Sub dgvAPV_SelectionChanged(sender As Object, e As EventArgs) Handles dgvAPV.SelectionChanged
        ' Mono raises SelectionChanged while it rebinds the grid, before there is a current row.
        If dgvAPV.CurrentRow Is Nothing Then Exit Sub
        ' Convert.ToString turns an empty or DBNull cell into an empty string, so _BorrowerUnit
        ' and _lenderUnit hold a string rather than Nothing after a row is chosen.
        _BorrowerUnit = Convert.ToString(dgvAPV.CurrentRow.Cells("Colborrower").Value)
        _lenderUnit = Convert.ToString(dgvAPV.CurrentRow.Cells("Collender").Value)


    End Sub

End Class
