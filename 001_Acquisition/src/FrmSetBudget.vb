''' <summary>
''' A budget list form: it fills a grid from acqRecord.GetRecBudget on load, adds a row after the
''' add dialog returns OK, edits a row through the same dialog, and opens a unit window for a row.
''' Two copies of each budget are kept side by side. The grid holds display-formatted dates and
''' times, while the field dt holds the raw values, and both insert new budgets at position 0 so
''' their row order stays the same. EditRec depends on that shared order when it finds which grid
''' row to recolour. Rows whose close date and time fall before the server's current date and time
''' get a MistyRose background.
''' </summary>
Public Class FrmSetBudget
    ''' <summary>
    ''' Used as the second part of the dotted error code shown in message boxes.
    ''' </summary>
    Private formID As Integer = FunctionFormID._FrmSetBudget
    Dim acqRecord As New ACQ_RECORD
    ''' <summary>
    ''' One structure reused for every row in LoadBudget; each loop pass overwrites all of its
    ''' fields before they are added to the grid.
    ''' </summary>
    Dim Dbudget As ValueType.BudgetData

    Dim objClass As New AcqClass

    ''' <summary>
    ''' Raw budget rows, replaced by LoadBudget. Add and edit keep it in the same row order as
    ''' DgvBudget.
    ''' </summary>
    Dim dt As New DataTable

    Private Sub SBaddBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SBaddBudget.Click
        Dim dlg As New DlgManageBudget
        ' FlagForm 1 opens the dialog in add mode; EditRec uses 2. The dialog returns its values
        ' in its ht hashtable.
        dlg.FlagForm = 1
        dlg.Text = "เพิ่มงบประมาณ"
        dlg.ShowDialog()

        Dim idate As String = "tha"
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim iedit As New Bitmap(My.Resources.GridEdit16)
            Dim iviewunit As New Bitmap(My.Resources.CrossRef16)

            Dim htAdd As New Hashtable
            htAdd = dlg.ht
            ' This local table shadows the field dt. It exists only to build an ItemArray of
            ' twelve values in the grid's column order, with dates and times converted for
            ' display.
            Dim dt As New DataTable
            dt.Columns.Add("ColCheck", GetType(String))
            dt.Columns.Add("BUDGETID", GetType(String))
            dt.Columns.Add("BUDGETCODE", GetType(String))
            dt.Columns.Add("BUDGETNAME", GetType(String))
            dt.Columns.Add("OPENDATE", GetType(String))
            dt.Columns.Add("OPENTIME", GetType(String))
            dt.Columns.Add("CLOSEDATE", GetType(String))
            dt.Columns.Add("CLOSETIME", GetType(String))
            dt.Columns.Add("STATUS", GetType(String))
            dt.Columns.Add("StatusName", GetType(String))
            dt.Columns.Add("iEdit", GetType(Bitmap))
            dt.Columns.Add("iViweUnit", GetType(Bitmap))

            Dim dr As DataRow = dt.NewRow
            ' The check column stores the string "False" here, whereas CheckedRec later writes
            ' Boolean values.
            dr("ColCheck") = CStr(False)
            dr("BUDGETID") = htAdd("BUDGETID").ToString
            dr("BUDGETCODE") = htAdd("BUDGETCODE").ToString
            dr("BUDGETNAME") = htAdd("BUDGETNAME").ToString
            dr("OPENDATE") = acqRecord.ConDate(htAdd("OPENDATE").ToString, "Month", idate, "")
            dr("OPENTIME") = acqRecord.ConTime(htAdd("OPENTIME").ToString, "HHMM")
            dr("CLOSEDATE") = acqRecord.ConDate(htAdd("CLOSEDATE").ToString, "Month", idate, "")
            dr("CLOSETIME") = acqRecord.ConTime(htAdd("CLOSETIME").ToString, "HHMM")
            dr("STATUS") = htAdd("STATUS").ToString
            dr("StatusName") = htAdd("STATUSNAME").ToString

            dr("iEdit") = iedit
            dr("iViweUnit") = iviewunit


            dt.Rows.Add(dr)

            ' The new budget goes to the top of the grid, matching the InsertAt(r, 0) on Me.dt
            ' below, so both stay in the same order.
            DgvBudget.Rows.Insert(0, dt(0).ItemArray)

            ' The field table gets the unconverted dialog values. NewRow relies on Me.dt already
            ' having these columns, which comes from GetRecBudget in LoadBudget.
            Dim r As DataRow = Me.dt.NewRow
            r("BUDGETID") = htAdd("BUDGETID").ToString
            r("BUDGETCODE") = htAdd("BUDGETCODE").ToString
            r("BUDGETNAME") = htAdd("BUDGETNAME").ToString
            r("OPENDATE") = htAdd("OPENDATE").ToString
            r("OPENTIME") = htAdd("OPENTIME").ToString
            r("CLOSEDATE") = htAdd("CLOSEDATE").ToString
            r("CLOSETIME") = htAdd("CLOSETIME").ToString
            r("STATUS") = htAdd("STATUS").ToString

            Me.dt.Rows.InsertAt(r, 0)

        End If


    End Sub

    Private Sub SBEditBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SBEditBudget.Click

    End Sub

    Private Sub FrmSetBudget_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadBudget()
    End Sub

    Private Sub LoadBudget()
        Dim iedit As New Bitmap(My.Resources.GridEdit16)
        Dim iviewunit As New Bitmap(My.Resources.CrossRef16)

        Dim ii As Integer = 0
        ' The current server date and time are joined into one string and compared against each
        ' row's close date and close time.
        Dim curdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
        Dim curtime As String = objClass.GetServerTime()
        dt = acqRecord.GetRecBudget()
        Dim get_D_T As String = String.Format("{0}{1}", curdate, curtime)

        Dim idate As String = "tha"
        Try
            ' If GetRecBudget returns no rows, the grid is left untouched.
            If dt.Rows.Count <> 0 Then

                With Dbudget
                    For Each dr As DataRow In dt.Rows
                        ' CInt throws on a non-numeric BUDGETID or STATUS; the Catch then shows
                        ' the error, and the rows already added stay in the grid.
                        .BUDGETID = CInt(dr("BUDGETID"))
                        .BUDGETCODE = dr("BUDGETCODE").ToString
                        .BUDGETNAME = dr("BUDGETNAME").ToString
                        .OPENDATE = acqRecord.ConDate(dr("OPENDATE").ToString, "Month", idate, "")
                        .OPENTIME = acqRecord.ConTime(dr("OPENTIME").ToString, "HHMM")
                        .CLOSEDATE = acqRecord.ConDate(dr("CLOSEDATE").ToString, "Month", idate, "")
                        .CLOSETIME = acqRecord.ConTime(dr("CLOSETIME").ToString, "HHMM")
                        .STATUS = CInt(dr("STATUS"))
                        ' Only status 1 is shown as Active; every other value shows as Close.
                        If .STATUS = 1 Then
                            .STATUSNAME = "Active"
                        Else
                            .STATUSNAME = "Close"
                        End If
                        ' The close date and time are taken from the raw row, not the
                        ' display-converted values, so they have the same form as get_D_T.
                        Dim D_R_CTiME As String = String.Format("{0}{1}", dr("CLOSEDATE").ToString, dr("CLOSETIME").ToString)

                        Me.DgvBudget.Rows.Add(CStr(False), .BUDGETID, .BUDGETCODE, .BUDGETNAME, .OPENDATE, .OPENTIME, .CLOSEDATE, .CLOSETIME, .STATUS, .STATUSNAME, iedit, iviewunit)

                        ' This is a string comparison, so it orders correctly only when both sides
                        ' have equal-width digit parts. Rows that are not yet past keep their
                        ' default style.
                        If D_R_CTiME < get_D_T Then
                            ' ii is used as the grid row index, which matches the newly added row
                            ' only because the grid starts empty when the form loads.
                            Me.DgvBudget.Rows(ii).Cells(Me.ColCloseTime.Name).Style.ForeColor = Color.Black
                            Me.DgvBudget.Rows(ii).Cells(Me.ColCloseDate.Name).Style.ForeColor = Color.Black
                            Me.DgvBudget.Rows(ii).Cells(Me.ColCloseDate.Name).Style.BackColor = Color.MistyRose
                            Me.DgvBudget.Rows(ii).Cells(Me.ColCloseTime.Name).Style.BackColor = Color.MistyRose
                        Else
                        End If
                        ii += 1
                    Next


                End With



            End If

        Catch ex As Exception
            ' The error code is built from the fixed prefix "06", the form ID, the function ID and
            ' 1, followed by the exception text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, FunctionFormID.Fu_LoadBudget, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the grid behave like a single-choice selection. The old state is read first, every row
    ''' is cleared, then the clicked row is set to the opposite of its old state. Clicking an
    ''' already checked row therefore leaves no row checked.
    ''' </summary>
    Private Sub CheckedRec(ByVal index As Integer)
        Dim wasChecked As Boolean = CBool(DgvBudget.Rows(index).Cells(ColCheck.Name).Value)
        For Each dgvr As DataGridViewRow In DgvBudget.Rows
            dgvr.Cells(ColCheck.Name).Value = False
        Next
        If wasChecked Then
            DgvBudget.Rows(index).Cells(ColCheck.Name).Value = False
        Else
            DgvBudget.Rows(index).Cells(ColCheck.Name).Value = True
        End If
    End Sub
    Private Sub EditRec(ByVal index As Integer)
        Dim dlgEdit As New DlgManageBudget
        Dim idate As String = "tha"
        Dim dgvr As DataGridViewRow = DgvBudget.Rows(index)

        Dim openHH As String = Mid(dgvr.Cells(ColOpenTime.Name).Value.ToString(), 1, 2)
        Dim openMn As String = Mid(dgvr.Cells(ColOpenTime.Name).Value.ToString(), 3, 2)
        Dim openSS As String = Mid(dgvr.Cells(ColOpenTime.Name).Value.ToString(), 5, 2)
        Dim closeHH As String = Mid(dgvr.Cells(ColCloseTime.Name).Value.ToString(), 1, 2)
        Dim closeMn As String = Mid(dgvr.Cells(ColCloseTime.Name).Value.ToString(), 3, 2)
        Dim closeSS As String = Mid(dgvr.Cells(ColCloseTime.Name).Value.ToString(), 5, 2)

        ' ReDate turns the displayed date back into yyyyMMdd, which the ParseExact calls below
        ' require. ReTime likewise rebuilds an HHMMSS time.
        Dim OpenDateSend As String = acqRecord.ReDate(dgvr.Cells(ColOpenDate.Name).Value.ToString(), "Month", idate, "")
        Dim CloseDateSend As String = acqRecord.ReDate(dgvr.Cells(ColCloseDate.Name).Value.ToString(), "Month", idate, "")
        Dim OpenTimeSend As String = acqRecord.ReTime(dgvr.Cells(ColOpenTime.Name).Value.ToString(), "HHMMSS")
        Dim CloseTimeSend As String = acqRecord.ReTime(dgvr.Cells(ColCloseTime.Name).Value.ToString(), "HHMMSS")

        dlgEdit.FlagForm = 2
        dlgEdit.BUDGETID = dgvr.Cells(ColBudgetID.Name).Value.ToString
        dlgEdit.Text = String.Format("Edit Budget {0}", dgvr.Cells(ColBudgetCode.Name).Value)
        dlgEdit.tbxBCODE.Text = dgvr.Cells(ColBudgetCode.Name).Value.ToString()
        dlgEdit.tbxBNAME.Text = dgvr.Cells(ColBudgetName.Name).Value.ToString()
        dlgEdit.dtpDOpen.Value = DateTime.ParseExact(OpenDateSend, "yyyyMMdd", Nothing)
        ' The time pickers get a fixed date string passed through to_ShortDate; only the time part
        ' comes from the row.
        dlgEdit.dtpTOpen.Value = DateTime.Parse(String.Format("{0} {1}", BelsaVik.Dates.DateTime.to_ShortDate("25630101"), BelsaVik.Dates.DateTime.to_LongTime(String.Format("{0}", OpenTimeSend))))
        dlgEdit.dtpDClose.Value = DateTime.ParseExact(CloseDateSend, "yyyyMMdd", Nothing)
        dlgEdit.dtpTClose.Value = DateTime.Parse(String.Format("{0} {1}", BelsaVik.Dates.DateTime.to_ShortDate("25630101"), BelsaVik.Dates.DateTime.to_LongTime(String.Format("{0}", CloseTimeSend))))
        ' The close checkbox is the inverse of status: it is unchecked only when status is "1".
        If dgvr.Cells(ColStatus.Name).Value.ToString = "1" Then
            dlgEdit.cbClose.Checked = False
        Else
            dlgEdit.cbClose.Checked = True
        End If
        ' A pipe-separated snapshot of the row as displayed, in display format. It is handed to
        ' the dialog before editing.
        dlgEdit.Databefore = String.Format("{0}|{1}|{2}|{3}|{4}|{5}|{6}", dgvr.Cells(ColBudgetCode.Name).Value.ToString, _
                                           dgvr.Cells(ColBudgetName.Name).Value.ToString, _
                                           dgvr.Cells(ColOpenDate.Name).Value.ToString, _
                                           dgvr.Cells(ColOpenTime.Name).Value.ToString, _
                                           dgvr.Cells(ColCloseDate.Name).Value.ToString, _
                                           dgvr.Cells(ColCloseTime.Name).Value.ToString, _
                                           dgvr.Cells(ColStatus.Name).Value.ToString)
        ' This only drops the local reference; the grid row itself is unchanged and is read again
        ' below through index.
        dgvr = Nothing
        dlgEdit.Text = "แก้ไขงบประมาณ"
        dlgEdit.ShowDialog()
        If dlgEdit.DialogResult = Windows.Forms.DialogResult.OK Then
            ' ii counts every row of dt, so it equals the matching grid row only while dt and
            ' DgvBudget stay in the same order.
            Dim ii As Integer = 0
            Dim htEdit As New Hashtable
            Dim curdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
            Dim curtime As String = objClass.GetServerTime()
            Dim get_D_T As String = String.Format("{0}{1}", curdate, curtime)
            htEdit = dlgEdit.ht

            'ทำการ update datagrid ก่อน
            With DgvBudget.Rows(index)
                .Cells(ColCheck.Name).Value = CStr(False)
                .Cells(ColBudgetID.Name).Value = htEdit("BUDGETID").ToString
                .Cells(ColBudgetCode.Name).Value = htEdit("BUDGETCODE").ToString
                .Cells(ColBudgetName.Name).Value = htEdit("BUDGETNAME").ToString
                .Cells(ColOpenDate.Name).Value = acqRecord.ConDate(htEdit("OPENDATE").ToString, "Month", idate, "")
                .Cells(ColOpenTime.Name).Value = acqRecord.ConTime(htEdit("OPENTIME").ToString, "HHMM")
                .Cells(ColCloseDate.Name).Value = acqRecord.ConDate(htEdit("CLOSEDATE").ToString, "Month", idate, "")
                .Cells(ColCloseTime.Name).Value = acqRecord.ConTime(htEdit("CLOSETIME").ToString, "HHMM")
                .Cells(ColStatus.Name).Value = htEdit("STATUS").ToString
                .Cells(ColStatusName.Name).Value = htEdit("STATUSNAME").ToString
            End With


            'Update dt ด้วย 
            For Each drB As DataRow In dt.Rows
                ' Matches on BUDGETID. The comparison is done on strings because dt may hold this
                ' column as a number.
                If drB("BUDGETID").ToString = htEdit("BUDGETID").ToString Then

                    drB("BUDGETID") = htEdit("BUDGETID").ToString
                    drB("BUDGETCODE") = htEdit("BUDGETCODE").ToString
                    drB("BUDGETNAME") = htEdit("BUDGETNAME").ToString
                    drB("OPENDATE") = htEdit("OPENDATE").ToString
                    drB("OPENTIME") = htEdit("OPENTIME").ToString
                    drB("CLOSEDATE") = htEdit("CLOSEDATE").ToString
                    drB("CLOSETIME") = htEdit("CLOSETIME").ToString
                    drB("STATUS") = htEdit("STATUS").ToString

                    Dim D_R_CTiME As String = String.Format("{0}{1}", drB("CLOSEDATE").ToString, drB("CLOSETIME").ToString)
                    ' Unlike LoadBudget, the background is reset to White when the new close time
                    ' is not past, so a row that was shaded can become unshaded after an edit.
                    If D_R_CTiME < get_D_T Then
                        With DgvBudget
                            .Rows(ii).Cells(ColCloseDate.Name).Style.BackColor = Color.MistyRose
                            .Rows(ii).Cells(ColCloseTime.Name).Style.BackColor = Color.MistyRose
                        End With
                    Else
                        With DgvBudget
                            .Rows(ii).Cells(ColCloseDate.Name).Style.BackColor = Color.White
                            .Rows(ii).Cells(ColCloseTime.Name).Style.BackColor = Color.White
                        End With
                    End If


                End If
                ii += 1
            Next


        End If
    End Sub
    ''' <summary>
    ''' Opens the unit window without waiting for it, as a maximized MDI child of the main form, for
    ''' the budget with this ID, code and name.
    ''' </summary>
    Private Sub ViewUnitRec(ByVal index As Integer)
        Dim BUDGETID As String = DgvBudget.Rows(index).Cells(ColBudgetID.Name).Value.ToString
        Dim BUDGETCODE As String = DgvBudget.Rows(index).Cells(ColBudgetCode.Name).Value.ToString
        Dim Budget As String = DgvBudget.Rows(index).Cells(ColBudgetName.Name).Value.ToString

        Dim dlg As New DlgManageUnit(BUDGETID, BUDGETCODE, Budget)
        dlg.MdiParent = BelsaVik.PublicVar.MainForm
        dlg.WindowState = FormWindowState.Maximized
        dlg.Show()

    End Sub

    Private Sub DgvBudget_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvBudget.CellClick
        Try
            Dim index As Integer = e.RowIndex
            ' A RowIndex of -1 means the header was clicked, so nothing happens.
            If index <> -1 Then
                ' The check toggle runs on every cell click, before any edit or view action.
                CheckedRec(index)
                Select Case e.ColumnIndex
                    ' Columns 10 and 11 are the edit and view-unit image columns, the last two of
                    ' the twelve grid columns.
                    Case 10
                        EditRec(index)
                    Case 11
                        ViewUnitRec(index)
                End Select
            End If

        Catch ex As Exception
            ' Uses the same error code as LoadBudget, so a click error shows the same code prefix
            ' as a load error.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, FunctionFormID.Fu_LoadBudget, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub




End Class
