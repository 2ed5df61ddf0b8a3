' Handles the events of the form where officers review acquisition suggestions in dgvSuggestion,
' tick rows and send them to the next acquisition step. Each step handler gathers the ticked item
' ids into List and then into the comma-joined SGIDList. It then changes their process through
' Update_ResourceItem, sends mail through objPolicy and rebuilds the grid by calling Query_AcqItem
' before Load_ACQITEM(page). A row selection stores ACQBIBID, ACQITEMID and ITEMUPID, which
' Load_Detail reads to fill the detail panel whose user control cmbMatType chooses. Steps that
' need the titles to themselves take them with saveAcqHandle and release them with deleteAcqHandle
' on both OK and cancel.
Imports BelsaVik

Partial Public Class FrmSelectAcq
    Inherits BelsaVik._inheritForm

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtApprover.Clear()
    End Sub

    Private Sub dgvSuggestion_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.DoubleClick

    End Sub

    ''' <summary>
    ''' Keeps ckbAll in step with the tick boxes in the grid's first column after a tick is clicked.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick


        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits the pending check-box edit so that Cells(0).Value already holds the state
            ' just clicked.
            dgvSuggestion.EndEdit()
            ' ---> กรณี มีข้อมูลใน   Grid
            If dgvSuggestion.Rows.Count > 0 Then

                Dim rowcount As Integer = 0
                Dim tmpStr As String = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString

                ' With "all" ticked, the first row that is unticked or has no value unticks ckbAll
                ' and ends the scan.
                If ckbAll.Checked Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If Not CBool(dgvSuggestion.Rows(i).Cells(0).Value) Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                    Next
                ElseIf Not ckbAll.Checked Then
                    ' With "all" unticked, the scan counts ticked rows and stops at the first
                    ' unticked one. For example, 3 rows all ticked give rowcount 3, which equals
                    ' Rows.Count, so ckbAll becomes ticked.
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        ' A row whose cell was never set is passed over but not counted, so ckbAll
                        ' then stays unticked.
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then Continue For
                        If Not CBool(dgvSuggestion.Rows(i).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            If dgvSuggestion.Rows(i).Cells(0).Value Then
                                rowcount += 1
                            End If
                        End If

                    Next
                    If rowcount = dgvSuggestion.Rows.Count Then ckbAll.Checked = True
                End If
            Else ' -- > กรณี ไม่มีข้อมูล

            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub btnCreatePO_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreatePO.MouseHover
        ' The tooltip text is set again on every hover, and each text goes through getMessage.
        ToolTip1.SetToolTip(Me.btnCreatePO, getMessage("จัดทำใบสั่งซื้อ ข้อมูลที่จำเป็นต้องระบุคือ ราคา และ งบประมาณ"))
    End Sub

    Private Sub btnCash_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCash.MouseHover
        ToolTip1.SetToolTip(Me.btnCash, getMessage("จัดซื้อด้วยวิธีจัดซื้อเงินสด"))
    End Sub

    Private Sub btnCompliment_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompliment.MouseHover
        ToolTip1.SetToolTip(Me.btnCompliment, getMessage("ขออภินันทนาการ"))
    End Sub

    Private Sub btnQuotation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuotation.MouseHover
        ToolTip1.SetToolTip(Me.btnQuotation, getMessage("จัดซื้อด้วยวิธีการตกลงราคา"))
    End Sub

    Private Sub btnNoAcq_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNoAcq.MouseHover
        ToolTip1.SetToolTip(Me.btnNoAcq, getMessage("ไม่จัดซื้อทรัพยากร ต้องระบุเหตุผลในการไม่จัดซื้อ"))
    End Sub


    Private Sub dgvSuggestion_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSuggestion.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim currentMouseOverRow = dgvSuggestion.HitTest(e.Location.X, e.Location.Y).RowIndex
            With mnResource
                .Show(dgvSuggestion, e.Location)
            End With
        End If
    End Sub

    Private Sub mnuHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistory.Click
        ' History opens only for a current row that has a non-empty title id.
        If dgvSuggestion.CurrentRow Is Nothing Then Exit Sub
        If dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString = "" Then Exit Sub
        Dim sid As String = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
        Dim dlg As FrmShowHistory = New FrmShowHistory(2, sid)
        dlg.ShowDialog()
    End Sub

    Private Sub btnCheckRepeat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckRepeat.Click
        If Me.dgvSuggestion.Rows.Count = 0 Then Exit Sub
        Dim dbe As New Database.DbExecute
        Try
            Dim ACQBIBID As String = ""
            Dim bibid As String = ""
            ' The local ACQBIBID hides the form field of the same name. Me.ACQBIBID is the
            ' selected title, and the local one receives that title's bibid from lib_acqbib.
            strSQL = "select bibid from lib_acqbib where acqbibid= " & CLng(Me.ACQBIBID) & ""
            ACQBIBID = dbe.GetResult(strSQL)
            ' The repeat check runs only when the title is already linked to a bibid; otherwise
            ' nothing happens.
            If ACQBIBID <> "" Then
                Me.Cursor = Cursors.WaitCursor

                ' The title text typed in the detail panel's user control is what FrmCheckRepeat
                ' compares against.
                For Each ctl As Control In Me.pnlDetail.Controls
                    If TypeOf ctl Is UserControl Then
                        Dim uc As UcBook = CType(ctl, UcBook)
                        bibid = uc.txtBookTitle.Text
                    End If
                Next

                ' FrmCheckRepeat receives the selected title, the typed title text and the linked
                ' bibid, and a result of OK reloads the first page.
                Dim dlg As New FrmCheckRepeat(Me.ACQBIBID, bibid, ACQBIBID, True, False)
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
                    Load_ACQITEM(0)
                End If

                Me.Cursor = Cursors.Default
            Else

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The error code reads as 06.formID.13.1, for example "06.<formID>.13.1", followed by
            ' the exception text on the next line.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 13, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        Load_ACQITEM(0)
    End Sub

    Private Function CheckBudget(ByVal upid As String) As String ' Unchecked - 300, checked - 301
        Dim dbExecute As New BelsaVik.Database.DbExecute
        Dim result As String = ""
        Dim status As String = ""
        Try
            ' An empty upid means the item has no budget unit, and it is sent to 300. Otherwise
            ' the status of the budget joined through lib_acqunitpolicy decides the code.
            If upid = "" Then
                result = "300"
            Else
                strSQL = "select b.status from lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL &= " where uc.budgetid=b.budgetid"
                strSQL &= " and uc.upid=" & CLng(upid) & ""
                status = dbExecute.GetResult(strSQL)
                ' Only status "1" gives "301". Any other value, including an empty result, gives
                ' "300".
                If status <> "1" Then
                    result = "300"
                Else
                    result = "301"
                End If
            End If
            Return result
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 14, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Exit Function returns Nothing here, so btnCreatePO_Click matches the item to neither
            ' "300" nor "301".
            Exit Function
        End Try
    End Function

    Private Function GetUPID(ByVal acqitemid As String) As String
        Dim upid As String = ""
        Dim dbe As New Database.DbExecute
        Try
            ' On any error the result is an empty upid, which CheckBudget turns into "300".
            strSQL = "select upid from lib_acqitem where acqitemid=" & CLng(acqitemid) & ""
            upid = dbe.GetResult(strSQL)
            Return upid
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Each visit to a web or serial tab disposes the previous control and builds a new one, so the
    ''' tab always starts fresh. Tab 0 reloads the suggestion list from its first page.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged


        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
                Load_ACQITEM(0)
            Case 1      ' สำหรับค้นหาจาก serial ThaiLIS

                ' On tab 1, UseAcqSerial puts a UcRegister on TabPage2. Without it, UseEDatabase
                ' puts the web suggestion control on TabPage3, and with neither parameter set
                ' nothing is built.
                If Not Parameters.getParamBool("UseAcqSerial") Then
                    If Not Parameters.getParamBool("UseEDatabase") Then
                    Else
                        Try
                            ' The page is cleared first so the control being disposed is no longer
                            ' a child of the page.
                            If objEDB IsNot Nothing Then
                                Me.TabPage3.Controls.Clear()
                                objEDB.Dispose()
                            End If
                            objEDB = New UcEDBSuggestionFromWeb
                            Me.TabPage3.Controls.Add(objEDB)
                            objEDB.Dock = DockStyle.Fill
                        Catch ex As Exception

                        End Try
                    End If

                Else
                    Try
                        If objSerial IsNot Nothing Then
                            Me.TabPage2.Controls.Clear()
                            objSerial.Dispose()
                        End If
                        objSerial = New UcRegister
                        Me.TabPage2.Controls.Add(objSerial)
                        objSerial.Dock = DockStyle.Fill
                    Catch ex As Exception

                    End Try
                End If

            ' Tab 2 always rebuilds the web suggestion control, whatever the parameters say.
            Case 2
                Try
                    If objEDB IsNot Nothing Then
                        Me.TabPage3.Controls.Clear()
                        objEDB.Dispose()
                    End If
                    objEDB = New UcEDBSuggestionFromWeb
                    Me.TabPage3.Controls.Add(objEDB)
                    objEDB.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Returns a 16x16 bitmap filled with the transparent brush. The graphics object is disposed
    ''' before the return, and the caller owns the bitmap.
    ''' </summary>
    Private Function createTransparentImage() As Bitmap
        Dim img As Bitmap
        Dim g As Graphics
        Dim trBrush As SolidBrush

        img = New Bitmap(16, 16)
        g = Graphics.FromImage(img)

        ' Brushes.Transparent is a SolidBrush, so the DirectCast holds.
        trBrush = DirectCast(Brushes.Transparent, SolidBrush)

        g.FillRectangle(trBrush, 0, 0, 16, 16)

        g.Dispose()

        Return img
    End Function

    Private Sub tsbMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMerge.Click
        Select_ACQITEMIDList()
        ' Select_ACQITEMIDList fills List with the ticked item ids, and an empty list brings up a
        ' warning.
        If List.Count = 0 Then
            MessageBox.Show(getMessage("เลือกทรัพยากรที่ต้องการรวม"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            ' The page number the user types counts from 1, while Load_ACQITEM counts from 0. For
            ' example, "3" loads index 2, and "0" is clamped to 0.
            Case Keys.Enter
                Dim page As Integer
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                Load_ACQITEM(Math.Max(page - 1, 0))
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        Dim asciiValue As Integer = Asc(e.KeyChar)

        ' Control characters 0-31 (Backspace among them), the digits 48-57 and DEL 127 are let
        ' through. Any other key, for example "a" (97), is swallowed by setting Handled.
        If asciiValue >= 0 AndAlso asciiValue <= 31 Then
            Exit Sub
        End If

        If asciiValue >= 48 AndAlso asciiValue <= 57 Then
            Exit Sub
        End If

        If asciiValue = 127 Then
            Exit Sub
        End If

        e.Handled = True
    End Sub


    Private Sub ckDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDate.CheckedChanged
        ' The date range is enabled only while ckDate is ticked, and Search reads it under the
        ' same condition.
        If Me.ckDate.Checked = True Then
            Me.dtpFrom.Enabled = True
            Me.dtpTo.Enabled = True
        Else
            Me.dtpFrom.Enabled = False
            Me.dtpTo.Enabled = False
        End If
    End Sub

    Private Sub btnFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFast.Click

        ' Each of the three lists must be non-empty, covering the chosen items, those with a price
        ' and those with a budget unit, or the handler stops without a message.
        Select_ACQITEMIDBudgetList()
        Select_ACQITEMIDList()
        Select_ACQITEMIDPriceList()

        If List.Count = 0 Then
            Exit Sub
        End If

        If PriceList.Count = 0 Then
            Exit Sub
        End If

        If BudgetList.Count = 0 Then
            Exit Sub
        End If

        SGIDList = ""

        For Each Str As String In List
            SGIDList += Str.ToString + ","
        Next

        ' Drops the trailing comma, so "12,15," becomes "12,15".
        SGIDList = Mid(SGIDList, 1, Len(SGIDList) - 1)

        ' Items that are already held under process "2" are left alone. Otherwise the user
        ' confirms, and the distinct titles of the items still in process 2 are collected for
        ' holding.
        If Not objClass.IsHandled(SGIDList, "2") Then
            If MessageBox.Show(getMessage("ยืนยันการนำทรัพยากรไปบันทึกประวัติการจัดซื้อหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                strSQL = ""
                strSQL = "select distinct acqbibid from lib_acqitem where acqitemid in (" & SGIDList & ") and processid=2"
                Dim acq_rows As New DataTable
                Dim dbexec As New BelsaVik.Database.DbExecute
                acq_rows = dbexec.GetRows(strSQL)
                Dim ListBibid As New ArrayList
                For Each dr As DataRow In acq_rows.Rows
                    ListBibid.Add(dr("acqbibid").ToString)
                Next

                ' The titles stay held while DlgAddAcqHistory is open. On OK they are released and
                ' the list is reloaded, but the reload happens only if the release succeeds.
                If objClass.saveAcqHandle(ListBibid) Then
                    Dim dd As New DlgAddAcqHistory(SGIDList)
                    Dim result As DialogResult = dd.ShowDialog()

                    If result = Windows.Forms.DialogResult.OK Then
                        If objClass.deleteAcqHandle(ListBibid) Then
                            Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
                            Load_ACQITEM(0)
                        End If
                    Else
                        ' On cancel the hold is released as well, so the titles do not stay
                        ' locked.
                        objClass.deleteAcqHandle(ListBibid)
                    End If
                End If

            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub tsbEditDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditDetail.Click
        ' editmode is set before the empty-grid check, so it stays True even when the grid has no
        ' rows. While it is True, SelectionChanged no longer calls Load_Detail.
        editmode = True
        If dgvSuggestion.Rows.Count = 0 Then
            Exit Sub
        End If

        btnSelectUser.Enabled = True
        btnSelectBudget.Enabled = True
        tabSave.Enabled = True

        SplitContainer1.Panel2Collapsed = False
        ' Clearing for Edit and then loading the detail leaves the current row's values in
        ' editable controls.
        ClearControl(GlobalVar.EditMode.Edit)
        Load_Detail()
    End Sub

    Private Sub tsbSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSort.Click
        ' The dialog starts from the current _order. A result of OK stores the new order and
        ' requeries from the first page.
        Dim dlg As New DlgSort(Me._order)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me._order = dlg.Order
            Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
            Load_ACQITEM(0)
        End If

    End Sub


    Private Sub cmbMatType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMatType.SelectionChangeCommitted

        ' The material type id chooses the detail control: 1 gives UcBook, 4 gives UcMap, and 3,
        ' 5, 6 and 7 give UcComputerFile. Any other id leaves the panel as it was.
        Select Case CInt(Me.cmbMatType.SelectedValue.ToString)
            Case 1
                Try
                    Me.pnlDetail.Controls.Clear()
                    If objBook IsNot Nothing Then
                        objBook.Dispose()
                    End If
                    objBook = New UcBook("new")
                    ' The panel first takes the new control's design size, and then the control is
                    ' docked to fill it.
                    Me.pnlDetail.Size = objBook.Size
                    Me.pnlDetail.Controls.Add(objBook)
                    objBook.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try

            Case 4  'แผนที่
                Try
                    Me.pnlDetail.Controls.Clear()
                    If objMap IsNot Nothing Then
                        Me.pnlDetail.Controls.Clear()
                        objMap.Dispose()
                    End If
                    objMap = New UcMap("new")
                    Me.pnlDetail.Size = objMap.Size
                    Me.pnlDetail.Controls.Add(objMap)
                    objMap.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try
            Case 3, 5, 6, 7     'เทปฟังก์ก, เทปฟังภาพ,แผ่นซีดี, สื่ออิเล็กทรอนิกส์
                Try
                    Me.pnlDetail.Controls.Clear()
                    If objComputer IsNot Nothing Then
                        objComputer.Dispose()
                    End If
                    objComputer = New UcComputerFile("new")
                    Me.pnlDetail.Size = objComputer.Size
                    Me.pnlDetail.Controls.Add(objComputer)
                    objComputer.Dock = DockStyle.Fill
                Catch ex As Exception

                End Try

        End Select

    End Sub


    Private Sub tsbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNew.Click
        ' Only officers whom GetPosSuggestByOfficerid allows may add a suggestion, and a result of
        ' OK reloads the first page.
        Dim isSuggest As Boolean = objPolicy.GetPosSuggestByOfficerid(BelsaVik.Member.Users.UserID)
        If isSuggest Then
            Dim dlg As New DlgAddSuggestion(DlgAddSuggestion.EditMode.add, "")
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
                Load_ACQITEM(0)
            End If
        Else
            MessageBox.Show(getMessage("คุณไม่มีสิทธิ์ในการเสนอหรือแนะนำรายการทรัพยากร vbCrLf โปรดติดต่อผู้ดูแลระบบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub tsbBookFair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBookFair.Click
        ' Opens the book-fair entry dialog in add mode, and a result of OK reloads the first page.
        Dim dlg As New DlgAddBookFair(DlgAddBookFair.EditMode.add, "", "", 1)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
            Load_ACQITEM(0)
        End If
    End Sub

#Region "Selection"
    ''' <summary>
    ''' Shows the chosen title (ACQBIBID, budget unit ITEMUPID) in the detail panel: its fields, budget
    ''' unit, suggesting member and repeat note.
    ''' </summary>
    Private Sub Load_Detail()
        Try
            If ACQBIBID = "" Then Exit Sub
            ' A title can have several rows, one for each budget unit. This is why the match on
            ' ITEMUPID follows.
            Dim rows() As DataRow = SGDT.Select("acqbibid = " & ACQBIBID)
            If rows.Length = 0 Then Exit Sub
            Dim row As DataRow = rows(0)
            For Each r As DataRow In rows
                ' ITEMUPID holds "=<upid>" or " is null", as set in SelectionChanged. For example,
                ' with upid 15 it holds "=15", which matches "=" & "15", and a blank upid matches
                ' " is null". When no row matches, the first row is used.
                If "=" & r("upid").ToString = ITEMUPID OrElse (r("upid").ToString = "" AndAlso ITEMUPID = " is null") Then row = r
            Next
            SelectValue(cmbMatType, row("mattypeid").ToString)
            ' The panel is reset to view mode only when it has no user control yet, so a control
            ' cmbMatType already placed is kept.
            If pnlDetail.Controls.OfType(Of UserControl).Count = 0 Then ClearControl(GlobalVar.EditMode.View)
            ShowResource(pnlDetail, row)
            BudgetID = row("upid").ToString
            memberid = row("patronid").ToString
            ' CInt throws on a blank quantity, and the catch below reports it with code 16.
            curQTY = CInt(row("quantity").ToString)
            txtApprover.Text = row("usersuggest").ToString
            txtEmail.Text = objClass.GetUserEmailbyMemberid(memberid)
            txtRepeat.Text = row("repeatnote").ToString
            ShowBudget(row, txtBName, txtBCode, txtBAmount, txtBBalance, txtBBalanceTemp)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 16, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Search()
        ' ModeSearch together with currentKey turns on the gold marking in CellPainting. The query
        ' itself receives the raw txtSearch.Text.
        ModeSearch = True
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        Dim dateFrom As String = "", dateTo As String = ""
        If ckDate.Checked Then
            ' The th-TH culture formats the year in the Buddhist era, 543 more than the Gregorian
            ' year. When ckDate is unticked both bounds stay empty.
            dateFrom = dtpFrom.Value.ToString("yyyyMMdd", New Globalization.CultureInfo("th-TH"))
            dateTo = dtpTo.Value.ToString("yyyyMMdd", New Globalization.CultureInfo("th-TH"))
        End If
        SGDTFlag = 1
        Query_AcqItem("2", "", cmbSearchType.SelectedIndex, txtSearch.Text, cmblocation.SelectedValue.ToString, cmbSearchBudget.SelectedValue.ToString, cmbCycle.SelectedValue.ToString, cmbPatron.SelectedValue.ToString, dateFrom, dateTo, cmbSearchPriority.SelectedValue.ToString, cmbOfficer.SelectedValue.ToString)
        Load_ACQITEM(0)
    End Sub

    ''' <summary>
    ''' SGIDList from List (the chosen items); False with the message "msg" when nothing is chosen.
    ''' </summary>
    Private Function ChosenItems(ByVal msg As String) As Boolean
        Select_ACQITEMIDList()
        If List.Count = 0 Then
            MessageBox.Show(getMessage(msg), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Joins without a trailing comma. For example, List {"12","15"} becomes "12,15".
        SGIDList = String.Join(",", List.ToArray())
        Return True
    End Function

    ''' <summary>
    ''' Moves the chosen items to the acquisition method the buttons name: process pcs (4 quotation,
    ''' 7 cash, 100 gift request) and acquisition type acqtype, after the user confirms.
    ''' </summary>
    Private Sub MoveChosen(ByVal msg As String, ByVal confirm As String, ByVal pcs As Integer, ByVal acqtype As Integer)
        If Not ChosenItems(msg) Then Exit Sub
        If MessageBox.Show(getMessage(confirm), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' The update runs before the mail, so the mail is sent for items already in process pcs.
        Update_ResourceItem(pcs, acqtype, 0)
        objPolicy.SendMailProcess(pcs, SGIDList, Policy.mailType.user, 1)
        Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        ' Reloads the page the user is on (pageNo) instead of the first page.
        Load_ACQITEM(pageNo)
    End Sub

    Private Sub btnQuotation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnQuotation.Click
        MoveChosen("เลือกทรัพยากรที่ต้องการจัดซื้อด้วยวิธีการตกลงราคา", "ยืนยันการจัดซื้อด้วยวิธีการตกลงราคาหรือไม่", 4, 2)
    End Sub

    Private Sub btnCash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCash.Click
        MoveChosen("เลือกทรัพยากรที่ต้องการจัดซื้อด้วยเงินสด", "ยืนยันการจัดซื้อด้วยเงินสดหรือไม่", 7, 3)
    End Sub

    Private Sub btnCompliment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCompliment.Click
        MoveChosen("เลือกทรัพยากรที่ต้องการขออภินันทนาการ", "ยืนยันการขออภินันทนาการหรือไม่", 100, 1)
    End Sub

    ''' <summary>
    ''' Sends the chosen items to ordering. Each needs a price and a budget unit; an item whose
    ''' budget year is open (status 1) waits for its approval document (301), the others wait for a
    ''' budget check (300).
    ''' </summary>
    Private Sub btnCreatePO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCreatePO.Click
        If Not ChosenItems("เลือกทรัพยากรที่ต้องการจัดทำใบสั่งซื้อ") Then Exit Sub
        Select_ACQITEMIDPriceList()
        If PriceList.Count = 0 Then Exit Sub
        Select_ACQITEMIDBudgetList()
        If BudgetList.Count = 0 Then Exit Sub
        If MessageBox.Show(getMessage("ยืนยันการจัดทำใบสั่งซื้อหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim chosen As String = SGIDList
        ' The copies are ordered from their title's publisher, the vendor the purchase order page
        ' groups them by, unless they already have one.
        For Each id As String In chosen.Split(","c)
            ' Runs one parameterised update per id. Items that already have a vendor (vdid) keep
            ' it.
            Call New DbExecute().Execute("update lib_acqitem i set vdid = (select b.publisherid from lib_acqbib b where b.acqbibid = i.acqbibid) where i.vdid is null and i.acqitemid = :acqitemid", New SQLParam(":acqitemid", id))
        Next
        ' The chosen items are split by CheckBudget into a "300" group and a "301" group, and each
        ' group gets its own Update_ResourceItem call, with SGIDList narrowed to that group. For
        ' example, with "12,15,20", where 12 and 20 have open budgets, "12,20" goes to 301 and
        ' "15" to 300.
        For Each pcs As String In New String() {"300", "301"}
            Dim ids As New List(Of String)
            For Each id As String In chosen.Split(","c)
                ' Each id costs two queries, one for GetUPID and one for CheckBudget.
                If CheckBudget(GetUPID(id)) = pcs Then ids.Add(id)
            Next
            If ids.Count = 0 Then Continue For
            SGIDList = String.Join(",", ids)
            Update_ResourceItem(CInt(pcs), 4, 0)
        Next
        ' SGIDList is restored so the mail for process 300 covers every chosen item in both
        ' groups.
        SGIDList = chosen
        objPolicy.SendMailProcess(300, SGIDList, Policy.mailType.user, 1)
        Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        Load_ACQITEM(pageNo)
    End Sub

    ''' <summary>
    ''' Marks the chosen items as not acquired, with the cause DlgNotAcq asks for, while they are
    ''' held (lib_acqhandle) against other officers.
    ''' </summary>
    Private Sub btnNoAcq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNoAcq.Click
        If Not ChosenItems("เลือกทรัพยากรที่ไม่ต้องการจัดซื้อ") Then Exit Sub
        ' Items that are already held under process "2" are left untouched.
        If objClass.IsHandled(SGIDList, "2") Then Exit Sub
        Dim acqbibList As New ArrayList
        For Each row As DataRow In New DbExecute().GetRows("select distinct acqbibid from lib_acqitem where acqitemid in (" & SGIDList & ") and processid=2").Rows
            acqbibList.Add(row("acqbibid").ToString)
        Next
        ' When the titles cannot be held, the dialog is not shown.
        If Not objClass.saveAcqHandle(acqbibList) Then Exit Sub
        Dim dlg As New DlgNotAcq(SGIDList, DlgNotAcq.sgType.additem)
        If dlg.ShowDialog = DialogResult.OK Then
            objClass.deleteAcqHandle(acqbibList)
            objPolicy.SendMailProcess(0, SGIDList, Policy.mailType.user, 1)
            Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
            Load_ACQITEM(pageNo)
        Else
            ' Cancelling only releases the hold, and no mail is sent.
            objClass.deleteAcqHandle(acqbibList)
        End If
    End Sub

    Private Sub btnSelectBudget_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectBudget.Click
        ' Using disposes the dialog after the values have been copied out.
        Using dlg As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
        If dlg.ShowDialog() = DialogResult.OK Then
            BudgetID = dlg._UPID
            txtBName.Text = dlg._NameTH & " " & dlg._Year
            txtBCode.Text = dlg._Code
            ' The amounts are shown with thousands separators and two decimals, so 1234.5 becomes
            ' "1,234.50".
            txtBAmount.Text = CDbl(dlg._Amount).ToString("#,##0.00")
            txtBBalance.Text = CDbl(dlg._Balance).ToString("#,##0.00")
            txtBBalanceTemp.Text = CDbl(dlg._BalanceTemp).ToString("#,##0.00")
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Picks the suggesting member through Patron's search dialog.
    ''' </summary>
    Private Sub btnSelectUser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectUser.Click
        ' Patron.exe is loaded from the Patron folder under the application's directory, and its
        ' FrmPTSearch type is found by the assembly's own name.
        Dim asm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
        Dim search As ItfPatronSearch = CType(Activator.CreateInstance(asm.GetType(asm.GetName().Name & ".FrmPTSearch")), ItfPatronSearch)
        search.sSearchType = BelsaVik.GlobalVar.sPatron.COno
        If search.getForm.ShowDialog() = DialogResult.OK Then
            memberid = search.sMemberID
            txtApprover.Text = objClass.GetUserNameByMemberid(memberid)
            txtEmail.Text = objClass.GetUserEmailbyMemberid(memberid)
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then Search()
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click
        pnCondition1.Visible = Not pnCondition1.Visible
    End Sub

    Private Sub lblSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSplit.Click
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
        ' Image 1 shows while the detail panel is collapsed, and image 0 while it is open.
        lblSplit.ImageIndex = If(SplitContainer1.Panel2Collapsed, 1, 0)
    End Sub

    Private Sub btnFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFirst.Click
        Load_ACQITEM(0)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrev.Click
        ' pageNo counts from 0, so btnFirst passes 0 and btnLast passes pageCount - 1.
        Load_ACQITEM(pageNo - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        Load_ACQITEM(pageNo + 1)
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLast.Click
        Load_ACQITEM(pageCount - 1)
    End Sub

    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.Click
        ' Any click toggles the current row's tick. CBool(Nothing) is False, so the first click on
        ' an unset cell ticks it.
        If dgvSuggestion.CurrentRow IsNot Nothing Then dgvSuggestion.CurrentRow.Cells("ColCheck").Value = Not CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value)
    End Sub

    Private Sub ckbAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ckbAll.Click
        For Each row As DataGridViewRow In dgvSuggestion.Rows
            ' Every row takes ckbAll's state as it reads when Click is handled.
            row.Cells("ColCheck").Value = ckbAll.Checked
        Next
    End Sub

    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        If dgvSuggestion.CurrentRow Is Nothing Then Exit Sub
        ' Rows.Add raises this before the new row's cells are filled, so a cell may be Nothing.
        ACQBIBID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value)
        ACQITEMID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value)
        ITEMUPID = Convert.ToString(dgvSuggestion.CurrentRow.Cells("Colupid").Value)
        ' Stores the budget unit as a comparison fragment, "=<upid>" or " is null", which
        ' Load_Detail matches against.
        ITEMUPID = If(ITEMUPID = "", " is null", "=" & ITEMUPID)
        ' In edit mode the detail panel is not reloaded, so the user's edits survive a change of
        ' row.
        If Not editmode Then Load_Detail()
    End Sub

    ''' <summary>
    ''' Repeated titles show in red.
    ''' </summary>
    Private Sub dgvSuggestion_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvSuggestion.CellFormatting
        If e.RowIndex >= 0 AndAlso dgvSuggestion.Rows(e.RowIndex).Cells("ColRepeatNote").Value IsNot Nothing AndAlso dgvSuggestion.Rows(e.RowIndex).Cells("ColRepeatNote").Value.ToString = getMessage("ซ้ำ") Then
            e.CellStyle.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' In search mode the title column marks the searched text in gold.
    ''' </summary>
    Private Sub dgvSuggestion_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvSuggestion.CellPainting
        If Not ModeSearch OrElse e.RowIndex < 0 OrElse e.ColumnIndex <> dgvSuggestion.Columns("ColitemTitle").Index OrElse currentKey = "" Then Exit Sub
        Dim text As String = e.FormattedValue.ToString
        ' Finds the first match regardless of case. For example, key "sci" in "Data Science" gives
        ' idx 5.
        Dim idx As Integer = text.ToLower.IndexOf(currentKey.ToLower)
        If idx < 0 Then Exit Sub
        ' The background is painted first, then the gold box, then the text on top. Handled stops
        ' the grid from painting the cell again over it.
        e.PaintBackground(e.CellBounds, True)
        Dim before As Size = TextRenderer.MeasureText(e.Graphics, text.Substring(0, idx), e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
        Dim match As Size = TextRenderer.MeasureText(e.Graphics, text.Substring(idx, currentKey.Length), e.CellStyle.Font, e.CellBounds.Size, TextFormatFlags.NoPrefix)
        Using brush As New SolidBrush(Color.Gold)
            ' The box starts after the width of the text before the match, moved back 5 px but
            ' never less than 2 px, and spans the match width less 6 px.
            e.Graphics.FillRectangle(brush, e.CellBounds.X + Math.Max(before.Width - 5, 2), e.CellBounds.Y + 2, match.Width - 6, e.CellBounds.Height - 5)
        End Using
        e.PaintContent(e.CellBounds)
        e.Handled = True
    End Sub

    Private Sub tsbExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExport.Click
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        ' Rows are read from SGDT, not from the grid cells.
        Dim dt As DataTable = objClass.CreateDatatableForExport("book")
        For Each dr As DataRow In SGDT.Rows
            ' Rows.Add fills columns by position, so this value order must follow the columns of
            ' the "book" export table.
            dt.Rows.Add(dr("itemTitle").ToString, dr("isbn").ToString, dr("edition").ToString, dr("year").ToString, dr("publisher").ToString,
                        dr("langcode").ToString, dr("quantity").ToString, dr("netprice").ToString, dr("repeatnote").ToString, dr("usersuggest").ToString)
        Next
        Dim dlg As New FrmExportItem(dt)
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Imports titles to select from a file (FrmImportItem, books), then lists them.
    ''' </summary>
    Private Sub tsbImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbImport.Click
        Dim frm As New FrmImportItem(FrmImportItem.ImportType.book)
        frm.ShowDialog()
        ' The list is reloaded whatever the import dialog returned.
        Query_AcqItem("2", "", 0, "", objClass.GetLocationUserID(BelsaVik.Member.Users.UserID), "9999", "9999", "9999", "", "", "9999", "9999")
        Load_ACQITEM(0)
    End Sub
#End Region

End Class
