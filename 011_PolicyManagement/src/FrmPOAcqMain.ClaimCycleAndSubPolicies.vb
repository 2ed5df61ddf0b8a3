' Manages several acquisition settings. It stores the claim period and the extension period as
' typed rows of lib_acqclaimpolicy, keeps suggestion cycles in lib_acqsuggestioncycle, and filters
' typing in the amount and day fields. Database work goes through short-lived DbExecute objects
' and the shared strSQL field, and success is judged by an empty GetError rather than by
' exceptions. Cycle suggestion runs in a fixed order: SearchStartEndDate fills StartDate and
' EndDate from the earliest active budget, then AddSuggDtgv splits the span after the picked start
' date into equal periods that end no later than EndDate. Saving replaces whole sets of rows
' (delete, then insert), and the Load methods refill the boxes and grid afterwards.
Imports Microsoft.VisualBasic.FileIO


Imports System.Linq

Imports BelsaVik.Database

Imports BelsaVik.Database.DbFunctions

Imports BelsaVik.DbUtils

Imports BelsaVik.Util

Imports BelsaVik.Validation

Imports BelsaVik.rightmgt

Imports BelsaVik.General

Imports PolicyManagement.UtilsConfig

Imports BelsaVik.Translation

Imports Oracle.ManagedDataAccess.Client

Imports Oracle.ManagedDataAccess.Types

Imports PolicyManagement.PolObject

Imports Microsoft.Reporting.WinForms

Imports BelsaVik


Partial Public Class FrmPOAcqMain : Inherits BelsaVik._inheritForm : Implements BelsaVik.ItfAcqDocumentTemplate

#Region "Claim Policy"

    'Claim Policy
    Private Sub BtnClamOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnClamOk.Click
        AddClaimDgv()

    End Sub

    ''' <summary>
    ''' Reads the 'book' row of lib_acqclaimpolicy into txtClaimPeriod. A null result or no row
    ''' shows "0", which cmdAddClaimA_Click will not save as it stands.
    ''' </summary>
    Private Sub Load_ClaimPolicy()
        Dim db_sql As New DbExecute
        Dim dtatable As New DataTable

        strSQL = _
            "select * from lib_acqclaimpolicy where claimtype='book'"
        dtatable = db_sql.GetRows(strSQL)

        If dtatable Is Nothing OrElse dtatable.Rows.Count = 0 Then
            txtClaimPeriod.Text = "0"
        Else
            ' Only the first row is read; a null claimperiod shows as empty text, because
            ' DBNull.ToString returns an empty string.
            txtClaimPeriod.Text = dtatable.Rows(0)("claimperiod").ToString
        End If

    End Sub

    ''' <summary>
    ''' Replaces the stored 'book' claim period with the value in txtClaimPeriod. The text is
    ''' converted first, then Del_Claim removes the old row, then one row with the fixed claimid 1
    ''' is inserted, so after a success exactly one 'book' row exists. Returns True only when the
    ''' insert reports no error. When the delete fails or an exception is caught, the function ends
    ''' without a Return and yields False, the Boolean default.
    ''' </summary>
    Private Function Insert_Claim() As Boolean
        Dim claimValue As String = ""
        Try
            ' Turns whole-number text such as "15" into "15", so the SQL receives a numeric
            ' literal; a dot or comma cannot be typed in this box.
            claimValue = CLng(txtClaimPeriod.Text).ToString
        Catch ex As Exception
            Return False
        End Try
        If Del_Claim() Then

            Try
                strSQL = _
                    "insert into lib_acqclaimpolicy(claimid,claimperiod,claimtype) values("
                ' claimValue was converted by CLng before the delete, so text that is not a whole
                ' number returns False with the stored row kept.
                strSQL &= "1," & claimValue & ",'book'"
                strSQL &= ")"

                Dim db_sql As New DbExecute
                db_sql.Execute(strSQL)

                If db_sql.GetError = "" Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                Exit Try

            End Try

        End If
    End Function

    ''' <summary>
    ''' Deletes every 'book' row. Returns True when DbExecute reports no error, and False (the
    ''' Boolean default) when it reports one or throws. cmdDeClaimA_Click calls it alone, while
    ''' Insert_Claim uses it as the first step of a replace.
    ''' </summary>
    Private Function Del_Claim() As Boolean
        Try
            strSQL = "delete from lib_acqclaimpolicy where claimtype='book'"
            Dim db_sql As New DbExecute
            db_sql.Execute(strSQL)
            If db_sql.GetError = "" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Exit Try
        End Try

    End Function


    Private Sub cmdDeClaimA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeClaimA.Click
        If MessageBox.Show(getMessage("ยืนยันการลบข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' After a successful delete, Load_ClaimPolicy finds no row and resets the box to "0".
            If Del_Claim() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Load_ClaimPolicy()
            Else
                MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Private Sub cmdAddClaimA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddClaimA.Click
        ' Only the exact texts "" and "0" are turned away here. For example "00" passes both
        ' checks, and Insert_Claim then stores 0 after CLng.
        If txtClaimPeriod.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุจำนวนวันที่เกินกำหนดส่งสินค้า"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtClaimPeriod.Select()
            Exit Sub
        End If

        If txtClaimPeriod.Text = "0" Then
            MessageBox.Show(getMessage("กรุณาระบุจำนวนวันที่เกินกำหนดส่งสินค้า มากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtClaimPeriod.Select()
            Exit Sub
        End If

        If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If Insert_Claim() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Load_ClaimPolicy()
            Else
                ' This failure path shows a dotted code string built from fixed parts instead of a
                ' translated message.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 2, "1"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub

#End Region

#Region "Suggesstion Cycle"

    ''' <summary>
    ''' Loads the active budgets (status 1) ordered by startdate and copies the first row's start
    ''' and end, slash-formatted, into the StartDate and EndDate fields. With several active budgets
    ''' only the earliest one counts. When the query returns no rows, Rows(0) throws and the Catch
    ''' leaves both fields at their previous values.
    ''' </summary>
    Private Sub SearchStartEndDate()
        Try

            Dim db_sql As New DbExecute
            Dim dt_table As DataTable = New DataTable

            strSQL = _
                " select * from lib_acqbudget where status=1 order by startdate"
            dt_table = db_sql.GetRows(strSQL)

            If db_sql.GetError = "" Then
                Me.StartDate = BelsaVik.Dates.DateTime.Format(dt_table.Rows(0)("startdate").ToString, "/")
                Me.EndDate = BelsaVik.Dates.DateTime.Format(dt_table.Rows(0)("enddate").ToString, "/")
            End If
        Catch ex As Exception
            Exit Try
        End Try
    End Sub

    ''' <summary>
    ''' Builds suggested cycles in dtgvSugg from DateTimeStartA and the day count in txtDayPeriodA.
    ''' Each pass adds the period to a running date, and the previous end becomes the next start, so
    ''' consecutive cycles share a boundary day. For example, with a period of 30 and a budget end
    ''' 70 days after the start, cycle 1 spans days 0–30 and cycle 2 spans days 30–60. The day-90
    ''' end lies past EndDate, so the loop stops with two rows.
    ''' </summary>
    Private Sub AddSuggDtgv()

        Try

            ' Must run first: the loop's stop test compares against Me.EndDate, which this call
            ' refreshes.
            SearchStartEndDate()

            'check text available
            If txtDayPeriodA.Text = "" Or txtDayPeriodA.Text = "0" Or txtDayPeriodA.Text = " " Then
                Exit Sub
            End If

            'check text is number
            If Not IsNumeric(txtDayPeriodA.Text) Then
                Exit Sub
            End If

            'Start date enddate
            Dim StartDateStartA As Date
            Dim cycleDescription As String

            StartDateStartA = DateTimeStartA.Value
            Dim DateStart As String = Format(StartDateStartA, "d MMM yyyy")
            cycleDescription = ""

            ' Rows are cleared only after the input passes, so each valid run starts numbering
            ' from 1.
            dtgvSugg.Rows.Clear()

            ' The 1001-pass bound caps the grid when EndDate lies far away; normally the EndDate
            ' test ends the loop first.
            For index As Integer = 0 To 1000
                StartDateStartA = StartDateStartA.AddDays(CInt(txtDayPeriodA.Text))

                cycleDescription = Format(StartDateStartA, "d MMM yyyy")

                ' Both sides are compared as dates after a round trip through text, and only an
                ' end strictly after EndDate stops the loop, so a cycle ending on EndDate is still
                ' added.
                If CDate(cycleDescription) > CDate(Me.EndDate) Then
                    Exit For
                End If

                ' Rows.Add(1) appends one empty row. Because the grid was cleared first, the new
                ' row's index equals the loop index, which the Cells writes below rely on.
                dtgvSugg.Rows.Add(1)
                '' Cell 1 number
                dtgvSugg.Rows(index).Cells(0).Value = index + 1
                '' Cell 2 start date
                dtgvSugg.Rows(index).Cells(1).Value = DateStart
                '' Cell 3 end date
                dtgvSugg.Rows(index).Cells(2).Value = cycleDescription
                '' Cell 4 Descriptions
                dtgvSugg.Rows(index).Cells(3).Value = ""
                '' Cell 5 Start Date Format
                dtgvSugg.Rows(index).Cells(4).Value = Format(CDate(DateStart), "yyyyMMdd")
                '' Cell 6 End Date Format 
                dtgvSugg.Rows(index).Cells(5).Value = Format(CDate(cycleDescription), "yyyyMMdd")
                DateStart = cycleDescription


            Next
            ' When no cycle fits before EndDate, no row exists and Rows(0) throws; the Catch
            ' leaves the grid empty.
            dtgvSugg.Rows(0).Cells(2).Selected = True
        Catch ex As Exception
            Exit Try
        End Try

    End Sub

    Private Sub btnSuggCycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuggCycle.Click
        AddSuggDtgv()

    End Sub

    ''' <summary>
    ''' Fills dtgvSugg with saved cycles in seven columns: sequence number, display start and end
    ''' via objClass.ConvertShortDate, description, stored start and end, and cycid. Saved cycles
    ''' disable btnSaveCycle, so they have to be removed through btnDelCycle, which re-enables it,
    ''' before a new set can be saved. With no rows the grid is just cleared and the button is left
    ''' as it was.
    ''' </summary>
    Private Sub Load_SuggestionCycle()

        Dim db_sql As New DbExecute
        Dim dtatable As New DataTable

        strSQL = "select * from lib_acqsuggestioncycle"
        dtatable = db_sql.GetRows(strSQL)

        If dtatable Is Nothing OrElse dtatable.Rows.Count = 0 Then
            dtgvSugg.Rows.Clear()
        Else
            btnSaveCycle.Enabled = False
            With dtatable
                dtgvSugg.Rows.Clear()
                For i As Integer = 0 To .Rows.Count - 1
                    ' Values are passed positionally, so their order must match the column order
                    ' of dtgvSugg.
                    dtgvSugg.Rows.Add((i + 1).ToString _
                                          , objClass.ConvertShortDate(.Rows(i)("startdate").ToString) _
                                          , objClass.ConvertShortDate(.Rows(i)("enddate").ToString) _
                                          , .Rows(i)("cycdesc").ToString _
                                          , .Rows(i)("startdate").ToString _
                                          , .Rows(i)("enddate").ToString _
                                          , .Rows(i)("cycid").ToString)
                Next i
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes every grid row to lib_acqsuggestioncycle as a full replacement. All descriptions are
    ''' checked before any database change, so a blank one stops the save with nothing deleted and
    ''' names that cycle's number. Then the table is emptied and each row is inserted with single
    ''' quotes doubled. A non-empty GetError is thrown so that the single Catch reports the failure;
    ''' rows inserted before that point remain.
    ''' </summary>
    Private Sub btnSaveCycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCycle.Click

        If dtgvSugg.Rows.Count = 0 Then Exit Sub

        If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try

                For Each grow1 As DataGridViewRow In dtgvSugg.Rows
                    If grow1.Cells("Coldescription").Value.ToString = "" Then
                        MessageBox.Show(getMessage("รอบที่ {0} กรุณาระบุคำอธิบบาย", grow1.Cells("ColNo").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next

                '=========delete duplicate
                strSQL = "delete from lib_acqsuggestioncycle"
                Dim del_db As New DbExecute
                del_db.Execute(strSQL)
                ' Throwing here keeps the old cycles in place when the delete itself fails.
                If del_db.GetError <> "" Then Throw New Exception(del_db.GetError)

                For Each grow As DataGridViewRow In dtgvSugg.Rows
                    strSQL = "insert into lib_acqsuggestioncycle(startdate,enddate,cycdesc)"
                    strSQL &= " values("
                    strSQL &= "'" & grow.Cells("Colstart").Value.ToString.Replace("'", "''") & "'"
                    strSQL &= ",'" & grow.Cells("Colend").Value.ToString.Replace("'", "''") & "'"
                    strSQL &= ",'" & grow.Cells("Coldescription").Value.ToString.Replace("'", "''") & "'"
                    strSQL &= ")"
                    ' The same DbExecute is reused, and GetError is checked after each Execute, so
                    ' the first failing insert stops the rest.
                    del_db.Execute(strSQL)
                    If del_db.GetError <> "" Then Throw New Exception(del_db.GetError)

                Next


                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End Try
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, removes all saved cycles, reloads (which leaves the grid empty) and
    ''' re-enables btnSaveCycle. An error reported through GetError without an exception shows no
    ''' message.
    ''' </summary>
    Private Sub btnDelCycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelCycle.Click

        If MessageBox.Show(getMessage("ยืนยันการลบรอบการจัดซื้อทรัพยากรทั้งหมดหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try

                Dim db_sql As New DbExecute

                strSQL = "delete from lib_acqsuggestioncycle"
                db_sql.Execute(strSQL)

                If db_sql.GetError = "" Then
                    Call Load_SuggestionCycle()
                    btnSaveCycle.Enabled = True
                    MessageBox.Show(getMessage("ลบข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show(getMessage("ไม่สามารถลบข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Resets the day count and the grid, then reloads so that saved cycles, if any, reappear
    ''' instead of suggestions.
    ''' </summary>
    Private Sub btnClearCycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearCycle.Click
        txtDayPeriodA.Text = ""
        dtgvSugg.Rows.Clear()
        Load_SuggestionCycle()
    End Sub

#End Region

#Region "Fund Amount limit"

    ''' <summary>
    ''' CheckedChanged fires when rbtNotApprove is unchecked as well as when it is checked, so any
    ''' change of its state clears and disables txtMaxAmount. rbtApprove_CheckedChanged_1 turns the
    ''' box back on.
    ''' </summary>
    Private Sub rbtNotApprove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNotApprove.CheckedChanged
        txtMaxAmount.Text = ""
        txtMaxAmount.Enabled = False
    End Sub

    Private Sub rbtApprove_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtApprove.CheckedChanged
        txtMaxAmount.Enabled = True
    End Sub
#End Region

#Region "Sub Policies"

    Private Sub rbtorderUse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtorderUse.CheckedChanged
        txtApprove.Enabled = True
        txtOrder.Enabled = True
    End Sub

    Private Sub rbtOrderNouse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtOrderNouse.CheckedChanged
        txtApprove.Enabled = False
        txtOrder.Enabled = False
    End Sub

    Private Sub rbtUseCash_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtUseCash.CheckedChanged
        txtACQCashNormal.Enabled = True
        txtACQCashMaxLimit.Enabled = True
    End Sub

    Private Sub rbtNouseCash_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtNouseCash.CheckedChanged
        txtACQCashNormal.Enabled = False
        txtACQCashMaxLimit.Enabled = False
    End Sub

    ''' <summary>
    ''' Enables txtMaxAmount and moves focus into it so the limit can be typed right away.
    ''' </summary>
    Private Sub rbtApprove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtMaxAmount.Enabled = True
        txtMaxAmount.Select()
    End Sub

    ''' <summary>
    ''' While rbtApprove is checked, shows txtMaxAmount and both labels and moves focus there. When
    ''' it is not checked, hides them and leaves the Enabled state unchanged.
    ''' </summary>
    Private Sub rbtApprove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbtApprove.Checked = True Then
            lblMaxRepeat.Visible = True
            lblMaxrepeat2.Visible = True
            txtMaxAmount.Enabled = True
            txtMaxAmount.Visible = True
            txtMaxAmount.Select()
            lblMaxRepeat.Visible = True
        Else
            txtMaxAmount.Visible = False
            lblMaxRepeat.Visible = False
            lblMaxrepeat2.Visible = False
        End If
    End Sub

    Private Sub rbtNotApprove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtMaxAmount.Enabled = False
        txtMaxAmount.Select()
    End Sub

    ''' <summary>
    ''' On leaving, numeric text is rewritten with grouping and two decimals; for example "1234.5"
    ''' becomes "1,234.50". Blank or non-numeric text is left as typed.
    ''' </summary>
    Private Sub txtApprove_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApprove.Leave
        If Me.txtApprove.Text.Trim = "" OrElse Not IsNumeric(Me.txtApprove.Text) Then
            Exit Sub
        End If

        ' IsNumeric and CDbl accept the grouped form, so leaving the box again produces the same
        ' text.
        Me.txtApprove.Text = CDbl(Me.txtApprove.Text).ToString("#,##0.00")
    End Sub

    Private Sub txtOrder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrder.Leave
        If Me.txtOrder.Text.Trim = "" OrElse Not IsNumeric(Me.txtOrder.Text) Then
            Exit Sub
        End If

        txtOrder.Text = CDbl(Me.txtOrder.Text).ToString("#,##0.00")
    End Sub

    ''' <summary>
    ''' Lets through control characters (0–31, which includes Backspace), comma, dot, digits and
    ''' code 127. Any other key is marked Handled and never reaches the box. Comma and dot are
    ''' allowed so that the grouped text written by txtApprove_Leave can still be edited.
    ''' </summary>
    Private Sub txtApprove_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApprove.KeyPress
        ' Only Number can be typed
        Dim Asciicode As Integer = Asc(e.KeyChar)

        ' control keys
        If Asciicode >= 0 AndAlso Asciicode <= 31 Then
            Exit Sub
        End If
        ' ignore comma
        If Asciicode = 44 Then
            Exit Sub
        End If
        ' ignore dot
        If Asciicode = 46 Then
            Exit Sub
        End If
        ' digits
        If Asciicode >= 48 AndAlso Asciicode <= 57 Then
            Exit Sub
        End If
        ' Delete button
        If Asciicode = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Same filter as txtApprove_KeyPress, which fits the grouped text that txtOrder_Leave writes.
    ''' </summary>
    Private Sub txtOrder_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrder.KeyPress
        ' Only Number can be typed
        Dim Asciicode As Integer = Asc(e.KeyChar)

        ' control keys
        If Asciicode >= 0 AndAlso Asciicode <= 31 Then
            Exit Sub
        End If
        ' ignore comma
        If Asciicode = 44 Then
            Exit Sub
        End If
        ' ignore dot
        If Asciicode = 46 Then
            Exit Sub
        End If
        ' digits
        If Asciicode >= 48 AndAlso Asciicode <= 57 Then
            Exit Sub
        End If
        ' Delete button
        If Asciicode = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Same filter with comma and dot allowed; these cash boxes get no reformatting on leave.
    ''' </summary>
    Private Sub txtACQCashNormal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtACQCashNormal.KeyPress
        ' Only Number can be typed
        Dim Asciicode As Integer = Asc(e.KeyChar)

        ' control keys
        If Asciicode >= 0 AndAlso Asciicode <= 31 Then
            Exit Sub
        End If
        ' ignore comma
        If Asciicode = 44 Then
            Exit Sub
        End If
        ' ignore dot
        If Asciicode = 46 Then
            Exit Sub
        End If
        ' digits
        If Asciicode >= 48 AndAlso Asciicode <= 57 Then
            Exit Sub
        End If
        ' Delete button
        If Asciicode = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Same filter as txtACQCashNormal_KeyPress.
    ''' </summary>
    Private Sub txtACQCashMaxLimit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtACQCashMaxLimit.KeyPress
        ' Only Number can be typed
        Dim Asciicode As Integer = Asc(e.KeyChar)

        ' control keys
        If Asciicode >= 0 AndAlso Asciicode <= 31 Then
            Exit Sub
        End If
        ' ignore comma
        If Asciicode = 44 Then
            Exit Sub
        End If
        ' ignore dot
        If Asciicode = 46 Then
            Exit Sub
        End If
        ' digits
        If Asciicode >= 48 AndAlso Asciicode <= 57 Then
            Exit Sub
        End If
        ' Delete button
        If Asciicode = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' This filter leaves out comma and dot, so only whole numbers can be typed.
    ''' </summary>
    Private Sub txtMaxAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxAmount.KeyPress
        ' Only Number can be typed
        Dim Asciicode As Integer = Asc(e.KeyChar)

        ' control keys
        If Asciicode >= 0 AndAlso Asciicode <= 31 Then
            Exit Sub
        End If
        ' digits
        If Asciicode >= 48 AndAlso Asciicode <= 57 Then
            Exit Sub
        End If
        ' Delete button
        If Asciicode = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Whole-number filter; AddSuggDtgv hands this text to CInt as a day count.
    ''' </summary>
    Private Sub txtDayPeriodA_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDayPeriodA.KeyPress
        ' Only Number can be typed
        Dim Asciicode As Integer = Asc(e.KeyChar)

        ' control keys
        If Asciicode >= 0 AndAlso Asciicode <= 31 Then
            Exit Sub
        End If
        ' digits
        If Asciicode >= 48 AndAlso Asciicode <= 57 Then
            Exit Sub
        End If
        ' Delete button
        If Asciicode = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Whole-number filter; Insert_Claim hands this text to CLng.
    ''' </summary>
    Private Sub txtClaimPeriod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClaimPeriod.KeyPress
        ' Only Number can be typed
        Dim Asciicode As Integer = Asc(e.KeyChar)

        ' control keys
        If Asciicode >= 0 AndAlso Asciicode <= 31 Then
            Exit Sub
        End If
        ' digits
        If Asciicode >= 48 AndAlso Asciicode <= 57 Then
            Exit Sub
        End If
        ' Delete button
        If Asciicode = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub
#End Region

#Region "Check all items and Uncheck"

    ''' <summary>
    ''' Sets column 0 of every dgvUnSelectMattype row to match ChbACQItem. DoEvents after each row
    ''' lets the form repaint during long lists, and the cursor is reset on both the normal path and
    ''' the error path. The handlers below repeat this pattern for the other selection grids.
    ''' </summary>
    Private Sub ChbACQItem_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChbACQItem.MouseCaptureChanged
        If dgvUnSelectMattype.RowCount > 0 Then 'available data
            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.ChbACQItem.Checked Then 'check all
                    For i As Integer = 0 To dgvUnSelectMattype.RowCount - 1
                        dgvUnSelectMattype.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else 'uncheck all
                    For i As Integer = 0 To dgvUnSelectMattype.RowCount - 1
                        dgvUnSelectMattype.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with ChbAllItem driving column 0 of dgvSelectedMatType.
    ''' </summary>
    Private Sub ChbAllItem_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChbAllItem.MouseCaptureChanged
        If dgvSelectedMatType.RowCount > 0 Then 'available data
            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.ChbAllItem.Checked Then 'check all
                    For i As Integer = 0 To dgvSelectedMatType.RowCount - 1
                        dgvSelectedMatType.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else 'uncheck all
                    For i As Integer = 0 To dgvSelectedMatType.RowCount - 1
                        dgvSelectedMatType.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with CheckBox1 driving dgvUnSelectLang.
    ''' </summary>
    Private Sub CheckBox1_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.MouseCaptureChanged
        If dgvUnSelectLang.RowCount > 0 Then 'available data
            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.CheckBox1.Checked Then 'check all
                    For i As Integer = 0 To dgvUnSelectLang.RowCount - 1
                        dgvUnSelectLang.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else 'uncheck all
                    For i As Integer = 0 To dgvUnSelectLang.RowCount - 1
                        dgvUnSelectLang.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with CheckBox2 driving dgvSelectedLang.
    ''' </summary>
    Private Sub CheckBox2_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.MouseCaptureChanged
        If dgvSelectedLang.RowCount > 0 Then 'available data
            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.CheckBox2.Checked Then 'check all
                    For i As Integer = 0 To dgvSelectedLang.RowCount - 1
                        dgvSelectedLang.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else 'uncheck all
                    For i As Integer = 0 To dgvSelectedLang.RowCount - 1
                        dgvSelectedLang.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with CheckBox6 driving dgvSelectedSugPosition.
    ''' </summary>
    Private Sub CheckBox6_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.MouseCaptureChanged
        If dgvSelectedSugPosition.RowCount > 0 Then 'available data
            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.CheckBox6.Checked Then 'check all
                    For i As Integer = 0 To dgvSelectedSugPosition.RowCount - 1
                        dgvSelectedSugPosition.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else 'uncheck all
                    For i As Integer = 0 To dgvSelectedSugPosition.RowCount - 1
                        dgvSelectedSugPosition.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with CheckBox3 driving dgvUnselectStatus.
    ''' </summary>
    Private Sub CheckBox3_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.MouseCaptureChanged
        If dgvUnselectStatus.RowCount > 0 Then 'available data
            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.CheckBox3.Checked Then 'check all
                    For i As Integer = 0 To dgvUnselectStatus.RowCount - 1
                        dgvUnselectStatus.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else 'uncheck all
                    For i As Integer = 0 To dgvUnselectStatus.RowCount - 1
                        dgvUnselectStatus.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with CheckBox4 driving dgvSelectedStatus.
    ''' </summary>
    Private Sub CheckBox4_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.MouseCaptureChanged
        If dgvSelectedStatus.RowCount > 0 Then 'available data
            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.CheckBox4.Checked Then 'check all
                    For i As Integer = 0 To dgvSelectedStatus.RowCount - 1
                        dgvSelectedStatus.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else 'uncheck all
                    For i As Integer = 0 To dgvSelectedStatus.RowCount - 1
                        dgvSelectedStatus.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "SerialPolicy"

    ''' <summary>
    ''' Reads the 'extend' row of lib_acqclaimpolicy into txtSerialExtend. This is the same table
    ''' that holds the 'book' claim period. With no row, or a null result, the box shows "0".
    ''' </summary>
    Private Sub Load_SerialPolicy()
        Dim db_sql As New DbExecute
        Dim dtatable As New DataTable
        Dim dtatable1 As New DataTable

        strSQL = _
            "select * from lib_acqclaimpolicy where claimtype='extend'"
        dtatable1 = db_sql.GetRows(strSQL)

        If dtatable1 Is Nothing OrElse dtatable1.Rows.Count = 0 Then
            txtSerialExtend.Text = "0"
        Else
            txtSerialExtend.Text = dtatable1.Rows(0)("claimperiod").ToString
        End If

    End Sub

#End Region
End Class
