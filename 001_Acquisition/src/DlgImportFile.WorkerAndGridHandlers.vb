' Loads a user-chosen Excel sheet into dtRecord, adds working columns and generated ACQ codes to
' it, shows it in dgvResource, and lets the user edit single cells before the data is processed
' again. Editing is a two-step cycle that shares the Editmodes field. A double-click opens one
' cell and records its row and column there. The next left click on a different cell closes the
' edit, reformats the value, copies the grid row back into dtRecord by ACQCODE and calls
' ProcessData. Background-worker events drive ProgressDlg and the count buttons, and a separate
' button downloads the import template.
Imports WALAI.BelsaVik.VB.WuString
Imports BelsaVik
Imports System.IO
Imports System.CodeDom

Imports ExcelDataReader
Imports Acquisition.DlgImportFile.FunctionFormID
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports System.Data.Common

Imports Oracle.ManagedDataAccess.Client

Partial Public Class DlgImportFile
    Inherits BelsaVik._inheritForm

#Region "Handles"

    ''' <summary>
    ''' BackgroundWorker raises this on the UI thread it was started from, so ProgressDlg can be
    ''' updated directly. The message reads "current/_RowAll", for example 40/120.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgWorker.ProgressChanged

        'Update the progress bar
        ProgressDlg.ProgressValue = e.ProgressPercentage

        Select Case ModeProcess
            Case "SetLang"
                ProgressDlg.Message = String.Format("{0}/{1}", e.ProgressPercentage, _RowAll)
            Case "SetLocation"
                ProgressDlg.Message = String.Format("{0}/{1}", e.ProgressPercentage, _RowAll)
            Case "SetBudget"
                ProgressDlg.Message = String.Format("{0}/{1}", e.ProgressPercentage, _RowAll)
            Case "ImportToDB"
                ProgressDlg.Message = String.Format("{0}/{1}", e.ProgressPercentage, _RowAll)
            ' RecheckNec shows only the running count, with no total.
            Case "RecheckNec"
                ProgressDlg.Message = String.Format("{0}", e.ProgressPercentage)
            Case Else
                ProgressDlg.Message = String.Format("{0}/{1}", e.ProgressPercentage, _RowAll)
        End Select

    End Sub

    ''' <summary>
    ''' Raised once per worker run. A cancel sets ImportComplete to False and an error shows the
    ''' full exception text. Only a normal finish refreshes the three filter buttons, for example
    ''' "Passed (7)".
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted


        If (e.Cancelled = True) Then

            ImportComplete = False

        ElseIf (e.Error IsNot Nothing) Then

            MessageBox.Show(e.Error.ToString())

        Else

            ' The All count is ACQCODEID, the counter that checkColumnFileImport raises once for
            ' each imported row.
            btAll.Text = String.Format("All ({0})", ACQCODEID)
            btPassed.Text = String.Format("Passed ({0})", CountPass)
            btBlock.Text = String.Format("Block ({0})", CountBlock)

        End If

        ' This sits outside the If, so the progress dialog closes after a cancel and after an
        ' error as well.
        ProgressDlg.Close()


    End Sub

    ''' <summary>
    ''' A double-click opens a cell for editing and records it in Editmodes. CellMouseUp later
    ''' closes that edit.
    ''' </summary>
    Private Sub dgvResource_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvResource.CellMouseDoubleClick

        Try

            Dim rowIndex As Integer = Me.dgvResource.CurrentRow.Index
            Dim colIndex As Integer = e.ColumnIndex
            ' The highlight colour is reset even when the column turns out not to be editable.
            Me.dgvResource.Rows(rowIndex).Cells(colIndex).Style.ForeColor = Color.Black

            ' Count, state and duplicate columns come from the import checks, so a double-click on
            ' them does nothing.
            If colIndex = ColnCount.Index OrElse colIndex = ColState.Index OrElse colIndex = ColFileDup.Index OrElse colIndex = ColDBDup.Index OrElse colIndex = CoACQDup.Index _
                Then
            ElseIf colIndex = ColLanguage.Index Then
                ' dtRecord keeps language, location, budget and unit names together with matching
                ' ID columns (LANGCODE, LocationID, BudgetID, UnitID), so these cells are changed
                ' only through the named Set menu.
                MessageBox.Show("กรุณาแก้ไขโดยเมนู Set Language")
            ElseIf colIndex = ColLocation.Index Then
                MessageBox.Show("กรุณาแก้ไขโดยเมนู Set Location")
            ElseIf colIndex = ColBudget.Index OrElse colIndex = ColUnitNAME.Index Then
                MessageBox.Show("กรุณาแก้ไขโดยเมนู Set Budget")
            Else

                If rowIndex = -1 Then
                    dgvResource.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                    dgvResource.EndEdit()
                End If

                'Set DatagridviewEdit
                If dgvResource.EditMode = 0 Then
                Else
                    ' DataGridViewEditMode.EditOnEnter has the value 0. The If above therefore
                    ' leaves EditOnEnter in place and sets it in every other case, so the test
                    ' below passes.
                    dgvResource.EditMode = DataGridViewEditMode.EditOnEnter
                End If

                If dgvResource.EditMode = DataGridViewEditMode.EditOnEnter Then

                    ' Editmodes is the row padded to two digits followed by the column padded to
                    ' two digits; row 5, column 12 gives "0512". The last two characters are the
                    ' column and the characters before them are the row.
                    If rowIndex.ToString.Length = 1 Then
                        Editmodes = String.Format("0{0}{1:00}", rowIndex, colIndex)
                    Else
                        Editmodes = String.Format("{0}{1:00}", rowIndex, colIndex)
                    End If

                    ' If the date conversion fails, the exception is swallowed and the cell still
                    ' opens for editing with its old text.
                    Try
                        ' Mid is 1-based. For "0512", Mid(Editmodes, 3, 2) gives "12", the column.
                        ' Mid(Editmodes, 1, 2) gives "05", which VB converts to row 5 when it is
                        ' used as a row index.
                        If ColExpireDate.Index.Equals(CInt(Mid(Editmodes, Editmodes.Length - 1, 2))) Then
                            lbNote.Text = "Ex. 20022563 (ddmmyyyy)"
                            ' The expiry date is passed through acqRecord.ReDate with the ddmmyyyy
                            ' format that the hint label shows. When the edit closes, CellMouseUp
                            ' converts it with ConDate.
                            dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2)).Cells(ColExpireDate.Name).Value = acqRecord.ReDate(dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2)).Cells(ColExpireDate.Name).Value.ToString, "Month", Lang, "ddmmyyyy")
                        End If
                    Catch ex As Exception

                    End Try
                    ' The toolbar stays disabled while a cell is open, so menu actions cannot run
                    ' on dtRecord in the middle of an edit. CellMouseUp enables it again.
                    ToolStrip1.Enabled = False
                    dgvResource.ReadOnly = False
                End If

            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Downloads the import template into the folder the user picks.
    ''' </summary>
    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Try
            If dlgBrowse.ShowDialog = DialogResult.OK Then

                Dim targetList As New List(Of FileUploader.DownloadTarget)
                Dim fileurl As String = acqRecord.Getfileurl

                ' The text after the first "|" in fileurl is used as the base address. Without a
                ' "|", aa(1) raises an index error, which the Catch below shows as a warning.
                Dim aa = fileurl.Split("|")
                targetList.Add(
                    New FileUploader.DownloadTarget(aa(1) + "/acqfiles/import_Form_template.xls", dlgBrowse.SelectedPath + "/import_Form_template.xls")
                    )

                Dim uploader As New FileUploader
                ' Success or failure is reported only through this callback. On failure, each "|"
                ' in the message becomes a line break, so each part appears on its own line.
                AddHandler uploader.DownloadFileCompleted, Sub(success, message)
                                                               Me.Cursor = Cursors.Default
                                                               If Not success Then
                                                                   MessageBox.Show(getMessage("ไม่สามารถดาวน์โหลดไฟล์ vbCrLf{0}vbCrLf ได้", message.Replace("|", vbCrLf)), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                               Else
                                                                   MessageBox.Show(getMessage("ดาวน์โหลดไฟล์เสร็จสิ้น"), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                               End If
                                                           End Sub
                uploader.StartDownload(targetList.ToArray)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' A right-click opens the context menu for the row. A left click while the grid is editable
    ''' closes the pending cell edit.
    ''' </summary>
    Private Sub dgvResource_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvResource.CellMouseUp

        Try

            Dim tmodes As String = ""

            If e.Button = Windows.Forms.MouseButtons.Right Then

                dgvResource.ClearSelection()
                ' Moving CurrentCell to the first cell of the clicked row makes the menu act on
                ' that row and not on the row selected before.
                dgvResource.CurrentCell = dgvResource.Rows(e.RowIndex).Cells(0)

                ' Each flag is "1" when the row has that kind of duplicate. Any other value hides
                ' the matching menu item.
                Dim fileduplicate As String = dgvResource.Rows(e.RowIndex).Cells(ColFileDupFlag.Name).Value.ToString
                Dim acqduplicate As String = dgvResource.Rows(e.RowIndex).Cells(ColACQDupFlag.Name).Value.ToString
                Dim dbduplicate As String = dgvResource.Rows(e.RowIndex).Cells(ColDBDupFlag.Name).Value.ToString

                If fileduplicate = "1" Then
                    SeeFileTSM.Visible = True
                Else
                    SeeFileTSM.Visible = False
                End If

                If acqduplicate = "1" Then
                    SeeRecTSM.Visible = True
                Else
                    SeeRecTSM.Visible = False
                End If

                If dbduplicate = "1" Then
                    SeeDBTSM.Visible = True
                Else
                    SeeDBTSM.Visible = False
                End If
                ' See-all is offered only when all three flags are "1".
                If acqduplicate = "1" And dbduplicate = "1" And fileduplicate = "1" Then
                    SeeALLTSM.Visible = True
                Else
                    SeeALLTSM.Visible = False
                End If
                dgvResource.Rows(e.RowIndex).Selected = True
                CMS.Show(dgvResource, e.Location)

                ' Right click
                CMS.Show(System.Windows.Forms.Cursor.Position)

            ElseIf dgvResource.ReadOnly = False Then

                ' dbmodes encodes the clicked cell in the same way as Editmodes, so the two can be
                ' compared as strings. Clicking the cell that is being edited gives equal codes
                ' and leaves the edit open.
                Dim dbmodes As String
                If e.RowIndex.ToString.Length = 1 Then
                    dbmodes = String.Format("0{0}{1:00}", e.RowIndex, e.ColumnIndex)
                Else
                    dbmodes = String.Format("{0}{1:00}", e.RowIndex, e.ColumnIndex)
                End If

                If e.RowIndex = -1 Then
                Else

                    ' This is the generated ACQCODE of the row being edited. It is read before the
                    ' edit closes and is used to find the matching dtRecord row.
                    tmodes = dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2)).Cells(ACQCODE.Name).Value.ToString

                    If Editmodes.Length = 0 Then
                    Else

                        If Editmodes = dbmodes Then

                        Else
                            ' Reformatting failures are swallowed, so a non-numeric price or an
                            ' unreadable date stays as typed and the row is still copied.
                            Try
                                'Format ราคาก่อนจบการ Edit
                                'ราคาปก
                                If ColCoverPrice.Index.Equals(CInt(Mid(Editmodes, Editmodes.Length - 1, 2))) Then
                                    ' CDec and then "#,##0.00": a typed 1500 becomes "1,500.00".
                                    dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2)).Cells(ColCoverPrice.Name).Value = Format(CDec(dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2)).Cells(ColCoverPrice.Name).Value.ToString), "#,##0.00")
                                End If

                                'ราคาหลังหักส่วนลด
                                If ColNetPrice.Index.Equals(CInt(Mid(Editmodes, Editmodes.Length - 1, 2))) Then
                                    dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2)).Cells(ColNetPrice.Name).Value = Format(CDec(dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2)).Cells(ColNetPrice.Name).Value.ToString), "#,##0.00")
                                End If

                                'วันที่ หมดอายุ
                                If ColExpireDate.Index.Equals(CInt(Mid(Editmodes, Editmodes.Length - 1, 2))) Then
                                    ' ConDate reverses the ReDate conversion applied when the edit
                                    ' began.
                                    dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2)).Cells(ColExpireDate.Name).Value = acqRecord.ConDate(dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2)).Cells(ColExpireDate.Name).Value.ToString, "Month", Lang, "ddmmyyyy")
                                End If
                            Catch ex As Exception

                            End Try

                            ' EndEdit commits the typed value before the cells are read back. The
                            ' grid then becomes read-only and the toolbar is enabled again.
                            dgvResource.EndEdit()
                            dgvResource.ReadOnly = True
                            ToolStrip1.Enabled = True
                            dgvResource.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Black


                            ' ACQ codes are unique, so the filter matches at most one row. If no
                            ' row matches, rowRecord is Nothing, the assignments below throw, and
                            ' the Catch reopens the edit.
                            Dim rowRecord As DataRow = dtRecord.Select(String.Format("ACQCODE = '{0}'", tmodes)).FirstOrDefault

                            With dgvResource.Rows(Mid(Editmodes, 1, Editmodes.Length - 2))

                                ' ckdbnull stores DBNull for a Nothing cell and the cell's text
                                ' otherwise.
                                rowRecord("TITLE") = ckdbnull(.Cells(ColTitle.Name).Value)
                                rowRecord("AUTHOR") = ckdbnull(.Cells(ColAuthor.Name).Value)
                                rowRecord("ISN") = ckdbnull(.Cells(ColISN.Name).Value)
                                rowRecord("YEAR") = ckdbnull(.Cells(ColYear.Name).Value)
                                rowRecord("EDITION") = ckdbnull(.Cells(ColEdition.Name).Value)
                                rowRecord("UNIT") = ckdbnull(.Cells(ColUnit.Name).Value)

                                ' ckdbnull turns a DBNull cell into "" because DBNull.ToString is
                                ' empty. Only a Nothing cell takes the Else branch.
                                If Not ckdbnull(.Cells(ColExpireDate.Name).Value) Is DBNull.Value Then
                                    rowRecord("EXPIREDATE") = acqRecord.ReDate(.Cells(ColExpireDate.Name).Value.ToString, "Month", Lang, "ddmmyyyy")
                                Else
                                    rowRecord("EXPIREDATE") = ckdbnull(.Cells(ColExpireDate.Name).Value)
                                End If

                                rowRecord("REASON") = ckdbnull(.Cells(ColReason.Name).Value)

                                ' Both price columns receive the formatted text, for example
                                ' "1,500.00", and not a number.
                                rowRecord("PRICE") = ckdbnull(.Cells(ColCoverPrice.Name).Value)

                                rowRecord("NET PRICE") = ckdbnull(.Cells(ColNetPrice.Name).Value)

                                rowRecord("QUANTITY") = ckdbnull(.Cells(ColQuantity.Name).Value)

                                rowRecord("NOTE") = ckdbnull(.Cells(ColNote.Name).Value)

                                rowRecord("VENDOR") = ckdbnull(.Cells(ColVendor.Name).Value)

                            End With

                            ' ProcessData runs only after dtRecord holds the edited row, so it
                            ' sees the new values.
                            ProcessData(1)

                            ' Clearing Editmodes ends the cycle. The next double-click records a
                            ' new cell.
                            Editmodes = ""
                            dbmodes = ""
                            lbNote.Text = "ดับเบิ้ลคลิกเพื่อแก้ไข"

                        End If
                    End If

                End If

            End If

        Catch ex As Exception
            ' Only a failure after the grid was made read-only reopens the edit and shows the
            ' error, so the user can correct the value. Earlier failures leave the grid unchanged
            ' and show nothing.
            If dgvResource.ReadOnly AndAlso Editmodes <> "" Then
                dgvResource.ReadOnly = False
                ToolStrip1.Enabled = False
                MessageBox.Show(ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Converts a grid value for a DataRow. Nothing becomes DBNull.Value and anything else becomes
    ''' its text, so a DBNull cell becomes "".
    ''' </summary>
    Private Function ckdbnull(ByVal value As Object) As Object

        If value IsNot Nothing Then
            Return value.ToString
        End If
        Return DBNull.Value
    End Function

    ''' <summary>
    ''' Converts a grid value to text, with Nothing giving "".
    ''' </summary>
    Private Function ckDGVnull(ByVal value As Object) As String

        If value IsNot Nothing Then
            Return value.ToString
        End If
        Return ""

    End Function

#End Region


#Region "Function"

    ''' <summary>
    ''' Returns True only when the user picks a file and a sheet and Col_dtRecord succeeds.
    ''' Cancelling either dialog, or any caught error, returns False.
    ''' </summary>
    Private Function ImportFileData() As Boolean

        Dim result As Boolean = False

        Dim dte As DlgSelectType = New DlgSelectType

        Using dialog As New OpenFileDialog

            dialog.Filter = "Excel 97-2003 Workbook|*.xls|Excel Workbook|*.xlsx"

            If ((dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK)) Then

                Me.Cursor = Cursors.WaitCursor

                Try

                    ' An IOException here is treated as the file being open in another program,
                    ' and the message tells the user to close it.
                    Using stream = File.Open(dialog.FileName, FileMode.Open, FileAccess.Read)

                        ' ExcelReaderFactory detects from the stream whether the workbook is in
                        ' xls or xlsx format.
                        Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)

                            ' DataSet - Create column names from first row
                            Dim dsResult As DataSet = reader.AsDataSet(New ExcelDataSetConfiguration() With {.ConfigureDataTable = Function(tableReader) New ExcelDataTableConfiguration() With {.UseHeaderRow = True}})

                            ' dtRecord is one of these tables, so the columns added later change
                            ' the table held in tables as well.
                            tables = dsResult.Tables

                            Dim sheetTable As DataTable = New DataTable
                            sheetTable.Columns.Add("NameTable")

                            For Each Table As DataTable In tables
                                sheetTable.Rows.Add(Table.TableName)
                            Next

                            ' The sheet names are passed as a one-column table to DlgSelectType in
                            ' SetSheet mode. The name the user picks is used to index tables.
                            dte.dbType = sheetTable
                            dte.SelectTypeID = _SelectTypeID
                            dte.TypeButton = "SetSheet"

                            If dte.ShowDialog = DialogResult.OK Then
                                _SeleceSheet = dte.SeleteTypeButton
                                dtRecord = tables(_SeleceSheet)
                                'Ckdata
                                result = Col_dtRecord(dtRecord)
                            End If
                        End Using
                    End Using

                Catch ex As IOException

                    MessageBox.Show("ไฟล์ " + "'" + dialog.FileName + "'" + " เปิดอยู่" + Environment.NewLine + "กรุณาปิดไฟล์ก่อนทำรายการใหม่", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Catch ex As ArgumentException

                    ' The text between the first pair of single quotes is taken as the missing
                    ' column. For "Column 'TITLE' does not belong to table Sheet1.", index 1 is
                    ' "TITLE".
                    Dim txtmodes = ex.Message.Split("'")

                    MessageBox.Show(String.Format("{0} {1} {2} {3}", "ไม่เจอคอลัมน์", txtmodes(1), "จาก", _SeleceSheet) + Environment.NewLine + "กรุณาตรวจสอบคอลัมน์ ก่อนทำรายการใหม่", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Catch ex As Exception

                    ' Any other error is shown with the code 06.formID.Fu_ImportFile.1 followed by
                    ' the full exception.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, FunctionFormID.Fu_ImportFile, 1) + vbNewLine + ex.ToString, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            End If
        End Using

        ' The cursor is reset and the sheet dialog disposed on every path, including a cancel.
        Me.Cursor = Cursors.Default

        dte.Dispose()
        Return result

    End Function

    ''' <summary>
    ''' Prepares the chosen sheet for display. It adds the working columns, cleans symbols, maps and
    ''' numbers the rows, then shows the table and keys it by ACQCODE.
    ''' </summary>
    Private Function Col_dtRecord(ByRef dtRecord As DataTable) As Boolean

        Try

            With dtRecord

                ' These columns hold the check flags, the ID and name pairs and the generated
                ' code. If the sheet already has a column with one of these names, Add throws and
                ' the Catch returns False.
                .Columns.Add("NecFlag", GetType(String))
                .Columns.Add("FileDupFlag", GetType(String))
                .Columns.Add("DBDupFlag", GetType(String))
                .Columns.Add("ACQDupFlag", GetType(String))

                .Columns.Add("LANGCODE", GetType(String))
                .Columns.Add("LANGUAGE", GetType(String))
                .Columns.Add("LocationID", GetType(String))
                .Columns.Add("Location", GetType(String))
                .Columns.Add("BudgetID", GetType(String))
                .Columns.Add("Budget", GetType(String))

                .Columns.Add("UnitID", GetType(String))
                .Columns.Add("UnitNAME", GetType(String))

                .Columns.Add("ACQCODE", GetType(String))

                .Columns.Add("DUPDATA", GetType(String))
                .Columns.Add("MarkColWarning", GetType(String))
                .Columns.Add("VENDORID", GetType(String))
            End With

            ' replecesymbol runs on the table before checkColumnFileImport reads any row.
            replecesymbol(dtRecord)

            If checkColumnFileImport(dtRecord) Then

                Display(dtRecord)

                ' ACQCODE becomes the key only after checkColumnFileImport has given every row a
                ' distinct code. The ACQCODE lookups in CellMouseUp depend on that uniqueness.
                Dim PrimaryKeyColumns(1) As DataColumn
                PrimaryKeyColumns(0) = dtRecord.Columns("ACQCODE")
                dtRecord.PrimaryKey = PrimaryKeyColumns

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Numbers each row and reads every expected column by name. A missing column raises
    ''' ArgumentException, which is reported here with the column's name. Other errors, such as a
    ''' non-numeric quantity, pass up to Col_dtRecord.
    ''' </summary>
    Private Function checkColumnFileImport(ByVal dtRecord As DataTable) As Boolean

        Dim i As Integer = 0
        Dim acqcode As String = ""
        Dim ckeckRowRecord As Boolean = False
        Dim nacq As String = ""
        Dim racq As String = ""
        Dim noteacq As String = ""

        Dim Exp_necflag As String = ""
        Dim Exp_filedupflag As String = ""
        Dim Exp_dbdupflag As String = ""
        Dim Exp_duprecord As String = ""
        Dim Exp_MarkColWarning As String = ""

        Dim RowRecord As Integer = 0

        Try
            'Mapping
            For Each r As DataRow In dtRecord.Rows

                ' ACQCODEID is not reset here. Starting from 0, a three-row sheet gives ACQ1 to
                ' ACQ3, and a later import in the same dialog continues at ACQ4.
                ACQCODEID = ACQCODEID + 1
                ' Every row is written into the same _DataTosql object, so after the loop it holds
                ' the last row's values.
                With _DataTosql
                    .CHECK = ckeckRowRecord
                    .TITLE = r("TITLE").ToString
                    .AUTHOR = r("AUTHOR").ToString
                    .ISN = r("ISN").ToString
                    .UNIT = r("UNIT").ToString

                    r("ACQCODE") = String.Format("ACQ{0}", ACQCODEID)
                    acqcode = r("ACQCODE").ToString

                    .LANGCODE = r("LANGCODE").ToString
                    .LANGCODENAME = r("LANGUAGE").ToString
                    .NOTE = r("NOTE").ToString

                    .YEAR = r("Year").ToString
                    .EDITION = r("Edition").ToString
                    .LOCATIONID = r("LocationID").ToString
                    .LOCATIONNAME = r("Location").ToString
                    .REASON = r("Reason").ToString
                    .VDID = r("VENDORID").ToString
                    .VDIDNAME = r("VENDOR").ToString

                    Exp_necflag = r("NecFlag").ToString
                    Exp_filedupflag = r("FileDupFlag").ToString
                    Exp_dbdupflag = r("DBDupFlag").ToString
                    Exp_duprecord = r("ACQDupFlag").ToString
                    Exp_MarkColWarning = r("MarkColWarning").ToString

                    .EXPIREDATE = r("EXPIREDATE").ToString

                    ' An empty quantity gives 0 and "0". Otherwise CInt is used and the display
                    ' text uses "#,##0", so 1200 becomes "1,200".
                    If r("QUANTITY").ToString.Length <> 0 Then
                        .QUANTITY = CInt(r("QUANTITY").ToString)
                        .DQUANTITY = Format(r("QUANTITY"), "#,##0")
                    Else
                        .QUANTITY = 0
                        .DQUANTITY = CStr(0)
                    End If

                    ' COPY follows the same rule as QUANTITY, and a blank cell counts as 0.
                    If r("COPY").ToString.Length <> 0 Then
                        .Copy = CInt(r("COPY").ToString)
                        .DCOPY = Format(r("COPY"), "#,##0")
                    Else
                        .Copy = 0
                        .DCOPY = CStr(0)
                    End If

                    ' Prices are kept as "#,##0.00" text, so 89.5 becomes "89.50". A blank price
                    ' gives 0.
                    If r("PRICE").ToString.Length <> 0 Then
                        .COVERPRICE = Format(r("PRICE"), "#,##0.00")
                        .DCOVERPRICE = Format(r("PRICE"), "#,##0.00")
                    Else
                        .COVERPRICE = 0
                        .DCOVERPRICE = CStr(0)
                    End If

                    If r("NET PRICE").ToString.Length <> 0 Then
                        .NETPRICE = Format(r("NET PRICE"), "#,##0.00")
                        .DNETPRICE = Format(r("NET PRICE"), "#,##0.00")
                    Else
                        .NETPRICE = 0
                        .DNETPRICE = CStr(0)
                    End If

                    .BUDGETID = r("BudgetID").ToString
                    .BUDGETNAME = r("Budget").ToString

                    .UNITID = r("UnitID").ToString
                    .UNITIDNAME = r("UnitNAME").ToString

                End With

            Next

            Return True

        Catch ex As ArgumentException

            ' Uses the same single-quote split as ImportFileData to pull the missing column's name
            ' out of the message.
            Dim txtmodes = ex.Message.Split("'")
            MessageBox.Show(String.Format("{0} {1} {2} {3}", "ไม่เจอคอลัมน์", txtmodes(1), "จาก", _SeleceSheet) + Environment.NewLine + "กรุณาคอลัมน์ก่อนทำรายการใหม่", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

    End Function


#End Region

End Class
