' Gives a settings form its handlers for several acquisition policies, and each policy is kept in
' its own database table or rows. These policies are the day counts for serial renewal and
' e-database expiry warnings, the fourteen D_CODE source codes, the reasons for not ordering, the
' positions allowed to suggest purchases, and currency rows. Most handlers follow the same
' pattern: check the input, ask the user to confirm, run SQL through a new Database.DbExecute,
' treat an empty GetError as success, then reload the grid or text box. The SQL text is built in
' the shared strSQL field, which each method overwrites before it runs.
Imports System.Windows.Forms
Imports BelsaVik
Partial Public Class FrmPOAcqMain
    Inherits BelsaVik._inheritForm
    Implements ItfAcqDocumentTemplate
    ''' <summary>
    ''' Gives each data operation of the form a distinct number from 1 to 18.
    ''' </summary>
    Private Enum functionID
        fn_Load_MatType = 1
        fn_Load_Lang = 2
        fn_Load_Priority = 3
        fn_SwapPriority = 4
        fn_Load_Position = 5
        fn_DelPositionItem = 6
        fn_Load_Document = 7
        fn_CurrentDocument = 8
        fn_Update_Document = 9
        fn_Load_PTPosition = 10
        fn_Load_OrderPolicy = 11
        fn_UpdateOrderPolicy = 12
        fn_DeleteOrderPolicy = 13
        fn_Load_MaxRepeat = 14
        fn_SaveMaxRepeat = 15
        fn_DeleteMaxRepeat = 16
        fn_Load_CashPolicy = 17
        fn_SaveCashPolicy = 18
    End Enum


    ''' <summary>
    ''' Replaces the single 'extend' claim policy row with the day count typed in txtSerialExtend.
    ''' The existing rows are deleted first, so the table never holds two extend rows. It returns
    ''' False when the text cannot be converted to Long, and also when the delete fails, because the
    ''' function value is then never assigned and a Boolean defaults to False.
    ''' </summary>
    Private Function Insert_SerialExtend() As Boolean
        Dim period As Long
        Try
            ' The KeyPress filter only blocks typed characters, so text that arrives another way
            ' can still be non-numeric; CLng then throws and the method returns False.
            period = CLng(txtSerialExtend.Text)
        Catch ex As Exception
            Return False
        End Try
        ' The insert runs only after the old extend rows are gone. If the delete reports an error,
        ' nothing new is written.
        If Del_SerialExtend() = True Then
            Try
                Dim objDbExecute As New Database.DbExecute
                strSQL = "insert into lib_acqclaimpolicy(claimid,claimperiod,claimtype) values("
                ' Writes claimid 3 with type 'extend'. For example, a text of "30" produces
                ' values(3,30,'extend').
                strSQL &= "3," & period & ",'extend'"
                strSQL &= ")"
                objDbExecute.Execute(strSQL)
                ' An empty GetError means success; any error text from DbExecute makes the save
                ' count as failed.
                If objDbExecute.GetError = "" Then
                    Insert_SerialExtend = True
                Else
                    Insert_SerialExtend = False
                End If
            Catch ex As Exception

            End Try
        End If
    End Function
    ''' <summary>
    ''' Removes every claim policy row whose type is 'serial'. It returns True only when DbExecute
    ''' reports no error.
    ''' </summary>
    Private Function Del_SerialClaim() As Boolean
        Try
            Dim objDbExecute As New Database.DbExecute

            strSQL = "delete from lib_acqclaimpolicy where claimtype='serial'"

            objDbExecute.Execute(strSQL)
            If objDbExecute.GetError = "" Then
                Del_SerialClaim = True
            Else
                Del_SerialClaim = False
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Removes every 'extend' claim policy row. Insert_SerialExtend calls it as its first step, and
    ''' btnDelExted calls it as a delete on its own.
    ''' </summary>
    Private Function Del_SerialExtend() As Boolean
        Try
            Dim objDbExecute As New Database.DbExecute

            strSQL = "delete from lib_acqclaimpolicy where claimtype='extend'"

            objDbExecute.Execute(strSQL)
            If objDbExecute.GetError = "" Then
                Del_SerialExtend = True
            Else
                Del_SerialExtend = False
            End If
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Saves the renewal warning day count. An empty box and the literal "0" are both rejected
    ''' before the confirmation prompt, and the value is then saved by replacing the row and
    ''' reloaded for display.
    ''' </summary>
    Private Sub btnSaveExtend_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveExtend.Click
        If txtSerialExtend.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุจำนวนวันสำหรับการแจ้งเตือนการพิจารณาต่ออายุ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtSerialExtend.Select()
        Else
            ' Only the exact text "0" is caught here. A value such as "00" passes this check and
            ' is saved as a period of 0.
            If txtSerialExtend.Text = "0" Then
                MessageBox.Show(getMessage("กรุณาระบุจำนวนวันสำหรับการแจ้งเตือนการพิจารณาต่ออายุ มากกว่า 0"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtSerialExtend.Select()
            Else
                If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If Insert_SerialExtend() Then
                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Load_SerialPolicy()
                    Else
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 2, "1"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the stored extend period and reloads the serial policy display.
    ''' </summary>
    Private Sub btnDelExted_Click(sender As System.Object, e As System.EventArgs) Handles btnDelExted.Click
        If MessageBox.Show(getMessage("ยืนยันการลบข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If Del_SerialExtend() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Load_SerialPolicy()
            Else
                MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Allows only control characters (codes 0–31), the digits 0–9 (codes 48–57) and DEL (127). For
    ''' example, '7' (55) and Backspace (8) get through, while 'a' (97) or '-' (45) is swallowed by
    ''' setting Handled.
    ''' </summary>
    Private Sub txtSerialExtend_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialExtend.KeyPress
        Dim ch As Integer = Asc(e.KeyChar)
        If Not ((ch >= 0 And ch <= 31) Or (ch >= 48 And ch <= 57) Or (ch = 127)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same digits-and-control-keys filter as txtSerialExtend_KeyPress.
    ''' </summary>
    Private Sub txtSerialClaim_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim ch As Integer = Asc(e.KeyChar)
        If Not ((ch >= 0 And ch <= 31) Or (ch >= 48 And ch <= 57) Or (ch = 127)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the fourteen D_CODE text boxes from the lib_acqsetting row of the configured location.
    ''' </summary>
    Public Sub loadSourceDORLAVEX()
        Dim tb As New DataTable
        Dim objDbExecute As New Database.DbExecute

        ' LocationID is joined into the SQL text directly, so it must render as a valid numeric
        ' literal.
        strSQL = "select * from  lib_acqsetting where locationid=" & Library.LibConfig.LocationID & ""
        tb = objDbExecute.GetRows(strSQL)

        ' Every returned row writes over the same boxes, so with several rows the last one wins.
        ' When no rows come back, the boxes keep whatever text they already had.
        For Each r As DataRow In tb.Rows
            D_CODE1.Text = r("D_CODE1").ToString
            D_CODE2.Text = r("D_CODE2").ToString
            D_CODE3.Text = r("D_CODE3").ToString
            D_CODE4.Text = r("D_CODE4").ToString
            D_CODE5.Text = r("D_CODE5").ToString
            D_CODE6.Text = r("D_CODE6").ToString
            D_CODE7.Text = r("D_CODE7").ToString
            D_CODE8.Text = r("D_CODE8").ToString
            D_CODE9.Text = r("D_CODE9").ToString
            D_CODE10.Text = r("D_CODE10").ToString
            D_CODE11.Text = r("D_CODE11").ToString
            D_CODE12.Text = r("D_CODE12").ToString
            D_CODE13.Text = r("D_CODE13").ToString
            D_CODE14.Text = r("D_CODE14").ToString
        Next

    End Sub


    ''' <summary>
    ''' Saves D_CODE1 to D_CODE14 with one UPDATE statement per column for the current location. It
    ''' stops at the first database error, and any columns already updated stay updated.
    ''' </summary>
    Private Sub btnSaveSource_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveSource.Click
        Try

            For i As Integer = 1 To 14

                ' Controls.Find searches child containers recursively and takes the first match.
                ' If a box is missing, the index (0) throws and the Catch shows the failure
                ' message. Single quotes are doubled, so O'Neil is stored as the literal
                ' 'O''Neil'.
                strSQL = "update  lib_acqsetting set D_CODE" & i & " = '" & DirectCast(Controls.Find("D_CODE" & i, True)(0), TextBox).Text.Replace("'", "''") & "'"
                strSQL &= " where locationid=" & Library.LibConfig.LocationID

                Dim objDbExecute As New Database.DbExecute
                objDbExecute.Execute(strSQL)
                If objDbExecute.GetError <> "" Then
                    MessageBox.Show("ไม่สามารถบันทึกข้อมูลได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Next
            MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถบันทึกข้อมูลได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dgvCause from lib_acqnotordercause, sorted by the Thai name. The grid is cleared in
    ''' both branches, so a null or empty result leaves it empty.
    ''' </summary>
    Private Sub LoadNotOrderCause()
        strSQL = "select causeid,causethai,causeeng from lib_acqnotordercause order by causethai"
        Dim dt As New DataTable
        Dim DbExecute As New Database.DbExecute
        dt = DbExecute.GetRows(strSQL)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            dgvCause.Rows.Clear()
        Else
            dgvCause.Rows.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                ' The first cell is the text "False" for an unticked check column, and the second
                ' is a row number counting from 1. The cause id goes in the last hidden column,
                ' where the edit and delete handlers read it back.
                dgvCause.Rows.Add(CStr(False), (i + 1).ToString, dt.Rows(i)("CAUSETHAI").ToString, dt.Rows(i)("CAUSEENG").ToString, dt.Rows(i)("CAUSEID").ToString)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the cause dialog in new-record mode and reloads the grid only when it returns OK.
    ''' </summary>
    Private Sub tsbAddCause_Click(sender As System.Object, e As System.EventArgs) Handles tsbAddCause.Click
        Dim frmAcqNotAcq As New FrmPOAcqNotAcq(OpenMode.New_Record, "", "", "")
        If frmAcqNotAcq.ShowDialog = Windows.Forms.DialogResult.OK Then
            LoadNotOrderCause()
        End If
    End Sub

    ''' <summary>
    ''' Column 5 opens the cause dialog in edit mode, and column 6 deletes the cause. Both act on
    ''' CurrentRow and not on e.RowIndex, so they depend on the click having made that row current.
    ''' </summary>
    Private Sub dgvCause_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCause.CellContentClick
        If e.ColumnIndex = 5 Then
            Dim frmcause As New FrmPOAcqNotAcq(OpenMode.Edit_Record, dgvCause.CurrentRow.Cells("Colcauseid").Value.ToString, dgvCause.CurrentRow.Cells("Colcausethai").Value.ToString, dgvCause.CurrentRow.Cells("Colcauseeng").Value.ToString)
            If frmcause.ShowDialog = Windows.Forms.DialogResult.OK Then
                LoadNotOrderCause()
            End If
        ElseIf e.ColumnIndex = 6 Then
            If MessageBox.Show(getMessage("ยืนยันการลบตำแหน่งที่เลือกออกจากการเสนอซื้อทรัพยากรหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try

                    strSQL = "delete from lib_acqnotordercause"
                    ' The cause id is placed inside IN(...) exactly as the grid cell's text, so it
                    ' must be a numeric id.
                    strSQL &= " where causeid in (" & dgvCause.CurrentRow.Cells("colcauseid").Value.ToString & ")"

                    Dim objDbExcute As New Database.DbExecute
                    objDbExcute.Execute(strSQL)
                    If objDbExcute.GetError = "" Then
                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        LoadNotOrderCause()
                    Else
                        MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills dgvCurrency from lib_acqcurrency and shows a wait cursor while it works. The cursor is
    ''' reset both in the Catch and after the Try, so an exception still restores it, although any
    ''' rows added before the failure stay in the grid.
    ''' </summary>
    Private Sub Load_Currency()
        Me.Cursor = Cursors.WaitCursor
        Dim dbExec As New Database.DbExecute
        Dim currentDT As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Try
            Dim dt As New DataTable
            strSQL = "select * from lib_acqcurrency"
            dt = dbExec.GetRows(strSQL)
            Dim MXML As New MXMLParser
            For Each dr As DataRow In dt.Rows
                Dim ar As New ArrayList
            Next

            Dim dt1 As New DataTable
            strSQL = "select * from lib_acqcurrency"
            dt1 = dbExec.GetRows(strSQL)
            dgvCurrency.Rows.Clear()
            For i As Integer = 0 To dt1.Rows.Count - 1
                dgvCurrency.Rows.Add((i + 1).ToString, _
                                     dt1.Rows(i)("country").ToString, _
                                     dt1.Rows(i)("code").ToString, _
                                     CDbl(dt1.Rows(i)("rate").ToString).ToString("#,##0.00"), _
                                     objClass.ConvertShortDate(dt1.Rows(i)("lastupdate").ToString), _
                                     dt1.Rows(i)("id").ToString, _
                                     dt1.Rows(i)("url").ToString)
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Binds dgvESuggest to the position types that may make suggestions at the current location,
    ''' joined to lib_pttype for their Thai names.
    ''' </summary>
    Private Sub Load_ESuggestPosition()
        strSQL = "select pt.pttypeid,pt.pttypenamethai as positionname,ps.locationid"
        strSQL &= " from lib_pttype pt,lib_acqepossuggest ps "
        strSQL &= " where pt.pttypeid=ps.positionid "
        strSQL &= " and ps.locationid=" & Library.LibConfig.LocationID
        strSQL &= " order by pttypenamethai"
        Dim objDBExecute As New Database.DbExecute
        Dim dt As DataTable
        dt = objDBExecute.GetRows(strSQL)

        ' GetRows gives Nothing on failure. When an error text is also present, the form's
        ' DialogResult is set to Retry and the grid is left bound to whatever it had before.
        If dt Is Nothing Then
            If objDBExecute.GetError <> "" Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
            End If
        Else
            dgvESuggest.DataSource = dt
        End If
    End Sub

    ''' <summary>
    ''' Opens the position picker (argument 1) and rebinds the list only when it returns OK.
    ''' </summary>
    Private Sub tsbAddESuggest_Click(sender As System.Object, e As System.EventArgs) Handles tsbAddESuggest.Click
        Dim frmposi As New FrmPOAcqAddPosSugg(1)
        If frmposi.ShowDialog = Windows.Forms.DialogResult.OK Then
            Load_ESuggestPosition()
        End If
    End Sub

    ''' <summary>
    ''' Column 2 deletes the selected position from the suggestion list for this location only. The
    ''' location goes in as a bound :locationid parameter, while the position id is placed in the
    ''' text.
    ''' </summary>
    Private Sub dgvESuggest_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvESuggest.CellContentClick
        If e.ColumnIndex = 2 Then
            If MessageBox.Show(getMessage("ยืนยันการลบตำแหน่งที่เลือกออกจากการเสนอซื้อทรัพยากรหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try
                    Dim dbExec As New Database.DbExecute
                    strSQL = "delete from lib_acqepossuggest"
                    strSQL &= " where positionid in (" & dgvESuggest.CurrentRow.Cells("Colepositionid").Value.ToString & ")"
                    strSQL &= " and locationid= :locationid"
                    dbExec.Execute(strSQL, New Database.SQLParam(":locationid", Library.LibConfig.LocationID))
                    If dbExec.GetError = "" Then
                        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Load_ESuggestPosition()
                    Else
                        MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads data lazily per tab: index 0 rebinds the suggestion positions, and index 1 reads the
    ''' e-database warning days.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        Select Case TabControl2.SelectedIndex
            Case 0
                Load_ESuggestPosition()
            Case 1
                Load_WarningEDB()
        End Select
    End Sub


    ''' <summary>
    ''' Shows the stored 'edatabase' warning period. It reads only the first matching row, and when
    ''' the table is missing or has no rows it shows "0".
    ''' </summary>
    Private Sub Load_WarningEDB()

        Dim tbl As New DataTable
        Dim dbExec As New Database.DbExecute
        strSQL = "select * from lib_acqclaimpolicy where claimtype='edatabase'"
        tbl = dbExec.GetRows(strSQL)

        If tbl Is Nothing OrElse tbl.Rows.Count = 0 Then
            txtWarningEDB.Text = "0"
        Else
            txtWarningEDB.Text = tbl.Rows(0)("claimperiod").ToString
        End If

    End Sub

    ''' <summary>
    ''' Replaces the 'edatabase' claim policy row with claimid 4 and the typed period, for example
    ''' "15" becomes values(4,15,'edatabase'). It returns False on bad text, on a failed delete (the
    ''' value is never assigned), or on any exception.
    ''' </summary>
    Private Function Insert_WarningEDB() As Boolean
        Dim period As Long
        Try
            period = CLng(txtWarningEDB.Text)
        Catch ex As Exception
            Return False
        End Try
        If Del_WarningEDB() = True Then
            Try
                Dim objDbExecute As New Database.DbExecute
                strSQL = "insert into lib_acqclaimpolicy(claimid,claimperiod,claimtype) values("
                strSQL &= "4," & period & ",'edatabase'"
                strSQL &= ")"
                objDbExecute.Execute(strSQL)
                If objDbExecute.GetError = "" Then
                    Insert_WarningEDB = True
                Else
                    Insert_WarningEDB = False
                End If
            Catch ex As Exception
                Insert_WarningEDB = False
            End Try
        Else

        End If
    End Function

    ''' <summary>
    ''' Deletes all 'edatabase' claim policy rows. Unlike Del_SerialExtend, an exception here also
    ''' returns False explicitly.
    ''' </summary>
    Private Function Del_WarningEDB() As Boolean
        Try
            Dim objDbExecute As New Database.DbExecute

            strSQL = "delete from lib_acqclaimpolicy where claimtype='edatabase'"

            objDbExecute.Execute(strSQL)
            If objDbExecute.GetError = "" Then
                Del_WarningEDB = True
            Else
                Del_WarningEDB = False
            End If
        Catch ex As Exception
            Del_WarningEDB = False
        End Try
    End Function

    ''' <summary>
    ''' After confirmation, deletes the e-database warning period and redisplays the box, which then
    ''' shows "0".
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        If MessageBox.Show(getMessage("ยืนยันการลบข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If Del_WarningEDB() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Load_WarningEDB()
            Else
                MessageBox.Show(getMessage("ไม่สามารถบันทึกข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the e-database warning period. Only an empty box is rejected here, so "0" can be
    ''' saved, unlike the serial renewal value.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        If txtWarningEDB.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุจำนวนวันที่ต้องการให้แจ้งเตือนล่วงหน้าก่อนวันหมดอายุ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtWarningEDB.Select()
        Else

            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If Insert_WarningEDB() Then
                    MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Load_WarningEDB()
                Else
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "01", 5, 0, "1"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Uses the same digits-and-control-keys filter as txtSerialExtend_KeyPress.
    ''' </summary>
    Private Sub txtWarningEDB_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtWarningEDB.KeyPress
        Dim ch As Integer = Asc(e.KeyChar)
        If Not ((ch >= 0 And ch <= 31) Or (ch >= 48 And ch <= 57) Or (ch = 127)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Collapses or expands Panel2 of SplitContainer5. The label image follows the state: index 1
    ''' when collapsed and 0 when expanded.
    ''' </summary>
    Private Sub lblSplit_Click(sender As System.Object, e As System.EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If SplitContainer5.Panel2Collapsed = False Then
                SplitContainer5.Panel2Collapsed = True
                lblSplit.ImageIndex = 1
            Else
                SplitContainer5.Panel2Collapsed = False
                lblSplit.ImageIndex = 0
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Column 7 opens FrmEditCycle with the row's cycle id and number, and the suggestion cycles
    ''' are reloaded after an OK.
    ''' </summary>
    Private Sub dtgvSugg_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgvSugg.CellContentClick

        If e.ColumnIndex = 7 Then
            Dim frmEidtCycle As New FrmEditCycle(dtgvSugg.CurrentRow.Cells("Colcycid").Value.ToString, dtgvSugg.CurrentRow.Cells("ColNo").Value.ToString)
            If frmEidtCycle.ShowDialog = Windows.Forms.DialogResult.OK Then
                Load_SuggestionCycle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the priority form for the current row with mode 2. The dialog result does nothing, so
    ''' no reload follows. The wait cursor stays on while the modal dialog is open.
    ''' </summary>
    Private Sub dgvPriority_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvPriority.DoubleClick
        If dgvPriority.CurrentRow Is Nothing Then Return
        Me.Cursor = Cursors.WaitCursor
        Dim frmPrio As New FrmPOACQPriority(Me.dgvPriority.CurrentRow.Cells("PRIOID").Value.ToString, 2)
        frmPrio.Text = getMessage("ระดับความต้องการ")
        If frmPrio.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the receiving-committee position form for the current row with mode 2. As with
    ''' priority, the result does not trigger a reload.
    ''' </summary>
    Private Sub dgvAcqPosition_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvAcqPosition.DoubleClick
        If dgvAcqPosition.CurrentRow Is Nothing Then Return
        Me.Cursor = Cursors.WaitCursor
        Dim frmPos As New FrmPOACQPOSITION(Me.dgvAcqPosition.CurrentRow.Cells("POSITIONID").Value.ToString, 2)
        frmPos.Text = getMessage("ตำแหน่งกรรมการตรวจรับ")
        If frmPos.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the selected cause in view mode. The result is ignored, since nothing can change in
    ''' this mode.
    ''' </summary>
    Private Sub dgvCause_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvCause.DoubleClick
        If dgvCause.CurrentRow Is Nothing Then Return
        Me.Cursor = Cursors.WaitCursor
        Dim frmCause As New FrmPOAcqNotAcq(OpenMode.View_Record, dgvCause.CurrentRow.Cells("Colcauseid").Value.ToString, dgvCause.CurrentRow.Cells("Colcausethai").Value.ToString, dgvCause.CurrentRow.Cells("Colcauseeng").Value.ToString)
        If frmCause.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks the document name, subject and body in that order and reports the first empty one. On
    ''' a successful update of documentid it disables Save and reloads the document, so Save stays
    ''' off until something enables it again.
    ''' </summary>
    Private Sub tsbSave_Click(sender As Object, e As System.EventArgs) Handles tsbSave.Click
        If txtDocName.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อเอกสาร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf txtSubject.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อเรื่อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf txtbody.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุเนื้อความ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If Update_Document(documentid) Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อย"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                tsbSave.Enabled = False
                Load_Document()
            End If
        End If
    End Sub
End Class
