' Loads an Excel workbook, lets the user pick one sheet, and runs background checks over the
' loaded records. ImportFile reads every sheet with ExcelDataReader, uses the first row of each
' sheet as column names, and passes the chosen sheet name to LoaddataforSheet.
' checkColumnFileExport copies each row into _DataTosql and also serves as a test that every
' expected column exists. ProcessWorker resets the shared counters, starts bgWorker and shows a
' modal progress dialog sized by ModeProcess; stopProgress cancels when that dialog ends with
' Cancel. NeccessaryProcess and PsImport_NecDupIm walk dtRecord, number each row ACQn from
' ACQCODEID, and set NecFlag, CountPass and CountBlock from the slash-delimited _Neccessary list;
' the second also sets the file, database and acquisition duplicate flags.
Imports System.IO
Imports ExcelDataReader
Imports System.ComponentModel
Imports System.Threading

Partial Public Class DlgImportFile
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Returns True when every row of dbtDup could be read by column name, and False after warning
    ''' the user about the first missing column. An empty table returns True without touching any
    ''' column. Only ArgumentException is handled here; any other exception goes to the caller.
    ''' </summary>
    Private Function checkColumnFileExport(ByVal dbtDup As DataTable) As Boolean
        Dim Row As Integer = 0

        Dim ACQCode As String = ""
        Dim Chk As Boolean = False
        Dim Title As String = ""
        Dim Author As String = ""
        Dim Isn As String = ""
        Dim Unit As String = ""
        Dim ACQCODEs As String = ""
        Dim langCode As String = ""
        Dim langCodeName As String = ""
        Dim note As String = ""
        Dim year As String = ""
        Dim edition As String = ""
        Dim LocationID As String = ""
        Dim LocationName As String = ""
        Dim Reason As String = ""
        Dim VDID As String = ""
        Dim VDIDName As String = ""
        Dim NFlag As String = ""
        Dim DupFile As String = ""
        Dim DupDB As String = ""
        Dim DupACQ As String = ""
        Dim MarkWarning As String = ""
        Dim Pass As Integer = 0

        Try
            For Each row1 As DataRow In dbtDup.Rows

                ' Each row overwrites the same _DataTosql fields, so after the loop they hold the
                ' values of the last row.
                With _DataTosql
                    ' Chk is never changed, so CHECK is always written as False.
                    .CHECK = Chk
                    .TITLE = row1("TITLE").ToString
                    .AUTHOR = row1("AUTHOR").ToString
                    .ISN = row1("ISN").ToString
                    .UNIT = row1("UNIT").ToString
                    ACQCODEs = row1("ACQCODE").ToString
                    .LANGCODE = row1("LANGCODE").ToString
                    .LANGCODENAME = row1("LANGUAGE").ToString
                    .NOTE = row1("NOTE").ToString
                    .YEAR = row1("Year").ToString
                    .EDITION = row1("Edition").ToString
                    .LOCATIONID = row1("LocationID").ToString
                    .LOCATIONNAME = row1("Location").ToString
                    .REASON = row1("Reason").ToString
                    .VDID = row1("VENDORID").ToString
                    .VDIDNAME = row1("VENDOR").ToString
                    ' The flag columns are read into locals only, so a missing flag column still
                    ' raises the column error even though nothing is stored.
                    NFlag = row1("NecFlag").ToString()
                    DupFile = row1("FileDupFlag").ToString()
                    DupDB = row1("DBDupFlag").ToString()
                    DupACQ = row1("ACQDupFlag").ToString()
                    MarkWarning = row1("MarkColWarning").ToString()

                    .EXPIREDATE = row1("EXPIREDATE").ToString
                    ' An empty cell becomes 0 for the number and "0" for the display text;
                    ' otherwise the text is converted with CInt and formatted with thousands
                    ' separators, e.g. 1500 gives QUANTITY 1500 and DQUANTITY "1,500".
                    If row1("QUANTITY").ToString.Length <> 0 Then

                        .QUANTITY = CInt(row1("QUANTITY").ToString)
                        .DQUANTITY = Format(row1("QUANTITY"), "#,##0")
                    Else
                        .QUANTITY = 0
                        .DQUANTITY = "0"
                    End If

                    If row1("COPY").ToString.Length <> 0 Then

                        .Copy = CInt(row1("COPY").ToString)
                        .DCOPY = Format(row1("COPY"), "#,##0")
                    Else
                        .Copy = 0
                        .DCOPY = "0"
                    End If

                    If row1("PRICE").ToString.Length <> 0 Then

                        ' The decimal is parsed back from the two-place formatted text, so it
                        ' carries the same rounding as the display value, e.g. 1234.5 gives
                        ' DCOVERPRICE "1,234.50" and COVERPRICE 1234.50.
                        .COVERPRICE = CDec(Format(row1("PRICE"), "#,##0.00"))
                        .DCOVERPRICE = Format(row1("PRICE"), "#,##0.00")
                    Else
                        .COVERPRICE = 0D
                        .DCOVERPRICE = "0"
                    End If

                    If row1("NET PRICE").ToString.Length <> 0 Then

                        .NETPRICE = CDec(Format(row1("NET PRICE"), "#,##0.00"))
                        .DNETPRICE = Format(row1("NET PRICE"), "#,##0.00")
                    Else
                        .NETPRICE = 0D
                        .DNETPRICE = "0"
                    End If

                    .BUDGETID = row1("BudgetID").ToString
                    .BUDGETNAME = row1("Budget").ToString
                    .UNITID = row1("UnitID").ToString
                    .UNITIDNAME = row1("UnitNAME").ToString

                End With
            Next
            Return True

        Catch ex As ArgumentException
            ' A missing column makes the DataRow indexer throw an ArgumentException whose message
            ' puts the column name between apostrophes, so the second piece of the split is that
            ' name. The warning names that column and _SeleceSheet.
            Dim xs As String() = ex.Message.Split(CChar("'"))
            MessageBox.Show(String.Format("{0} {1} {2} {3}", "ไม่เจอคอลัมน์", xs(1), "จาก", _SeleceSheet) & Environment.NewLine & "กรุณาคอลัมน์ก่อนทำรายการใหม่", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Toggles the checkbox in column 0 for a clicked data row, then recomputes whether the
    ''' select-all box should be ticked.
    ''' </summary>
    Private Sub dgvResource_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvResource.CellContentClick
        ' A header click gives RowIndex -1 and is ignored for the toggle, but the select-all state
        ' is still recomputed below.
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 0 Then
                Dim flag As Boolean = Convert.ToBoolean(dgvResource.Rows(e.RowIndex).Cells(0).Value)
                If flag = True Then
                    dgvResource.Rows(e.RowIndex).Cells(0).Value = False
                Else
                    dgvResource.Rows(e.RowIndex).Cells(0).Value = True
                End If

            End If
        End If

        ' SetSeleteAll For DataGridView
        Dim flagall As Boolean = True
        For Each row As DataGridViewRow In dgvResource.Rows
            ' EditedFormattedValue is used so that a cell still in edit mode counts with its
            ' current, uncommitted state.
            If Convert.ToBoolean(row.Cells("ColCheckBox").EditedFormattedValue) = False Then
                flagall = False
                Exit For
            End If
        Next
        ' With no rows the loop never clears flagall, so cbAll ends up checked.
        cbAll.Checked = flagall
    End Sub

    ''' <summary>
    ''' Returns "Seccess" when a sheet was chosen, "Load Failed" when none was, and "Error" on I/O
    ''' or other failures. res stays "" when the file dialog is cancelled or a column is missing.
    ''' </summary>
    Private Function ImportFile() As String
        Dim res As String = ""
        Dim DlgTypeItem As DlgSelectType = New DlgSelectType
        ' Only .xls and .xlsx files are offered; ExcelReaderFactory detects which of the two
        ' formats it is reading.
        Using OpenFileDialog As New OpenFileDialog With {.Filter = "Excel 97-2003 Workbook|*.xls|Excel Workbook|*.xlsx"}
            If (OpenFileDialog.ShowDialog() = DialogResult.OK) Then
                Cursor = Cursors.WaitCursor
                Try
                    ' File.Open with only a mode and an access level asks for exclusive sharing,
                    ' so a workbook that another program holds open throws the IOException handled
                    ' below.
                    Using stream = File.Open(OpenFileDialog.FileName, FileMode.Open, FileAccess.Read)
                        Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)

                            ' UseHeaderRow makes the first row of each sheet the column names,
                            ' which the by-name lookups elsewhere in the class depend on.
                            Dim dataSet As DataSet = reader.AsDataSet(New ExcelDataSetConfiguration() With {
                                .ConfigureDataTable = Function(r) New ExcelDataTableConfiguration() With {.UseHeaderRow = True}
                            })
                            ' The whole workbook is kept in tables; the sheet-name table built
                            ' next only feeds the selection dialog.
                            tables = dataSet.Tables
                            Dim dbtable As New DataTable
                            dbtable.Columns.Add("NameTable")
                            For Each val As DataTable In tables
                                dbtable.Rows.Add(val.TableName)
                            Next
                            DlgTypeItem.dbType = dbtable 'TableName 
                            DlgTypeItem.SelectTypeID = _SelectTypeID
                            ' "SetSheet" mode makes the dialog list sheet names from dbType; its
                            ' choice is read back from SeleteTypeButton once the modal dialog
                            ' closes.
                            DlgTypeItem.TypeButton = "SetSheet"
                            DlgTypeItem.ShowDialog()

                            _SeleceSheet = DlgTypeItem.SeleteTypeButton
                            ' This runs while the reader and stream are still open, after the
                            ' whole workbook is already in the DataSet.
                            LoaddataforSheet(_SeleceSheet)
                        End Using
                    End Using

                    ' A null sheet name means the user closed the sheet dialog without choosing
                    ' one.
                    If (_SeleceSheet Is Nothing) Then
                        res = "Load Failed"
                    Else
                        res = "Seccess"
                    End If

                Catch ex As IOException
                    res = "Error"
                    MessageBox.Show(("ไฟล์ " + ("'" & OpenFileDialog.FileName & "'") + " เปิดอยู่") & Environment.NewLine & "กรุณาปิดไฟล์ก่อนทำรายการใหม่", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As ArgumentException
                    ' Same column-name extraction as in checkColumnFileExport; res is not set in
                    ' this branch.
                    Dim xs As String() = ex.Message.Split(CChar("'"))
                    MessageBox.Show(String.Format("{0} {1} {2} {3}", "ไม่เจอคอลัมน์", xs(1), "จาก", _SeleceSheet) & Environment.NewLine & "กรุณาตรวจสอบคอลัมน์ ก่อนทำรายการใหม่", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Catch ex As Exception
                    res = "Error"
                    ' The heading is built from the fixed prefix 06, formID, the function ID and
                    ' 1, followed by the full exception text.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, FunctionFormID.Fu_ImportFile, 1) & vbCrLf & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If

        End Using
        ' The cursor is reset after the dialog is disposed; every exception is caught above, so
        ' this line is always reached.
        Cursor = Cursors.Default
        Return res
    End Function

#Region "Process"
    ''' <summary>
    ''' Prepares counters and the worker, then blocks in the modal progress dialog until it closes.
    ''' ACQCODEID restarts at 0 here, so numbering in the handlers below starts at ACQ1.
    ''' </summary>
    Private Sub ProcessWorker()
        _RowCount = 0
        ACQCODEID = 0

        CountPass = 0
        CountBlock = 0

        ' Progress reporting and cancellation are both enabled because the handlers call
        ' ReportProgress and check CancellationPending.
        bgWorker = New BackgroundWorker With {
                    .WorkerReportsProgress = True,
                    .WorkerSupportsCancellation = True
                }

        ' The worker starts before the progress dialog is created, so it can already be running
        ' while the code below sets up the dialog.
        bgWorker.RunWorkerAsync()
        ProgressDlg = New DlgProcessAnalysis
        ' The Stop button and the dialog closing both go to stopProgress, which acts only on a
        ' Cancel result.
        AddHandler ProgressDlg.btnStop.Click, AddressOf stopProgress 'สำหรับหยุทการทำงาาน
        AddHandler ProgressDlg.FormClosed, AddressOf stopProgress 'สำหรับหยุทการทำงาาน

        Select Case ModeProcess
            Case "SetLang"
                ProgressDlg.progressStatus.Maximum = RowAll
            Case "SetLocation"
                ProgressDlg.progressStatus.Maximum = RowAll
            Case "SetBudget"
                ProgressDlg.progressStatus.Maximum = RowAll
            Case "ImportToDB"
                ' The database import cannot be stopped from the dialog. Its progress range is the
                ' number of ticked rows, e.g. 3 ticked out of 10 gives a maximum of 3.
                ProgressDlg.btnStop.Enabled = False
                _RowAll = 0
                For Each row As DataGridViewRow In dgvResource.Rows
                    If row.Cells("ColCheckBox").Value.ToString = "True" Then
                        _RowAll += 1
                    End If
                Next
                ProgressDlg.progressStatus.Maximum = RowAll

            ' Rechecking required fields uses a single-step range.
            Case "RecheckNec"
                ProgressDlg.progressStatus.Maximum = 1

            ' Any other mode counts as an import pass, so PsImport is set before the dialog opens.
            Case Else
                PsImport = True
                ProgressDlg.progressStatus.Maximum = RowAll
        End Select
        ' ShowDialog blocks this method until the dialog closes, whether the worker finished or
        ' was stopped.
        ProgressDlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs for both the Stop click and the dialog's FormClosed event. It sets iStop, asks
    ''' BgWorkerRecord to cancel and closes the dialog, but only when the dialog ended with Cancel.
    ''' </summary>
    Private Sub stopProgress(ByVal sender As Object, ByVal e As EventArgs)
        If ProgressDlg.DialogResult = Windows.Forms.DialogResult.Cancel Then
            iStop = True
            BgWorkerRecord.CancelAsync()
            ProgressDlg.Close()
        End If

    End Sub

    ''' <summary>
    ''' Worker body that sets the required-field flag for each record and lists the missing required
    ''' columns in MarkColWarning. It reports no progress.
    ''' </summary>
    Private Sub NeccessaryProcess(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        'BackgroundWorker
        Dim BgWorkerRecord As BackgroundWorker = CType(sender, BackgroundWorker)
        ' _Neccessary is a list of field names, each wrapped in slashes, so "/Unit/" does not
        ' match inside "/UnitID/". For example "/Title/ISN/" contains both "/Title/" and "/ISN/".
        Dim Fmust As String = _Neccessary
        Dim Colmust As New ArrayList
        Dim colrack As String = ""
        Dim nflage As String = ""
        Dim CoQ As String = "Col"
        For Each row As DataRow In dtRecord.Rows '__________Read_Row
            ' ACQCODEID is a shared field, so codes continue from its current value.
            ACQCODEID = ACQCODEID + 1

            ' The per-row state is cleared so that each row's missing-column list starts empty.
            Colmust.Clear()
            colrack = ""
            nflage = ""

            'If Neccessary Have  
            If InStr(Fmust, "/Title/") > 0 Then
                ' Each required field appends "1" when its cell has text and "0" when it is empty,
                ' and records the warning column name for empty ones.
                If row("TITLE").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Title", CoQ))
                End If
            End If


            If InStr(Fmust, "/Author/") > 0 Then
                If row("AUTHOR").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Author", CoQ))
                End If
            End If

            If InStr(Fmust, "/ISN/") > 0 Then
                If row("ISN").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}ISN", CoQ))
                End If
            End If

            If InStr(Fmust, "/Quantity/") > 0 Then
                If row("QUANTITY").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Quantity", CoQ))

                End If
            End If

            If InStr(Fmust, "/CoverPrice/") > 0 Then
                If row("PRICE").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}CoverPrice", CoQ))
                End If
            End If

            If InStr(Fmust, "/NetPrice/") > 0 Then
                If row("NET PRICE").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}NetPrice", CoQ))
                End If
            End If

            If InStr(Fmust, "/Budget/") > 0 Then
                ' The Budget rule tests the BudgetID column, not the budget name.
                If row("BudgetID").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Budget", CoQ))
                End If
            End If

            If InStr(Fmust, "/UnitID/") > 0 Then
                If row("UnitID").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    ' The warning names are written as they stand, e.g. the UnitID rule marks
                    ' ColUnitNAME and the Langcode rule marks ColLanguage.
                    Colmust.Add(String.Format("{0}UnitNAME", CoQ))

                End If
            End If

            If InStr(Fmust, "/Unit/") > 0 Then
                If row("UNIT").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Unit", CoQ))
                End If
            End If


            If InStr(Fmust, "/Langcode/") > 0 Then
                If row("LANGCODE").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Language", CoQ))
                End If
            End If


            If InStr(Fmust, "/Expiredate/") > 0 Then
                If row("EXPIREDATE").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}ExpireDate", CoQ))
                End If
            End If

            If InStr(Fmust, "/Note/") > 0 Then
                If row("NOTE").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Note", CoQ))
                End If
            End If

            If InStr(Fmust, "/Year/") > 0 Then
                If row("Year").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Year", CoQ))
                End If
            End If

            If InStr(Fmust, "/Edition/") > 0 Then
                If row("Edition").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Edition", CoQ))
                End If
            End If


            If InStr(Fmust, "/Location/") > 0 Then
                If row("Location").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Location", CoQ))

                End If
            End If

            If InStr(Fmust, "/Reason/") > 0 Then
                If row("Reason").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Reason", CoQ))
                End If
            End If


            If InStr(Fmust, "/Vendor/") > 0 Then
                If row("Vendor").ToString().Length <> 0 Then
                    nflage += "1"
                Else
                    nflage += "0"
                    Colmust.Add(String.Format("{0}Vandor", CoQ))
                End If
            End If

            ' Every row gets a code, including rows that fail the checks; the code is later used
            ' as the key when duplicates are looked up.
            row("ACQCODE") = String.Format("ACQ{0}", ACQCODEID)

            ' A single "0" fails the row. With an empty _Neccessary, nflage stays empty and every
            ' row passes. Example: Title "A" with an empty ISN gives "10", so NecFlag is "0" and
            ' CountBlock goes up by one.
            If InStr(nflage, "0") > 0 Then
                row("NecFlag") = "0"
                CountBlock = CountBlock + 1
            Else
                row("NecFlag") = "1"
                CountPass = CountPass + 1
            End If

            For Each s As String In Colmust
                colrack += s.ToString & ","
            Next
            ' The last character is dropped to remove the trailing comma, e.g. "ColTitle,ColISN,"
            ' becomes "ColTitle,ColISN".
            If colrack.Length <> 0 Then
                colrack = Mid(colrack, 1, Len(colrack) - 1)
            End If

            row("MarkColWarning") = colrack

            ' Cancellation is checked only after a row is fully flagged. Exit Sub skips the pause
            ' below, and later rows keep their old codes and flags.
            If BgWorkerRecord.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
        Next
        Thread.Sleep(300)

    End Sub

    ''' <summary>
    ''' Worker body for the import pass. It applies the same required-field test, also checks
    ''' /Copy/, records no warning columns, then sets FileDupFlag, DBDupFlag and ACQDupFlag for each
    ''' row and reports progress.
    ''' </summary>
    Private Sub PsImport_NecDupIm(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim BgWorkerRecord As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim Fmust As String = _Neccessary
        Dim Fdup As String = _Duplicate
        ' Maps each duplicate key already seen in this file to the ACQCODE of its first row.
        Dim carea As Hashtable = New Hashtable
        Dim strTitle As String = ""
        Dim strAuthor As String = ""
        Dim strIsbn As String = ""
        Dim Countline As Integer = 0
        Dim rowdb As String = ""
        'ACQ dup

        For Each row As DataRow In dtRecord.Rows '__________Read_Row
            ACQCODEID = ACQCODEID + 1
            Dim nflage As String = ""
            'If Neccessary Have  
            If InStr(Fmust, "/Title/") > 0 Then
                If row("TITLE").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If
            If InStr(Fmust, "/Author/") > 0 Then
                If row("AUTHOR").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If
            If InStr(Fmust, "/ISN/") > 0 Then
                If row("ISN").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If
            If InStr(Fmust, "/Quantity/") > 0 Then
                If row("QUANTITY").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If
            If InStr(Fmust, "/CoverPrice/") > 0 Then
                If row("PRICE").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If
            If InStr(Fmust, "/NetPrice/") > 0 Then
                If row("NET PRICE").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If
            If InStr(Fmust, "/Unit/") > 0 Then
                If row("UNIT").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Copy/") > 0 Then
                If row("COPY").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Langcode/") > 0 Then
                If row("LANGCODE").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Expiredate/") > 0 Then
                If row("EXPIREDATE").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Note/") > 0 Then
                If row("NOTE").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Year/") > 0 Then
                If row("Year").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Edition/") > 0 Then
                If row("Edition").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Location/") > 0 Then
                If row("Location").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Reason/") > 0 Then
                If row("Reason").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Budget/") > 0 Then
                If row("BudgetID").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/UnitID/") > 0 Then
                If row("UnitID").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            If InStr(Fmust, "/Vendor/") > 0 Then
                If row("Vendor").ToString().Length <> 0 Then nflage += "1" Else nflage += "0"
            End If

            ' The code is assigned before the duplicate lookups, which read it back from the row.
            row("ACQCODE") = String.Format("ACQ{0}", ACQCODEID)
            If InStr(nflage, "0") > 0 Then
                row("NecFlag") = "0"
                CountBlock = CountBlock + 1
            Else
                row("NecFlag") = "1"
                CountPass = CountPass + 1
            End If

            Countline += 1
            rowdb = ""
            strTitle = ""
            strAuthor = ""
            strIsbn = ""
            Dim Flagdup As Boolean = False
            ' The duplicate key joins the fields listed in _Duplicate in a fixed order: title,
            ' then author, then ISN. Empty cells add nothing.
            If InStr(Fdup, "/Title/") > 0 Then
                If row("TITLE").ToString().Length <> 0 Then
                    ' Apostrophes are doubled, and one pass each turns triple and then double
                    ' spaces into single spaces, e.g. "Tom's  Book" becomes "Tom''s Book".
                    strTitle = Replace(row("TITLE").ToString, "'", "''")
                    strTitle = strTitle.Replace("   ", " ")
                    strTitle = strTitle.Replace("  ", " ")
                    rowdb += strTitle
                End If
            End If

            If InStr(Fdup, "/Author/") > 0 Then
                If row("AUTHOR").ToString().Length <> 0 Then
                    strAuthor = Replace(row("AUTHOR").ToString, "'", "''")
                    rowdb += strAuthor
                End If
            End If

            If InStr(Fdup, "/ISN/") > 0 Then
                If row("ISN").ToString().Length <> 0 Then
                    ' Hyphens are removed, so "978-1-23" and "978123" give the same key.
                    strIsbn = row("ISN").ToString.Replace("-", "")
                    rowdb += strIsbn
                End If
            End If

            ' The key is compared in lower case, e.g. "Tom''s Book978123" becomes "tom''s
            ' book978123". The parts sent to Duplicatecheck keep their original case.
            rowdb = rowdb.ToLower()
            If rowdb <> "" Then 'dub file
                Try
                    ' Hashtable.Add throws on a key it already holds, so the first row with a key
                    ' gets "0" and every later row with the same key gets "1". When the key is
                    ' empty, FileDupFlag is left unchanged.
                    carea.Add(rowdb, row("ACQCODE").ToString)
                    row("FileDupFlag") = "0"
                Catch ex As Exception
                    row("FileDupFlag") = "1"
                    Dim row1 = dtRecord.Select(String.Format("ACQCODE = '{0}'", carea(rowdb))).FirstOrDefault
                End Try
            End If
            ' Any non-empty result from acqRecord.Duplicatecheck marks the row as already in the
            ' database.
            Dim bc As ArrayList = acqRecord.Duplicatecheck(strTitle, strAuthor, strIsbn, Fdup) ' acq dup
            If bc.Count = 0 Then
                row("DBDupFlag") = "0"
            Else
                row("DBDupFlag") = "1"
            End If

            Dim arrAcqDup As New ArrayList
            ' All records are loaded again for every row before the filter is applied.
            Dim dt = acqRecord.LoadAllReCord()
            rowdb = acqRecord.RepleceForFilter(rowdb)
            ' The check matches records of the current SelectTypeID whose DUPDATA contains the key
            ' anywhere, using DataView LIKE with wildcards on both sides.
            Dim filterExpression As String = String.Format("ACQRECTYPEID = {0} AND DUPDATA like '%{1}%' ", SelectTypeID, rowdb)
            Dim dvlist As DataView = New DataView(dt, filterExpression, "", DataViewRowState.CurrentRows)
            ' A single match is enough to set ACQDupFlag to "1".
            If dvlist.Count <> 0 Then
                For Each dv As DataRowView In dvlist
                    arrAcqDup.Add(dv.Row("ACQRECID").ToString)
                Next
                row("ACQDupFlag") = "1"
            Else
                row("ACQDupFlag") = "0"
            End If


            ' _RowCount goes up once per processed row, so progress ends at the row count when the
            ' run is not stopped.
            _RowCount += 1
            BgWorkerRecord.ReportProgress(_RowCount)

            ' Exit For still runs the lines after the loop, so ImportComplete is set to True and
            ' iStop is cleared even after a cancel.
            If BgWorkerRecord.CancellationPending Then
                e.Cancel = True
                Exit For
            End If
        Next

        Thread.Sleep(300)
        ImportComplete = True
        iStop = False
    End Sub
#End Region
End Class
