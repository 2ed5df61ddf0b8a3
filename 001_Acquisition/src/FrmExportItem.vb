' Exports the DataTable passed to the constructor to a file the user picks, either as an Excel
' workbook through Office interop or as comma-separated text. btnOpen_Click picks the format, path
' and TypeFile. btnExport_Click then prepares dt (for Excel, a new workbook with a header row) and
' starts bgWorker. Its DoWork writes the rows, while ProgressChanged and RunWorkerCompleted update
' the form. The fields dt, rowIndex, colIndex and countComplete are shared between the UI thread
' and the worker, so the export must be prepared before RunWorkerAsync. Cancelling stops the Excel
' export between rows and saves the rows written so far to a dated file under the application
' directory.
Imports System.IO
Imports System.ComponentModel
Imports System.Text
Imports System.Drawing
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports BelsaVik.Strings
Imports BelsaVik.Dates

Public Class FrmExportItem
    Dim fi As FileInfo
    ''' <summary>
    ''' One dialog instance is kept for the form's lifetime, so the path chosen in btnOpen_Click is
    ''' still in saveFile.FileName when DoWork reads it.
    ''' </summary>
    Dim saveFile As New SaveFileDialog
    Public Enum ExportType
        book = 0
        serial = 1
        compliment = 2
        web = 3
        vendor = 4
    End Enum


    Dim strFileName As String = ""
    Dim rDT As New DataTable()


    ''' <summary>
    ''' Keeps a reference to the caller's table. Nothing is exported until a path is chosen and
    ''' Export is pressed, so Cancel starts disabled.
    ''' </summary>
    Public Sub New(ByVal sDT As DataTable)
        InitializeComponent()

        rDT = sDT
        btnCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' The Excel instance is started for each Excel export, not when the form is constructed.
    ''' </summary>
    Dim _excel As Microsoft.Office.Interop.Excel.Application
    Dim wBook As Microsoft.Office.Interop.Excel.Workbook
    Dim wSheet As Microsoft.Office.Interop.Excel.Worksheet
    Dim dt As DataTable
    Dim dc As DataColumn
    Dim dr As DataRow
    ''' <summary>
    ''' colIndex and rowIndex are worksheet counters reset by DatatableToExcel. rowIndex counts data
    ''' rows only, so data row n lands on sheet row n + 1, below the header.
    ''' </summary>
    Dim colIndex As Integer = 0
    Dim rowIndex As Integer = 0
    ''' <summary>
    ''' countComplete is the number of rows written so far. The worker thread updates it, and the
    ''' progress, cancel and completion handlers read it.
    ''' </summary>
    Dim countCancel As Integer = 0
    Dim countComplete As Integer = 0
    Dim TypeFile As String = ""
    Dim FileName2 As String = ""
    ''' <summary>
    ''' Date stamp in yyyyMMdd form, fixed when the form is created and used to name the file for a
    ''' cancelled Excel export.
    ''' </summary>
    Dim _CREATEDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    Private _type As ExportType
    ''' <summary>
    ''' Resets the counters. For Excel it starts a new Excel instance with an empty workbook and
    ''' writes the column names across sheet row 1; for text formats it only assigns dt. With any
    ''' other TypeFile, such as the empty value before a path was chosen, dt is left as it was.
    ''' </summary>
    Private Sub DatatableToExcel(ByVal dtTemp As DataTable)
        colIndex = 0
        rowIndex = 0
        countComplete = 0

        Try
            If TypeFile = ".xls" Or TypeFile = ".xlsx" Then

                _excel = New Microsoft.Office.Interop.Excel.Application
                wBook = _excel.Workbooks.Add()
                wSheet = wBook.ActiveSheet()

                dt = dtTemp
                For Each dc In dt.Columns
                    colIndex = colIndex + 1
                    _excel.Cells(1, colIndex) = dc.ColumnName
                Next

            ElseIf TypeFile = ".csv" Or TypeFile = ".txt" Then
                dt = dtTemp
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Try
            ' This must run before RunWorkerAsync because it assigns dt, which DoWork and
            ' ProgressChanged read. It assigns dt only for .xls, .xlsx, .csv and .txt.
            DatatableToExcel(rDT)
            ' Export is disabled so a second RunWorkerAsync cannot be started while the worker is
            ' busy.
            btnExport.Enabled = False
            dgv.Rows.Clear()
            dgv.Rows.Add(getMessage("- กำลังส่งออกข้อมูลไปยัง {0}", txtPath.Text))
            dgv.Rows(0).DefaultCellStyle.ForeColor = Drawing.Color.Blue
            dgv.Rows.Add(getMessage("- โปรดรอสักครู่..."))
            dgv.Rows(1).DefaultCellStyle.ForeColor = Drawing.Color.Blue
            dgv.CurrentRow.Selected = False
            ' DoEvents lets the grid repaint the status lines before the worker starts.
            Application.DoEvents()
            btnCancel.Enabled = True
            bgWorker.RunWorkerAsync()

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Runs from RunWorkerCompleted after a cancelled run. For Excel it saves the partly filled
    ''' workbook, meaning the header plus the rows written before the stop. The file is
    ''' Acquisition\AbortExportACQ plus the date stamp and extension under the application
    ''' directory. It then closes Excel. The .csv branch only rewrites the status grid, and .txt has
    ''' no branch.
    ''' </summary>
    Private Sub Cancel()
        Try
            If TypeFile = ".xls" Or TypeFile = ".xlsx" Then
                FileName2 = My.Application.Info.DirectoryPath & "\Acquisition\AbortExportACQ" + _CREATEDATE + TypeFile


                dgv.Rows.Clear()
                dgv.Rows.Add(getMessage("- คุณได้ยกเลิกการส่งออกข้อมูลส่วนที่เหลือ"))
                dgv.Rows(0).DefaultCellStyle.ForeColor = Drawing.Color.Red
                dgv.Rows.Add(getMessage("- ข้อมูลที่เหลือจากการส่งออกบันทึกไว้ที่ {0}", FileName2))
                dgv.Rows(1).DefaultCellStyle.ForeColor = Drawing.Color.Blue
                dgv.Rows.Add(getMessage("- โปรดรอสักครู่..."))
                dgv.Rows(2).DefaultCellStyle.ForeColor = Drawing.Color.Blue
                dgv.CurrentRow.Selected = False

                wSheet.Columns.AutoFit()

                ' The name varies only by date and extension, so an abort file from an earlier
                ' cancel on the same day is removed before saving.
                If (System.IO.File.Exists(FileName2)) Then
                    System.IO.File.Delete(FileName2)
                End If

                wBook.SaveAs(FileName2)

                wBook.Close()
                _excel.Quit()

            ElseIf TypeFile = ".csv" Then
                FileName2 = My.Application.Info.DirectoryPath & "\Acquisition\AbortExportACQ" + _CREATEDATE + TypeFile

                dgv.Rows.Clear()
                dgv.Rows.Add(getMessage("- คุณได้ยกเลิกการส่งออกข้อมูลส่วนที่เหลือ"))
                dgv.Rows(0).DefaultCellStyle.ForeColor = Drawing.Color.Red
                dgv.Rows.Add(getMessage("- ข้อมูลที่เหลือจากการส่งออกบันทึกไว้ที่ {0}", FileName2))
                dgv.Rows(1).DefaultCellStyle.ForeColor = Drawing.Color.Blue
                dgv.Rows.Add(getMessage("- โปรดรอสักครู่..."))
                dgv.Rows(2).DefaultCellStyle.ForeColor = Drawing.Color.Blue
                dgv.CurrentRow.Selected = False

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' CancelAsync only sets a flag, and the Excel loop stops at its next check between rows.
    ''' countCancel is the number of rows not yet written at that moment; for example, 1,000 rows
    ''' with 400 done gives 600.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If bgWorker.WorkerSupportsCancellation Then
            ' Cancel the asynchronous operation.
            bgWorker.CancelAsync()
            countCancel = dt.Rows.Count - countComplete
            btnExport.Enabled = False
        End If
    End Sub

    Private Sub bgWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Try
            ' CancellationPending is read here, in the Excel row loop and in the catch.
            If (bgWorker.CancellationPending = True) Then
                e.Cancel = True
            End If

            If TypeFile = ".xls" Or TypeFile = ".xlsx" Then

                'export every row in datatable
                For Each dr In dt.Rows
                    ' Checked before each row, so the worker never exits with a row half written
                    ' to the sheet.
                    If bgWorker.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    rowIndex = rowIndex + 1
                    colIndex = 0
                    For Each dc In dt.Columns
                        colIndex = colIndex + 1
                        ' rowIndex + 1 skips sheet row 1, which holds the header from
                        ' DatatableToExcel.
                        _excel.Cells(rowIndex + 1, colIndex) = dr(dc.ColumnName)
                    Next
                    countComplete += 1
                    ' countComplete * 100 / dt.Rows.Count is a Double converted to the Integer
                    ' percentage with rounding, so for 3 rows the reports are 33, 67 and 100. An
                    ' empty table never enters the loop, so no division by zero occurs.
                    bgWorker.ReportProgress(countComplete * 100 / dt.Rows.Count)
                Next

                wSheet.Columns.AutoFit()

                ' The existing file at the dialog's path is deleted before SaveAs writes the
                ' workbook there.
                strFileName = saveFile.FileName

                If (System.IO.File.Exists(strFileName)) Then
                    System.IO.File.Delete(strFileName)
                End If

                wBook.SaveAs(strFileName)

                wBook.Close()
                _excel.Quit()

            ElseIf TypeFile = ".csv" Or TypeFile = ".txt" Then
                Try
                    strFileName = saveFile.FileName

                    ' FileMode.Create creates the file or truncates an existing one. The text is
                    ' encoded with code page 874.
                    Dim FileStream As New System.IO.FileStream(strFileName, IO.FileMode.Create)
                    Dim StreamWriter As New System.IO.StreamWriter(FileStream, System.Text.Encoding.GetEncoding(874))
                    Try
                        Dim seperator As String = ""
                        Dim sb As New StringBuilder

                        Dim delim As String = ","
                        For Each dc In dt.Columns
                            ' Header names are written as they are, without CsvField quoting,
                            ' while each data value below goes through CsvField.
                            sb.Append(seperator).Append(dc.ColumnName)
                            seperator = delim
                        Next
                        StreamWriter.WriteLine(sb.ToString())

                        ' This loop does not check CancellationPending, so a text export runs to
                        ' the end once started.
                        For Each dr In dt.Rows
                            rowIndex = rowIndex + 1
                            seperator = ""
                            sb = New StringBuilder
                            For Each dcc As DataColumn In dt.Columns
                                sb.Append(seperator).Append(CsvField(dr(dcc.ColumnName)))
                                seperator = delim
                            Next
                            StreamWriter.WriteLine(sb.ToString())
                            countComplete += 1
                            bgWorker.ReportProgress(countComplete * 100 / dt.Rows.Count)

                        Next

                    Catch ex As Exception
                        Throw
                    Finally
                        ' Closing the writer also closes the underlying FileStream, and this runs
                        ' even when writing a row throws.
                        If StreamWriter IsNot Nothing Then
                            StreamWriter.Close()
                        End If
                    End Try

                Catch
                    Throw
                End Try
            End If


        Catch ex As Exception

            ' An exception raised while cancellation is pending is reported as a cancellation
            ' rather than an error.
            If bgWorker.CancellationPending = True Then
                e.Cancel = True
            Else
                ' Rethrown exceptions reach RunWorkerCompleted as e.Error.
                Throw
            End If
        End Try


    End Sub


    ''' <summary>
    ''' Raised on the UI thread, so it may touch controls. It reads countComplete directly, and the
    ''' worker may already have moved past the reported percentage.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        lblPercent.Text = e.ProgressPercentage.ToString & "%"
        ProgressBar1.Value = e.ProgressPercentage

        txtlooptotal.Text = Format(dt.Rows.Count, "###,###,##0")
        txtloop1.Text = Format(countComplete, "###,###,##0")

    End Sub

    ''' <summary>
    ''' Cancelled runs go through Cancel, failed runs show the error message, and a finished run
    ''' reports completion. txtloop3 shows the rows not written, for example 0 after a full run.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        If e.Cancelled Then
            lblPercent.Text = "Canceled!"
            Cancel()
        ElseIf e.Error IsNot Nothing Then
            lblPercent.Text = "Error: " & e.Error.Message

        Else
            lblPercent.Text = "Done !"

            dgv.Rows.Clear()
            dgv.Rows.Add(getMessage("- ส่งออกข้อมูลเสร็จแล้ว"))
            dgv.Rows(0).DefaultCellStyle.ForeColor = Drawing.Color.Blue

        End If
        txtloop3.Text = Format(dt.Rows.Count - countComplete, "###,###,##0")
    End Sub
    ''' <summary>
    ''' Requests cancellation before disposing the worker. A running Excel loop still sees the flag
    ''' at its next row check.
    ''' </summary>
    Private Sub FrmExportItem_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        bgWorker.CancelAsync()
        bgWorker.Dispose()

    End Sub
    ''' <summary>
    ''' Sets the extension, default name and filter from the checked radio button; if none is
    ''' checked, TypeFile keeps its previous value. Export is enabled only when the dialog returns
    ''' OK with a non-empty path.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        If rdbExcel1.Checked Then
            saveFile.FileName = "export.xls"
            saveFile.Filter = "Excel Worksheets|*.xls"
            TypeFile = ".xls"
        ElseIf rdbExcel2.Checked Then
            saveFile.FileName = "export.xlsx"
            saveFile.Filter = "Excel Worksheets|*.xlsx"
            TypeFile = ".xlsx"
        ElseIf rdbCsv.Checked Then
            saveFile.FileName = "export.csv"
            saveFile.Filter = "CSV|*.csv"
            TypeFile = ".csv"
        ElseIf rdbText.Checked Then
            saveFile.FileName = "export.txt"
            saveFile.Filter = "Text File|*.txt"
            TypeFile = ".txt"
        End If

        TypeFile = TypeFile.ToLower
        If saveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPath.Text = saveFile.FileName

            If txtPath.Text = "" Then
                btnExport.Enabled = False
                btnCancel.Enabled = False
            Else
                btnExport.Enabled = True
            End If

        End If
        ' fi is built from saveFile.FileName even when the dialog was cancelled, so it reflects
        ' whatever name the dialog last held.
        fi = New FileInfo(saveFile.FileName)
    End Sub


    ''' <summary>
    ''' Writes a header line and one line per row joined by sep_char, using the StreamWriter default
    ''' encoding and no quoting of values. Any exception is caught and discarded, so the caller gets
    ''' no signal of a failed write.
    ''' </summary>
    Private Sub DataTable_To_CSV(ByVal dtable As DataTable, ByVal path_filename As String, ByVal sep_char As String)
        Try
            Using writer As New StreamWriter(path_filename)
                Dim seperator As String = ""
                Dim sb As New StringBuilder

                For Each col As DataColumn In dtable.Columns
                    sb.Append(seperator).Append(col.ColumnName)
                    seperator = sep_char
                Next
                writer.WriteLine(sb.ToString())

                For Each row As DataRow In dtable.Rows
                    seperator = ""
                    sb = New StringBuilder

                    For Each col As DataColumn In dtable.Columns
                        sb.Append(seperator).Append(row(col.ColumnName))
                        seperator = sep_char

                    Next
                    writer.WriteLine(sb.ToString())
                Next

            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Quotes a value only when it contains a comma, double quote, CR or LF, and doubles any inner
    ''' quotes, so a,"b becomes "a,""b". Convert.ToString turns Nothing or DBNull into an empty
    ''' field.
    ''' </summary>
    Private Function CsvField(ByVal value As Object) As String
        Dim s As String = Convert.ToString(value)
        If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & s.Replace("""", """""") & """"
        End If
        Return s
    End Function

End Class
