' Handles the acquisition list's toolbar and grid: a column-visibility dialog, collapsing and
' expanding the error-message pane, adding records and editing them through DlgCreateRecord, and
' tracking which rows are checked. The handlers share form state: ListColumn says which columns
' are shown, dt holds the record table, ListUnit holds the unit names of the checked rows, and
' flagid is set before loads. New and edited records come back from the dialog as the hashtable
' htNew, keyed by grid column name, and are written into dgvProcurement. Every checkbox change
' recounts the checked rows, rewrites lMessageCount, and enables tsCalculateAva only when the
' checked rows share exactly one non-empty unit name.
Imports System.Data.OleDb
Imports BelsaVik.AutoCompleteTextBox.Richmond
Imports WALAI.MasterList
Partial Public Class frmFastAcqNew
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Sets each checkbox in the dialog from whether ListColumn contains that column name wrapped
    ''' in slashes. The slashes keep similar names apart: with ListColumn "/Title/UnitID/",
    ''' "/UnitID/" and "/Title/" match but "/Unit/" does not, so ckUnit stays unchecked.
    ''' </summary>
    Private Sub tsView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsView.Click
        Dim d As New DlgShowColumn
        ' InStr returns a 1-based position, or 0 when the text is absent, so any match gives a
        ' value above 0.
        If InStr(ListColumn, "/CreateDate/") > 0 Then
            d.ckCreateDate.Checked = True
        Else
            d.ckCreateDate.Checked = False
        End If
        If InStr(ListColumn, "/CreateTime/") > 0 Then
            d.ckCreateTime.Checked = True
        Else
            d.ckCreateTime.Checked = False
        End If
        If InStr(ListColumn, "/Title/") > 0 Then
            d.ckTitle.Checked = True
        Else
            d.ckTitle.Checked = False
        End If
        If InStr(ListColumn, "/Author/") > 0 Then
            d.ckAuthor.Checked = True
        Else
            d.ckAuthor.Checked = False
        End If
        If InStr(ListColumn, "/ISN/") > 0 Then
            d.ckISN.Checked = True
        Else
            d.ckISN.Checked = False
        End If
        If InStr(ListColumn, "/Quantity/") > 0 Then
            d.ckQuantity.Checked = True
        Else
            d.ckQuantity.Checked = False
        End If
        If InStr(ListColumn, "/CoverPrice/") > 0 Then
            d.ckCoverPrice.Checked = True
        Else
            d.ckCoverPrice.Checked = False
        End If
        If InStr(ListColumn, "/NetPrice/") > 0 Then
            d.ckNetPrice.Checked = True
        Else
            d.ckNetPrice.Checked = False
        End If
        If InStr(ListColumn, "/Unit/") > 0 Then
            d.ckUnit.Checked = True
        Else
            d.ckUnit.Checked = False
        End If
        If InStr(ListColumn, "/Copy/") > 0 Then
            d.ckCopy.Checked = True
        Else
            d.ckCopy.Checked = False
        End If
        If InStr(ListColumn, "/Budget/") > 0 Then
            d.ckBudget.Checked = True
        Else
            d.ckBudget.Checked = False
        End If
        If InStr(ListColumn, "/UnitID/") > 0 Then
            d.ckUnitID.Checked = True
        Else
            d.ckUnitID.Checked = False
        End If
        If InStr(ListColumn, "/Prio/") > 0 Then
            d.ckPrio.Checked = True
        Else
            d.ckPrio.Checked = False
        End If
        If InStr(ListColumn, "/Publisher/") > 0 Then
            d.ckPublisher.Checked = True
        Else
            d.ckPublisher.Checked = False
        End If
        If InStr(ListColumn, "/Vendor/") > 0 Then
            d.ckVendor.Checked = True
        Else
            d.ckVendor.Checked = False
        End If
        If InStr(ListColumn, "/Language/") > 0 Then
            d.ckLanguage.Checked = True
        Else
            d.ckLanguage.Checked = False
        End If
        If InStr(ListColumn, "/CreateOfficer/") > 0 Then
            d.ckCreateOfficer.Checked = True
        Else
            d.ckCreateOfficer.Checked = False
        End If
        If InStr(ListColumn, "/ONum/") > 0 Then
            d.ckONum.Checked = True
        Else
            d.ckONum.Checked = False
        End If
        If InStr(ListColumn, "/OEvi/") > 0 Then
            d.ckOEvi.Checked = True
        Else
            d.ckOEvi.Checked = False
        End If
        If InStr(ListColumn, "/INum/") > 0 Then
            d.ckINum.Checked = True
        Else
            d.ckINum.Checked = False
        End If
        If InStr(ListColumn, "/IEvi/") > 0 Then
            d.ckIEvi.Checked = True
        Else
            d.ckIEvi.Checked = False
        End If
        If InStr(ListColumn, "/Expiredate/") > 0 Then
            d.ckExpiredate.Checked = True
        Else
            d.ckExpiredate.Checked = False
        End If
        If InStr(ListColumn, "/Note/") > 0 Then
            d.ckNote.Checked = True
        Else
            d.ckNote.Checked = False
        End If
        If InStr(ListColumn, "/Type/") > 0 Then
            d.ckType.Checked = True
        Else
            d.ckType.Checked = False
        End If
        If InStr(ListColumn, "/UserSugget/") > 0 Then
            d.ckUserSugget.Checked = True
        Else
            d.ckUserSugget.Checked = False
        End If
        If InStr(ListColumn, "/Year/") > 0 Then
            d.ckYear.Checked = True
        Else
            d.ckYear.Checked = False
        End If
        If InStr(ListColumn, "/Edition/") > 0 Then
            d.ckEdition.Checked = True
        Else
            d.ckEdition.Checked = False
        End If
        If InStr(ListColumn, "/Location/") > 0 Then
            d.ckLocation.Checked = True
        Else
            d.ckLocation.Checked = False
        End If
        If InStr(ListColumn, "/Reason/") > 0 Then
            d.ckReason.Checked = True
        Else
            d.ckReason.Checked = False
        End If
        If InStr(ListColumn, "/ReSource/") > 0 Then
            d.ckReSource.Checked = True
        Else
            d.ckReSource.Checked = False
        End If
        If InStr(ListColumn, "/Process/") > 0 Then
            d.ckProcess.Checked = True
        Else
            d.ckProcess.Checked = False
        End If
        ' The dialog result is not examined, so SetSHowColumn runs with the current user's ID
        ' whether the dialog was confirmed or dismissed.
        d.ShowDialog()
        Call SetSHowColumn(BelsaVik.Member.Users.UserID)
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired up elsewhere. It sets flagid to 2 before
    ''' LoadFastACQ, while tsNew_Click resets flagid to 0.
    ''' </summary>
    Private Sub btFilterSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        flagid = 2
        Call LoadFastACQ()
    End Sub

    ''' <summary>
    ''' Collapses the error pane: dgvMessageError is hidden and the splitter moves to the toolbar's
    ''' height. Only one of TSBDown and TSBUp is visible at a time, and the two handlers swap them.
    ''' </summary>
    Private Sub TSBDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBDown.Click
        Timer1.Start()
        dgvMessageError.Visible = False
        Timer1.Stop()
        SplitPE.SplitPosition = ToolStrip1.Size.Height
        TSBDown.Visible = False
        TSBUp.Visible = True
    End Sub

    ''' <summary>
    ''' Expands the error pane to a fixed splitter position of 150, then calls
    ''' showMessageError(True) with the pane visible.
    ''' </summary>
    Private Sub TSBUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBUp.Click
        TSBUp.Visible = False
        TSBDown.Visible = True
        Timer1.Start()
        dgvMessageError.Visible = True
        Timer1.Stop()
        SplitPE.SplitPosition = 150
        Call showMessageError(True)
    End Sub

    ''' <summary>
    ''' Opens the record dialog with FlagForm 1 and no record code. Edits use FlagForm 0 with the
    ''' row's code instead.
    ''' </summary>
    Private Sub tsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNew.Click
        Dim DlgRec As New DlgCreateRecord(1, "")
        Dim raw As New Hashtable
        ' The dialog gets the shared dt and, on OK, its dtRecord replaces dt.
        DlgRec.dtRecord = dt
        DlgRec.ShowDialog()
        ' flagid is reset to 0 whether or not the dialog was confirmed.
        flagid = 0
        If DlgRec.DialogResult = System.Windows.Forms.DialogResult.OK Then
            dt = Nothing
            dt = DlgRec.dtRecord
            raw = DlgRec.htNew

            ' Builds a one-row table whose columns follow ColNameInsertData. Its ItemArray is
            ' later placed into grid cells by position, so that list must have the same order as
            ' dgvProcurement's columns.
            Dim dtInsert As New DataTable
            Dim nRow As DataRow
            Dim Dateformat As String
            For Each s As String In ColNameInsertData
                ' The three icon columns are typed Bitmap. All other columns use the DataColumn
                ' default type, String.
                Select Case s
                    Case "ColCompleteFlagPic"
                        dtInsert.Columns.Add(s, GetType(System.Drawing.Bitmap))
                    Case "ColDuplicateDBPic"
                        dtInsert.Columns.Add(s, GetType(System.Drawing.Bitmap))
                    Case "ColDuplicateACQPic"
                        dtInsert.Columns.Add(s, GetType(System.Drawing.Bitmap))
                    Case Else
                        dtInsert.Columns.Add(s)
                End Select
            Next
            nRow = dtInsert.NewRow

            ' "tha" is passed as the date-format argument to each acqRecord.ConDate call below,
            ' and the edit path passes the same value.
            Dateformat = "tha"
            For Each s As String In ColNameInsertData
                Select Case s
                    Case "ColCreateDate"
                        ' The date, time and flag cases call raw(s).ToString. Hashtable returns
                        ' Nothing for a missing key, so each such column name must be a key in
                        ' htNew.
                        nRow(s) = acqRecord.ConDate(raw(s).ToString, "Month", Dateformat, "")
                    Case "ColCreateTime"
                        nRow(s) = acqRecord.ConTime(raw(s).ToString, "HHMM")
                    Case "ColExpiredate"
                        nRow(s) = acqRecord.ConDate(raw(s).ToString, "Month", Dateformat, "")
                    ' New rows start unchecked as the string "False". The check handlers compare
                    ' Value.ToString with "True".
                    Case "ColCheck"
                        nRow(s) = CStr(False)
                    ' The flag value is copied either way. A value of "1" selects the Complete16
                    ' icon, and anything else selects warning_circle.
                    Case "ColCompleteFlag"
                        If raw(s).ToString = "1" Then
                            nRow(s) = raw(s)
                            nRow("ColCompleteFlagPic") = New Bitmap(My.Resources.Complete16)
                        Else
                            nRow(s) = raw(s)
                            nRow("ColCompleteFlagPic") = New Bitmap(My.Resources.warning_circle)
                        End If
                    ' The same pattern applies to both duplicate flags: "1" shows ImgDupWarning,
                    ' and any other value shows ImgDup.
                    Case "ColDuplicateFlagDB"
                        If raw(s).ToString = "1" Then
                            nRow(s) = raw(s)
                            nRow("ColDuplicateDBPic") = ImgDupWarning
                        Else
                            nRow(s) = raw(s)
                            nRow("ColDuplicateDBPic") = ImgDup
                        End If
                    Case "ColDuplicateFlagACQ"
                        If raw(s).ToString = "1" Then
                            nRow(s) = raw(s)
                            nRow("ColDuplicateACQPic") = ImgDupWarning
                        Else
                            nRow(s) = raw(s)
                            nRow("ColDuplicateACQPic") = ImgDup
                        End If
                    Case Else
                        nRow(s) = raw(s)
                End Select
            Next
            dtInsert.Rows.Add(nRow)
            ' Inserting at index 0 puts the new record at the top of the grid. dtInsert serves
            ' only to shape and type the values.
            dgvProcurement.Rows.Insert(0, (dtInsert.Rows(0)).ItemArray)
        End If
    End Sub

    ''' <summary>
    ''' Column 0 is the check column, and this handler flips its value itself. It then counts the
    ''' checked rows and writes them against dt's row count. For example, with 10 rows in dt and 3
    ''' checked, the label reads "Filter 3 of 10 Data". With none checked it reads "Showing 10 of 10
    ''' Data".
    ''' </summary>
    Private Sub dgvProcurement_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProcurement.CellContentClick
        ' Header clicks have RowIndex -1 and skip the toggle. They still run the select-all sync
        ' and the unit check below.
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 0 Then
                If Convert.ToBoolean(dgvProcurement.Rows(e.RowIndex).Cells(0).Value) Then
                    dgvProcurement.Rows(e.RowIndex).Cells(0).Value = False
                    Dim flagcheck As Integer = 0
                    For Each rw As DataGridViewRow In dgvProcurement.Rows
                        If Convert.ToBoolean(dgvProcurement.Rows(rw.Index).Cells(0).Value) Then flagcheck += 1
                    Next

                    If flagcheck = 0 Then
                        lMessageCount.Text = String.Format("Showing {0} of {1} Data", dt.Rows.Count, dt.Rows.Count.ToString)
                    Else
                        lMessageCount.Text = String.Format("Filter {0} of {1} Data", flagcheck, dt.Rows.Count.ToString)
                    End If
                Else
                    dgvProcurement.Rows(e.RowIndex).Cells(0).Value = True
                    Dim flagcheck As Integer = 0
                    For Each rw As DataGridViewRow In dgvProcurement.Rows
                        If Convert.ToBoolean(dgvProcurement.Rows(rw.Index).Cells(0).Value) Then flagcheck += 1
                    Next
                    lMessageCount.Text = String.Format("Filter {0} of {1} Data", flagcheck, dt.Rows.Count.ToString)
                End If
            End If
        End If

        ' cbAll ends up checked only if every row's ColCheck is true. EditedFormattedValue
        ' includes a pending edit in the cell. An empty grid leaves st True, so cbAll becomes
        ' checked.
        Dim st As Boolean = True
        For Each row As DataGridViewRow In dgvProcurement.Rows
            If Convert.ToBoolean(row.Cells("ColCheck").EditedFormattedValue) = False Then
                st = False
                Exit For
            End If
        Next
        cbAll.Checked = st

        ' Gathers the distinct ColUnitName values of the checked rows. A row counts as checked
        ' only when its ColCheck value converts to the string "True".
        Dim unitTemp As String = ""
        ListUnit.Clear()
        For Each row As DataGridViewRow In dgvProcurement.Rows
            If row.Cells(ColCheck.Name).Value.ToString = "True" Then
                unitTemp = row.Cells(ColUnitName.Name).Value.ToString
                If Not ListUnit.Contains(unitTemp) Then ListUnit.Add(unitTemp)
            End If
        Next

        ' The loop leaves the last entry in unitGet. Only the single-entry case uses it, where
        ' that entry is the only unit.
        Dim unitGet As String = ""
        For Each unitItem As String In ListUnit
            unitGet = unitItem
        Next

        ' The button is enabled only for one distinct, non-empty unit. Checked units "A","A" give
        ' 1 entry, so it is enabled. "A","B" give 2 entries, and no checked rows give 0, so both
        ' leave it disabled.
        If ListUnit.Count = 1 And unitGet <> "" Then
            tsCalculateAva.Enabled = True
        Else
            tsCalculateAva.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Sets column 0 on every grid row to match cbAll. The label takes both numbers from
    ''' dt.Rows.Count, so selecting all reads "Filter n of n Data" and clearing all reads "Showing n
    ''' of n Data".
    ''' </summary>
    Private Sub cbAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAll.Click
        If cbAll.Checked = True Then
            For Each rw As DataGridViewRow In dgvProcurement.Rows
                rw.Cells(0).Value = True
            Next

            lMessageCount.Text = String.Format("Filter {0} of {1} Data", dt.Rows.Count, dt.Rows.Count.ToString)
        Else
            For Each rw As DataGridViewRow In dgvProcurement.Rows
                rw.Cells(0).Value = False
            Next
            lMessageCount.Text = String.Format("Showing {0} of {1} Data", dt.Rows.Count, dt.Rows.Count.ToString)
        End If

        ' Recomputes ListUnit and tsCalculateAva in the same way as
        ' dgvProcurement_CellContentClick, so the button reflects the new selection.
        Dim unitTemp As String = ""
        ListUnit.Clear()
        For Each row As DataGridViewRow In dgvProcurement.Rows
            If row.Cells(ColCheck.Name).Value.ToString = "True" Then
                unitTemp = row.Cells(ColUnitName.Name).Value.ToString
                If Not ListUnit.Contains(unitTemp) Then ListUnit.Add(unitTemp)
            End If
        Next

        Dim unitGet As String = ""
        For Each st In ListUnit
            unitGet = st
        Next

        If ListUnit.Count = 1 And unitGet <> "" Then
            tsCalculateAva.Enabled = True
        Else
            tsCalculateAva.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Edits the grid's current row. CurrentRow is Nothing when no row is current, so a current row
    ''' must exist before this is called.
    ''' </summary>
    Private Sub tsEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsEdit.Click
        Dim row As Integer
        row = dgvProcurement.CurrentRow.Index
        EditRecord(row)
    End Sub
    ''' <summary>
    ''' Opens the record of grid row "index" in the record dialog for editing (DlgCreateRecord,
    ''' FlagForm 0) and, when it is saved, shows the saved values in that row.
    ''' </summary>
    Private Sub EditRecord(ByVal index As Integer)
        ' A negative index leaves without opening the dialog.
        If index < 0 Then Exit Sub
        Dim row As DataGridViewRow = dgvProcurement.Rows(index)
        ' Empty cells read as "". In the numeric fields below, Val("") gives 0.
        Dim cell = Function(name As String) If(row.Cells(name).Value Is Nothing, "", row.Cells(name).Value.ToString)
        Dim DlgRec As New DlgCreateRecord(0, cell("ColAcqCode"))
        DlgRec.dtRecord = dt
        DlgRec.ACQRECID = cell("ColACQID")
        ' Val parses leading digits, so "12abc" gives 12 and "" gives 0, and CInt then converts
        ' the result. The ID fields that are not wrapped this way pass the cell text unchanged.
        DlgRec.cbbSelectType = CInt(Val(cell("RecTypeID")))
        DlgRec.cbbSelectLanguage = cell("ColLangcode_ID")
        DlgRec.cbbSelectLocation = CInt(Val(cell("ColLocation_ID")))
        DlgRec.cbbSelectPRIO = CInt(Val(cell("ColPrio_ID")))
        DlgRec.ProcessID = CInt(Val(cell("ColProcessID")))
        DlgRec.Publisherid = cell("ColPublisher_ID")
        DlgRec.Vendorid = cell("ColVendor_ID")
        DlgRec.UserID = cell("ColUserID")
        DlgRec.BudgetID = cell("ColBudget_ID")
        DlgRec.BudgetNAME = cell("ColBudget")
        DlgRec.UnitID = cell("ColUnitID_ID")
        DlgRec.tbxname.Text = cell("ColTitle")
        DlgRec.tbxauthor.Text = cell("ColAuthor")
        DlgRec.tbxisn.Text = cell("ColISN")
        DlgRec.tbxpublisher.Text = cell("ColPublisher")
        DlgRec.tbxyear.Text = cell("ColYear")
        DlgRec.tbxedition.Text = cell("ColEdition")
        DlgRec.tbxunit.Text = cell("ColUnit")
        DlgRec.tbxreason.Text = cell("ColReason")
        DlgRec.tbxvendor.Text = cell("ColVendor")
        DlgRec.tbxprice.Text = cell("ColCoverPrice")
        DlgRec.tbxnetprice.Text = cell("ColNetPrice")
        DlgRec.tbxquantity.Text = cell("ColQuantity")
        DlgRec.tbxbudgetunit.Text = cell("ColUnitName")
        DlgRec.tbxnote.Text = cell("ColNote")
        DlgRec.tbxSugPer.Text = cell("ColSuggestionPerson")
        DlgRec.tbxOnum.Text = cell("ColOnum")
        DlgRec.tbxOEvi.Text = cell("ColOEvi")
        DlgRec.tbxInum.Text = cell("ColINum")
        DlgRec.tbxIEvi.Text = cell("ColIEvi")
        ' On Cancel, both the row and dt are left untouched.
        If DlgRec.ShowDialog() <> DialogResult.OK Then Exit Sub
        dt = DlgRec.dtRecord
        ' Only htNew keys that name a grid column are written back, and other keys are ignored.
        ' ColExpiredate is reformatted with the same ConDate arguments used for new records. All
        ' other values, including flags and create date/time, go into the cells as returned, and
        ' no icons are recomputed.
        For Each key As String In DlgRec.htNew.Keys
            If Not dgvProcurement.Columns.Contains(key) Then Continue For
            Select Case key
                Case "ColExpiredate" : row.Cells(key).Value = acqRecord.ConDate(DlgRec.htNew(key).ToString, "Month", "tha", "")
                Case Else : row.Cells(key).Value = DlgRec.htNew(key)
            End Select
        Next
    End Sub

End Class
