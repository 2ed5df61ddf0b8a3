' Loads a list of resources from an .xls, .xlsx or .csv file and adds each row to the acquisition
' records, on a background thread. Choosing a file reads it into the shared table rDT: OLE DB
' reads the workbook and ReadCSV reads CSV text. A preview can then replace that table with an
' edited copy. The Import button starts bgWorker, whose DoWork turns each row into a Book, runs a
' repeat check, checks required fields and inserts the row: through objResource for the book type,
' or through Insert_CMP or Insert_Thanks for the compliment and thanks types. The counters
' countComplete and countError feed the progress display and also mark where a cancelled run
' stopped. On cancel, callExcel writes the rows not yet handled to a new workbook with the same
' columns, so that file can be imported again.
Imports NorvilorClass.AcqClass
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Catalog
Imports BelsaVik.Member
Imports BelsaVik.Library
Imports BelsaVik.Msg
Imports BelsaVik.DataGridViews
Imports BelsaVik.Webservice
Imports BelsaVik
Imports BelsaVik.DataTables

Imports Acquisition.FrmSelectFileType
Imports Excel = Microsoft.Office.Interop.Excel
Imports eg = ExcelDataReader

Public Class FrmImportItem
    Inherits _inheritForm

#Region "DECLARATION"
    ''' <summary>
    ''' Form number used as the second part of the error codes that Insert_CMP and Insert_Thanks
    ''' show.
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmImportItem
    Dim FileOpen As FileStream
    Dim FileRead As StreamReader
    Dim FileWrite As StreamWriter
    Dim oexcel As Excel.Application
    Dim obook As Excel.Workbook
    Dim osheet As Excel.Worksheet
    ''' <summary>
    ''' FileName is the path last chosen in the dialog, FileName2 is the path of the workbook for
    ''' the rows left after a cancel, and TypeFile is the lower-cased extension that chooses the
    ''' reader and the save format.
    ''' </summary>
    Dim FileName, FileName2, TypeFile As String
    ''' <summary>
    ''' Rows to import, one per resource, with columns named after the header row (TITLE, AUTHOR,
    ''' ISN and so on). btnOpen, btnPreview and OpenExcel each replace it, and DoWork, writeExcel
    ''' and Generate_Sheet read it.
    ''' </summary>
    Dim rDT As New DataTable
    ''' <summary>
    ''' Server date taken once when the form is built, so every abort file written while this form
    ''' is open has the same date in its name.
    ''' </summary>
    Dim _CREATEDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    ''' <summary>
    ''' Number of rows in rDT when it was loaded or previewed; it bounds the worker loop and is the
    ''' denominator of the progress percentage.
    ''' </summary>
    Dim rowsCount As Integer = 0
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objVendor As New Vendor
    Dim objSuggestion As New AcqSuggestionClass
    Dim objItem As New AcqMgnItem
    Dim strSQL As String = ""
    ''' <summary>
    ''' countComplete and countError are written by the worker and read on the UI thread; their sum
    ''' is the number of rows already handled, in order from the first. countCancel is what remains
    ''' once the run ends. eRow is the sheet row being written in the abort workbook.
    ''' </summary>
    Dim countComplete As Integer = 0, countError As Integer = 0, countCancel As Integer = 0, eRow As Integer = 1
    ''' <summary>
    ''' Set when Cancel is pressed while the worker is running, so RunWorkerCompleted knows to write
    ''' the remaining rows; a stop caused by closing the form leaves it False.
    ''' </summary>
    Dim cancelRequested As Boolean = False
    ''' <summary>
    ''' Publisher name of the row being handled, looked up to a publisher ID before insert.
    ''' </summary>
    Dim PUBLISHER As String = ""
    Dim count1, count2, count3, count4, count As Integer
    ''' <summary>
    ''' Import kind passed to the constructor; it picks the branch that DoWork runs.
    ''' </summary>
    Dim _type As ImportType
    Enum ImportType
        book = 0
        serial = 1
        media = 2
        compliment = 3
        thanks = 4
    End Enum
    ''' <summary>
    ''' Value written to the SGTYPE column by Insert_CMP and Insert_Thanks: 1 for compliment and 2
    ''' for thanks, set in the constructor, and 0 for every other type.
    ''' </summary>
    Dim SGTYPE As Integer
    Dim checkBibID As String
    ''' <summary>
    ''' Repeat result of the row being handled, set in DoWork just before the insert and read by
    ''' Insert_CMP and Insert_Thanks to write the repeat flag, so it must be set before either is
    ''' called.
    ''' </summary>
    Dim checkRepeat As Boolean
    Dim checkRepeatNote As String
    Dim checkSLID As String
#End Region

#Region "CONSTRUCTER"

    Sub New(ByVal type As ImportType)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _type = type

        ' Only the two types that write LIB_ACQCMPRESOURCE need an SGTYPE value.
        Select Case type
            Case ImportType.compliment
                SGTYPE = 1
            Case ImportType.thanks
                SGTYPE = 2
        End Select

    End Sub
#End Region

#Region "BUTTON EVENT"

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        If txtFile.Text = "" Then
            MessageBox.Show(getMessage("เลือก File ที่คุณต้องการนำเข้าข้อมูลรายการทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtFile.Focus()
            Exit Sub

        End If

        ' The extension is lower-cased so a name such as LIST.XLSX still matches the tests below.
        If txtFile.Text <> "" Then

            TypeFile = Path.GetExtension(txtFile.Text)
            TypeFile = TypeFile.ToLower
        End If

        ' Excel is started here so that the EndImport call inside OpenExcel has an instance to
        ' quit.
        If TypeFile = ".xls" Or TypeFile = ".xlsx" Or TypeFile = ".csv" Then
            oexcel = CreateObject("Excel.Application")
            Dim fi As New IO.FileInfo(txtFile.Text)
            If Not fi.Exists Then
                Application.DoEvents()
                MessageBox.Show(getMessage("ไม่พบไฟล์ {0}", txtFile.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Reads the file chosen in the dialog (FileName) again, so the preview shows current
            ' file contents.
            OpenExcel(FileName, TypeFile)
            Dim _preview As New FrmPreview(rDT, FrmPreview.PreviewType.resource)
            ' Only an OK from the preview swaps in its edited table and row count; any other
            ' result keeps the rows as loaded.
            If _preview.ShowDialog = Windows.Forms.DialogResult.OK Then
                rDT = New DataTable
                rDT = _preview._resourceDT
                rowsCount = rDT.Rows.Count
            End If
        Else
            MessageBox.Show(getMessage("โปรดเลือกประเภทของ  File ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Fills rDT and rowsCount from the file. Workbooks are read with the query select * from
    ''' [sheet1$], so the data must be on a sheet named sheet1, and its first row supplies the
    ''' column names that DoWork reads by name. An extension not listed leaves rDT as it was.
    ''' </summary>
    Private Sub OpenExcel(ByVal fileName As String, ByVal type As String)

        Dim connStr As String = ""
        Dim command As OleDbCommand
        Dim conn As OleDbConnection
        Dim adapter As OleDbDataAdapter
        Select Case type
            Case ".xls"

                ' The .xls format goes through the Jet provider and .xlsx through the ACE
                ' provider. Both need the matching OLE DB provider installed on the machine.
                connStr = "provider=Microsoft.Jet.OLEDB.4.0; data source='" & fileName & " ';Extended Properties=Excel 8.0;"
                conn = New OleDbConnection(connStr)
                command = New OleDbCommand("select * from [sheet1$]", conn)
                adapter = New OleDbDataAdapter(command)
                rDT = New DataTable
                conn.Open()
                adapter.Fill(rDT)
                ' The connection is released right after the fill, so the workbook file is no
                ' longer held open while rows are imported.
                conn.Dispose()
                rowsCount = rDT.Rows.Count
                ' Quits and releases the Excel instance held in oexcel, if one was started by the
                ' caller.
                EndImport()
            Case ".xlsx"

                connStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source='" & fileName & " ';Extended Properties=Excel 8.0;"
                conn = New OleDbConnection(connStr)
                command = New OleDbCommand("select * from [sheet1$]", conn)
                adapter = New OleDbDataAdapter(command)
                rDT = New DataTable
                conn.Open()
                adapter.Fill(rDT)
                conn.Dispose()
                rowsCount = rDT.Rows.Count
                EndImport()
            Case ".csv"

                ' CSV input goes through ReadCSV and needs no OLE DB provider or Excel.
                rDT = New DataTable
                rDT = ReadCSV(fileName)
                rowsCount = rDT.Rows.Count
        End Select
    End Sub
    ''' <summary>
    ''' Picks the file and loads it at once, so rDT is filled before Preview or Import is pressed.
    ''' If the dialog is cancelled, FileName and the text box keep their earlier values and that
    ''' file is read again.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        With OpenFileDialog1
            .Filter = "(Excel File)*.xls|*.xls|(Excel File)*.xlsx|*.xlsx|(CSV File)*.csv|*.csv"

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileName = OpenFileDialog1.FileName
                txtFile.Text = FileName
            End If
        End With
        If txtFile.Text <> "" Then

            TypeFile = Path.GetExtension(txtFile.Text)
            TypeFile = TypeFile.ToLower
        End If
        ' With no file chosen yet, TypeFile matches no case and nothing is loaded.
        OpenExcel(FileName, TypeFile)

        ' Preview and Import become available only once a path is shown. Cancel stays off until an
        ' import starts.
        If txtFile.Text = "" Then
            btnPreview.Enabled = False
            btnImport.Enabled = False
            btnCancel.Enabled = False
        Else

            btnPreview.Enabled = True

            btnImport.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Checks the file again, then starts the worker on the rows already in rDT. The file is not
    ''' read again here.
    ''' </summary>
    Private Sub ImportBook()
        Try
            If TypeFile = ".xls" Or TypeFile = ".xlsx" Or TypeFile = ".csv" Then
                oexcel = CreateObject("Excel.Application")
                Dim fi As New IO.FileInfo(txtFile.Text)
                If Not fi.Exists Then
                    Application.DoEvents()
                    MessageBox.Show(getMessage("ไม่พบไฟล์ {0}", txtFile.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    btnImport.Enabled = True
                    Exit Sub
                End If
                ' The grid is used as a message list; its two lines stay until the run ends or is
                ' cancelled.
                dgv.Rows.Clear()
                dgv.Rows.Add(getMessage("- กำลังอ่านข้อมูลจาก {0}", txtFile.Text))
                dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Blue
                dgv.Rows.Add(getMessage("- โปรดรอสักครู่..."))
                dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue
                dgv.CurrentRow.Selected = False
                Application.DoEvents()
                ' Counters start at zero for each run, because the progress value, the cancel
                ' count and the rows written to the abort file all come from them.
                countComplete = 0
                countError = 0
                cancelRequested = False
                ' RunWorkerAsync throws if the worker is still busy; btnImport_Click disables the
                ' button before calling here to prevent a second start.
                bgWorker.RunWorkerAsync()
            Else

                MessageBox.Show(getMessage("โปรดเลือกประเภทของ  File ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reads the priority ID whose weight is 0 and returns it as text, or an empty string if the
    ''' query fails.
    ''' </summary>
    Private Function GetPrioID() As String
        Try
            Dim prio As String = ""
            strSQL = "select prioid from lib_acqprio where weight=0"
            Dim db As New DbExecute
            prio = db.GetResult(strSQL)
            Return prio
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reports the cancel and writes the rows not yet handled to a new workbook next to the
    ''' application. The path is AbortImportACQ, then the form's creation date, then the source
    ''' file's extension, under an Acquisition folder.
    ''' </summary>
    Private Sub Cancel()
        FileName2 = My.Application.Info.DirectoryPath & "\Acquisition" & "\AbortImportACQ" & _CREATEDATE & TypeFile
        dgv.Rows.Clear()
        dgv.Rows.Add(getMessage("- คุณได้ยกเลิกการนำเข้าข้อมูลส่วนที่เหลือ"))
        dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Red
        dgv.Rows.Add(getMessage("- ข้อมูลที่เหลือจากการนำเข้าบันทึกไว้ที่ {0}", FileName2))
        dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue
        dgv.Rows.Add(getMessage("- โปรดรอสักครู่..."))
        dgv.Rows(2).DefaultCellStyle.ForeColor = Color.Blue
        dgv.CurrentRow.Selected = False
        ' The rows to write are taken from countComplete + countError, so this must run after the
        ' worker has stopped changing them.
        callExcel()
    End Sub

    ''' <summary>
    ''' Builds a one-sheet workbook that holds the rows left after a cancel and saves it as
    ''' FileName2.
    ''' </summary>
    Private Sub callExcel()
        oexcel = CreateObject("Excel.Application")
        obook = oexcel.Workbooks.Add
        oexcel.Application.DisplayAlerts = True

        Dim count As Integer
        count = oexcel.Application.Sheets.Count
        ' Alerts are switched off so deleting sheets does not show a confirmation; the count is
        ' read again after each delete until one sheet is left.
        If count > 1 Then
            oexcel.Application.DisplayAlerts = False
            Dim i As Integer = count
            Do While i > 1
                oexcel.Application.Sheets(i).delete
                i = oexcel.Application.Sheets.Count
            Loop
        End If
        osheet = oexcel.Worksheets(1)
        ' Naming the sheet sheet1 matches the [sheet1$] query in OpenExcel, so the saved file can
        ' be loaded again.
        osheet.Name = "sheet1"
        Generate_Sheet()
        ' The save format comes from the source extension, so the abort file has the same type as
        ' the file that was imported.
        obook.SaveAs(FileName2, DlgImportItem.SaveFormat(TypeFile))
        ' Quits Excel and releases the sheet, book and application objects once the file is saved.
        EndImport()
    End Sub

    ''' <summary>
    ''' Writes the header row with the column names that DoWork reads, then copies the rows not yet
    ''' handled below it.
    ''' </summary>
    Public Sub Generate_Sheet()
        osheet.Range("A1").Value = "TITLE"
        osheet.Range("B1").Value = "AUTHOR"
        osheet.Range("C1").Value = "ISN"
        osheet.Range("D1").Value = "EDITION"
        osheet.Range("E1").Value = "YEAR"
        osheet.Range("F1").Value = "UNIT"
        osheet.Range("G1").Value = "QUANTITY"
        osheet.Range("H1").Value = "PRICE"
        osheet.Range("I1").Value = "NET PRICE"
        osheet.Range("J1").Value = "PUBLISHER"
        ' Picks up after the rows already counted as inserted or failed. For example, with
        ' rowsCount 10, countComplete 3 and countError 1, it runs i = 4 to 9. eRow keeps the
        ' sheet row, and i is passed as the rDT row index.
        eRow = 1
        For i As Integer = (countComplete + countError) To rowsCount - 1
            eRow += 1
            writeExcel(eRow, i)
        Next
    End Sub

    ''' <summary>
    ''' Copies row count of rDT into sheet row i.
    ''' </summary>
    Public Sub writeExcel(ByVal i As Integer, ByVal count As Integer)
        Try

            With rDT

                ' A leading apostrophe makes Excel store the value as text, so values such as an
                ' ISN with leading zeros keep their form.
                osheet.Range("A" & i).Value = "'" + .Rows(count).Item("TITLE").ToString
                osheet.Range("B" & i).Value = "'" + .Rows(count).Item("AUTHOR").ToString
                osheet.Range("C" & i).Value = "'" + .Rows(count).Item("ISN").ToString
                osheet.Range("D" & i).Value = "'" + .Rows(count).Item("EDITION").ToString
                osheet.Range("E" & i).Value = "'" + .Rows(count).Item("YEAR").ToString
                osheet.Range("F" & i).Value = "'" + .Rows(count).Item("UNIT").ToString
                osheet.Range("G" & i).Value = "'" + .Rows(count).Item("QUANTITY").ToString
                ' Prices are written without the apostrophe, so Excel can store them as numbers.
                osheet.Range("H" & i).Value = .Rows(count).Item("PRICE").ToString
                osheet.Range("I" & i).Value = .Rows(count).Item("NET PRICE").ToString
                osheet.Range("J" & i).Value = "'" + .Rows(count).Item("PUBLISHER").ToString

            End With

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        ' Disabling the button first stops a second click from calling RunWorkerAsync while the
        ' worker is busy.
        btnImport.Enabled = False


        ImportBook()


        btnCancel.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If bgWorker.WorkerSupportsCancellation Then
            ' The remaining rows are chosen once the worker has stopped at its next per-row check,
            ' from the counters as they stand then.
            bgWorker.CancelAsync()
            btnImport.Enabled = False
            ' If the worker has already finished, nothing will raise RunWorkerCompleted again, so
            ' the remaining rows are written at once.
            If bgWorker.IsBusy Then
                cancelRequested = True
            Else
                Cancel()
            End If
        End If
    End Sub
#End Region

#Region "BACKGROUNDWORKER EVENT"
    ''' <summary>
    ''' Runs on the worker thread. Each row is handled in turn, so rows 0 to countComplete +
    ''' countError - 1 are always the ones already done; Generate_Sheet depends on this order when
    ''' writing the remainder.
    ''' </summary>
    Private Sub bgWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Try
            Select Case _type
                Case ImportType.book

                    ' One Book object is reused for every row, and each loop pass overwrites the
                    ' fields it sets.
                    Dim book As New AcqResourceType.Book
                    With rDT
                        For j As Integer = 0 To rowsCount - 1
                            ' Cancellation is checked only at the start of a row, so the row being
                            ' inserted when Cancel is pressed is finished and counted.
                            If bgWorker.CancellationPending Then
                                e.Cancel = True
                                Exit For
                            End If
                            book.MATTYPEID = 1
                            book.PROCESSID = 2  ' 1=กำลังดำเนิน ,2=รับเข้าแล้ว ,3 รอจัดหา
                            ' Title and author are passed through ReTextToInsert before they are
                            ' stored.
                            book.TITLE = objClass.ReTextToInsert(.Rows(j).Item("TITLE").ToString)
                            book.AUTHOR = objClass.ReTextToInsert(.Rows(j).Item("AUTHOR").ToString)

                            book.ISBN = .Rows(j).Item("ISN").ToString
                            book.YEAR = .Rows(j).Item("YEAR").ToString
                            book.EDITION = .Rows(j).Item("EDITION").ToString
                            PUBLISHER = .Rows(j).Item("PUBLISHER").ToString
                            ' An empty PUBLISHERID from this lookup makes the row fail the check
                            ' further down.
                            book.PUBLISHERID = objVendor.QueryPublisherID(PUBLISHER)
                            book.LANGCODE = "tha" ' ภาษาไทย
                            book.REASON = "ใช้เพื่อค้นคว้าเพิ่มเติม"

                            ' CInt fails on text that is not a number, and that failure ends the
                            ' whole run through the catch below.
                            book.PRIOID = CInt(objClass.GetPrioID())

                            book.PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            book.UNIT = .Rows(j).Item("UNIT").ToString
                            book.ORIGIN = "IMP"
                            book.ORIGINID = 0
                            book.APPROVEFLAG = 0
                            book.EXAMINEFLAG = 0
                            book.PRICE = .Rows(j).Item("PRICE").ToString
                            book.NETPRICE = .Rows(j).Item("NET PRICE").ToString
                            ' An empty price becomes "0.00", and the test below then sets the
                            ' discount to "0.00" without dividing.
                            If book.PRICE = "" Then
                                book.PRICE = "0.00"
                            End If
                            If book.NETPRICE = "" Then
                                book.NETPRICE = book.PRICE
                            End If
                            If book.NETPRICE <> "0.00" AndAlso CDbl(book.PRICE) <> 0 Then
                                ' Discount as a percentage of the list price. PRICE 250 and NET
                                ' PRICE 200 give (250 - 200) / 250 * 100 = 20, stored as "20.00".
                                ' A list price that reads as zero, however written, skips the
                                ' division.
                                book.DISCOUNT = CDbl(((CDbl(book.PRICE) - CDbl(book.NETPRICE)) / CDbl(book.PRICE)) * 100).ToString("###0.00")
                            Else
                                book.DISCOUNT = "0.00"
                            End If

                            ' For the book type the location is the officer's own location.
                            book.LOCATIONID = CInt(objClass.GetOfficerLocation(Users.UserID))
                            book.ITEMSTATUS = 0
                            book.OFFICERID = Users.UserID
                            book.CRTYPEID = 2
                            book.CREATETIME = objClass.GetServerTime()

                            ' A blank or non-numeric QUANTITY makes CInt throw, which ends the run
                            ' with the file format message; the rows before it stay inserted.
                            book.QUANTITY = CInt(.Rows(j).Item("QUANTITY").ToString)

                            Dim check As String = ""
                            Dim checkRepeatByMainSite As Boolean
                            Dim checkBibIDByMainSite As String = ""
                            Dim checkRepeatNoteByMainSite As String = ""

                            ' On a parallel site the repeat check goes to the main site and
                            ' returns the BIBID and note through ByRef arguments, with no
                            ' acquisition BIBID. Otherwise the local suggestion check fills the
                            ' same fields from objSuggestion.
                            If isParallelSite Then

                                check = walaiDORLAVEX.CheckMessageRepeat(book.TITLE, book.AUTHOR, book.ISBN, book.YEAR, book.EDITION, checkRepeatByMainSite, checkBibIDByMainSite, checkRepeatNoteByMainSite)
                                checkRepeat = checkRepeatByMainSite
                                book.BIBID = checkBibIDByMainSite
                                book.REPEATNOTE = checkRepeatNoteByMainSite
                                book.RACQBIBID = ""
                            Else
                                check = objSuggestion.CheckRepeat(book.TITLE, book.AUTHOR, book.ISBN, book.YEAR, book.EDITION, "")
                                checkRepeat = objSuggestion._isRepeat
                                book.REPEATNOTE = objSuggestion._RepeatNote
                                book.BIBID = objSuggestion._BIBID
                                book.RACQBIBID = objSuggestion._ACQBIBID
                            End If

                            ' The repeat check above runs before this test, so rows missing a
                            ' title, author, ISN or known publisher are still checked, and are
                            ' then counted as errors without an insert.
                            If book.TITLE = "" Or book.AUTHOR = "" Or book.ISBN = "" Then
                                countError += 1
                            Else
                                If book.PUBLISHERID = "" Then
                                    countError += 1
                                Else
                                    If objResource.Insert_Book(book) Then
                                        countComplete += 1
                                    Else
                                        countError += 1
                                    End If
                                End If

                            End If

                            ' Percentage of rows handled. With 3 of 8 rows done, 300 / 8 = 37.5
                            ' and CInt rounds it to the even 38. With no rows the loop does not
                            ' run, so there is no division by zero.
                            bgWorker.ReportProgress(CInt(((countComplete + countError) * 100) / rowsCount))
                        Next
                    End With
                ' The serial type runs no rows in this method.
                Case ImportType.serial
                ' Same per-row steps as the book type, but with no PROCESSID, the location taken
                ' from LibConfig, and the row written by Insert_CMP.
                Case ImportType.compliment

                    Dim book As New AcqResourceType.Book
                    With rDT
                        For j As Integer = 0 To rowsCount - 1
                            If bgWorker.CancellationPending Then
                                e.Cancel = True
                                Exit For
                            End If
                            book.MATTYPEID = 1
                            book.TITLE = objClass.ReTextToInsert(.Rows(j).Item("TITLE").ToString)
                            book.AUTHOR = objClass.ReTextToInsert(.Rows(j).Item("AUTHOR").ToString)
                            book.ISBN = .Rows(j).Item("ISN").ToString
                            book.YEAR = .Rows(j).Item("YEAR").ToString
                            book.EDITION = .Rows(j).Item("EDITION").ToString
                            PUBLISHER = .Rows(j).Item("PUBLISHER").ToString
                            book.PUBLISHERID = objVendor.QueryPublisherID(PUBLISHER)
                            book.LANGCODE = "tha" ' ภาษาไทย
                            book.REASON = "ใช้เพื่อค้นคว้าเพิ่มเติม"

                            book.PRIOID = CInt(objClass.GetPrioID())

                            book.PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            book.UNIT = .Rows(j).Item("UNIT").ToString
                            book.ORIGIN = "IMP"
                            book.ORIGINID = 0
                            book.APPROVEFLAG = 0
                            book.EXAMINEFLAG = 0
                            book.PRICE = .Rows(j).Item("PRICE").ToString
                            book.NETPRICE = .Rows(j).Item("NET PRICE").ToString
                            If book.PRICE = "" Then
                                book.PRICE = "0.00"
                            End If
                            If book.NETPRICE = "" Then
                                book.NETPRICE = book.PRICE
                            End If
                            If book.NETPRICE <> "0.00" AndAlso CDbl(book.PRICE) <> 0 Then
                                book.DISCOUNT = CDbl(((CDbl(book.PRICE) - CDbl(book.NETPRICE)) / CDbl(book.PRICE)) * 100).ToString("###0.00")
                            Else
                                book.DISCOUNT = "0.00"
                            End If

                            ' Compliment and thanks rows take the library's configured location
                            ' instead of the officer's.
                            book.LOCATIONID = CInt(LibConfig.LocationID)
                            book.ITEMSTATUS = 0
                            book.OFFICERID = Users.UserID
                            book.CRTYPEID = 2
                            book.CREATETIME = objClass.GetServerTime()
                            book.QUANTITY = CInt(.Rows(j).Item("QUANTITY").ToString)

                            Dim check As String = ""
                            Dim checkRepeatByMainSite As Boolean
                            Dim checkBibIDByMainSite As String = ""
                            Dim checkRepeatNoteByMainSite As String = ""
                            If isParallelSite Then
                                check = walaiDORLAVEX.CheckMessageRepeat(book.TITLE, book.AUTHOR, book.ISBN, book.YEAR, book.EDITION, checkRepeatByMainSite, checkBibIDByMainSite, checkRepeatNoteByMainSite)
                                checkRepeat = checkRepeatByMainSite
                                book.BIBID = checkBibIDByMainSite
                                book.REPEATNOTE = checkRepeatNoteByMainSite
                                book.RACQBIBID = ""
                            Else
                                check = objSuggestion.CheckRepeat(book.TITLE, book.AUTHOR, book.ISBN, book.YEAR, book.EDITION, "")
                                checkRepeat = objSuggestion._isRepeat
                                book.REPEATNOTE = objSuggestion._RepeatNote
                                book.BIBID = objSuggestion._BIBID
                                book.RACQBIBID = objSuggestion._ACQBIBID
                            End If

                            If book.TITLE = "" Or book.AUTHOR = "" Or book.ISBN = "" Then
                                countError += 1
                            Else
                                If book.PUBLISHERID = "" Then
                                    countError += 1
                                Else
                                    ' checkRepeat, set just above, supplies the repeat flag for
                                    ' this row's insert.
                                    If Insert_CMP(book) Then
                                        countComplete += 1
                                    Else
                                        countError += 1
                                    End If
                                End If

                            End If

                            bgWorker.ReportProgress(CInt(((countComplete + countError) * 100) / rowsCount))
                        Next
                    End With
                ' Same steps as the compliment type; only the insert call differs.
                Case ImportType.thanks

                    Dim book As New AcqResourceType.Book
                    With rDT
                        For j As Integer = 0 To rowsCount - 1
                            If bgWorker.CancellationPending Then
                                e.Cancel = True
                                Exit For
                            End If
                            book.MATTYPEID = 1
                            book.TITLE = objClass.ReTextToInsert(.Rows(j).Item("TITLE").ToString)
                            book.AUTHOR = objClass.ReTextToInsert(.Rows(j).Item("AUTHOR").ToString)
                            book.ISBN = .Rows(j).Item("ISN").ToString
                            book.YEAR = .Rows(j).Item("YEAR").ToString
                            book.EDITION = .Rows(j).Item("EDITION").ToString
                            PUBLISHER = .Rows(j).Item("PUBLISHER").ToString
                            book.PUBLISHERID = objVendor.QueryPublisherID(PUBLISHER)
                            book.LANGCODE = "tha" ' ภาษาไทย
                            book.REASON = "ใช้เพื่อค้นคว้าเพิ่มเติม"

                            book.PRIOID = CInt(objClass.GetPrioID())

                            book.PATRONID = objClass.GetMemberidByOfficerid(Users.UserID)
                            book.UNIT = .Rows(j).Item("UNIT").ToString
                            book.ORIGIN = "IMP"
                            book.ORIGINID = 0
                            book.APPROVEFLAG = 0
                            book.EXAMINEFLAG = 0
                            book.PRICE = .Rows(j).Item("PRICE").ToString
                            book.NETPRICE = .Rows(j).Item("NET PRICE").ToString
                            If book.PRICE = "" Then
                                book.PRICE = "0.00"
                            End If
                            If book.NETPRICE = "" Then
                                book.NETPRICE = book.PRICE
                            End If
                            If book.NETPRICE <> "0.00" AndAlso CDbl(book.PRICE) <> 0 Then
                                book.DISCOUNT = CDbl(((CDbl(book.PRICE) - CDbl(book.NETPRICE)) / CDbl(book.PRICE)) * 100).ToString("###0.00")
                            Else
                                book.DISCOUNT = "0.00"
                            End If

                            book.LOCATIONID = CInt(LibConfig.LocationID)
                            book.ITEMSTATUS = 0
                            book.OFFICERID = Users.UserID
                            book.CRTYPEID = 2
                            book.CREATETIME = objClass.GetServerTime()
                            book.QUANTITY = CInt(.Rows(j).Item("QUANTITY").ToString)

                            Dim check As String = ""
                            Dim checkRepeatByMainSite As Boolean
                            Dim checkBibIDByMainSite As String = ""
                            Dim checkRepeatNoteByMainSite As String = ""
                            If isParallelSite Then
                                check = walaiDORLAVEX.CheckMessageRepeat(book.TITLE, book.AUTHOR, book.ISBN, book.YEAR, book.EDITION, checkRepeatByMainSite, checkBibIDByMainSite, checkRepeatNoteByMainSite)
                                checkRepeat = checkRepeatByMainSite
                                book.BIBID = checkBibIDByMainSite
                                book.REPEATNOTE = checkRepeatNoteByMainSite
                                book.RACQBIBID = ""
                            Else
                                check = objSuggestion.CheckRepeat(book.TITLE, book.AUTHOR, book.ISBN, book.YEAR, book.EDITION, "")
                                checkRepeat = objSuggestion._isRepeat
                                book.REPEATNOTE = objSuggestion._RepeatNote
                                book.BIBID = objSuggestion._BIBID
                                book.RACQBIBID = objSuggestion._ACQBIBID
                            End If

                            If book.TITLE = "" Or book.AUTHOR = "" Or book.ISBN = "" Then
                                countError += 1
                            Else
                                If book.PUBLISHERID = "" Then
                                    countError += 1
                                Else
                                    ' Insert_Thanks writes the same table as Insert_CMP, and
                                    ' SGTYPE 2, set in the constructor, is what marks these rows.
                                    If Insert_Thanks(book) Then
                                        countComplete += 1
                                    Else
                                        countError += 1
                                    End If
                                End If

                            End If

                            bgWorker.ReportProgress(CInt(((countComplete + countError) * 100) / rowsCount))
                        Next
                    End With
            End Select

        Catch ex As Exception

            ' The message is shown, then the exception is thrown again so RunWorkerCompleted
            ' receives it in e.Error and shows its text.
            MessageBox.Show(getMessage("รูปแบบไฟล์ไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Inserts one compliment row into LIB_ACQCMPRESOURCE in its own transaction and returns True
    ''' on commit. It returns False if the connection cannot be opened or the insert fails.
    ''' </summary>
    Private Function Insert_CMP(ByVal _book As AcqResourceType.Book) As Boolean

        Dim check As Boolean = False
        Dim _CMPDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim YEARDAY As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", True)
        ' The server timestamp is split at the space, so datetime(0) is the yyyyMMdd part, used as
        ' the date when the Book has none.
        Dim datetime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(CChar(" "))

        Dim db As New DbExecute
        Dim conn As New OracleConnection
        If db.OpenConn(conn) = False Then Return False
        Dim comm As OracleCommand = conn.CreateCommand
        Dim tran As OracleTransaction = conn.BeginTransaction
        comm.Transaction = tran
        ' Parameters bind by name, so the order of the Add calls need not follow the order of the
        ' placeholders.
        comm.BindByName = True
        Try
            strSQL = "INSERT INTO LIB_ACQCMPRESOURCE(SGTITLE,SGAUTHOR,SGISBN"
            strSQL &= ",SGYEAR,SGEDITION,SGPUBLISHER,SGQUANTITY,SGDATE,SGTIME"
            strSQL &= ",SGREPEATFLAG,SGREPEATNOTE,SGSTATUS,LANGCODE"
            strSQL &= ",SUGGESTUSERID,MATTYPEID,LOCATIONID,UNIT,PRIOID,SGREASON,VDID,SGTYPE,RECPQTY)"
            strSQL &= " VALUES("
            strSQL &= ":pTITLE"
            strSQL &= ",:pAUTHOR"
            strSQL &= ",:pISBN"
            strSQL &= ",:pYEAR"
            strSQL &= ",:pEDITION"
            ' IDs and numbers are joined into the text directly, so each must render as a valid
            ' SQL literal; the text fields go in as bound parameters.
            strSQL &= "," & _book.PUBLISHERID
            strSQL &= "," & _book.QUANTITY
            strSQL &= ",:pCREATEDATE"
            strSQL &= ",:pCREATETIME"
            ' The repeat flag and note come from the check made for this row in DoWork.
            If checkRepeat Then
                strSQL &= ",1"
            Else
                strSQL &= ",0"
            End If
            strSQL &= ",:pREPEATNOTE"
            ' SGSTATUS is always 1 for imported rows.
            strSQL &= ",1"
            strSQL &= ",:pLANGCODE"
            strSQL &= "," & _book.PATRONID
            strSQL &= "," & _book.MATTYPEID
            strSQL &= "," & _book.LOCATIONID
            strSQL &= ",:pUNIT"
            strSQL &= "," & _book.PRIOID
            strSQL &= ",:pREASON"
            strSQL &= "," & _book.VDID
            strSQL &= "," & SGTYPE
            ' The same quantity fills both SGQUANTITY and RECPQTY.
            strSQL &= "," & _book.QUANTITY
            strSQL &= ")"
            comm.CommandText = strSQL
            ' If() replaces a Nothing field with an empty string before binding.
            comm.Parameters.Add(New OracleParameter("pTITLE", If(_book.TITLE, "")))
            comm.Parameters.Add(New OracleParameter("pAUTHOR", If(_book.AUTHOR, "")))
            comm.Parameters.Add(New OracleParameter("pISBN", If(_book.ISBN, "")))
            comm.Parameters.Add(New OracleParameter("pYEAR", If(_book.YEAR, "")))
            comm.Parameters.Add(New OracleParameter("pEDITION", If(_book.EDITION, "")))
            comm.Parameters.Add(New OracleParameter("pCREATEDATE", If(_book.CREATEDATE, datetime(0))))
            comm.Parameters.Add(New OracleParameter("pCREATETIME", If(_book.CREATETIME, "")))
            comm.Parameters.Add(New OracleParameter("pREPEATNOTE", If(_book.REPEATNOTE, "")))
            comm.Parameters.Add(New OracleParameter("pLANGCODE", If(_book.LANGCODE, "")))
            comm.Parameters.Add(New OracleParameter("pUNIT", If(_book.UNIT, "")))
            comm.Parameters.Add(New OracleParameter("pREASON", If(_book.REASON, "")))
            comm.ExecuteNonQuery()
            tran.Commit()
            ' The connection is closed here and again in Finally; both paths go through
            ' DbExecute.CloseConn.
            db.CloseConn(conn)
            Return True
        Catch ex As Exception
            ' Only this row's insert is rolled back; earlier rows were committed in their own
            ' transactions.
            tran.Rollback()
            ' Error code 06.formID.1.1 marks a failed compliment insert.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            db.CloseConn(conn)
        End Try

    End Function
    ''' <summary>
    ''' Builds the same statement as Insert_CMP, one transaction per row. Thanks rows differ by the
    ''' SGTYPE value from the constructor and by the error code 06.formID.1.2.
    ''' </summary>
    Private Function Insert_Thanks(ByVal _book As AcqResourceType.Book) As Boolean

        Dim check As Boolean = False
        Dim _CMPDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim YEARDAY As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", True)
        Dim datetime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(CChar(" "))

        Dim db As New DbExecute
        Dim conn As New OracleConnection
        If db.OpenConn(conn) = False Then Return False
        Dim comm As OracleCommand = conn.CreateCommand
        Dim tran As OracleTransaction = conn.BeginTransaction
        comm.Transaction = tran
        comm.BindByName = True
        Try
            strSQL = "INSERT INTO LIB_ACQCMPRESOURCE(SGTITLE,SGAUTHOR,SGISBN"
            strSQL &= ",SGYEAR,SGEDITION,SGPUBLISHER,SGQUANTITY,SGDATE,SGTIME"
            strSQL &= ",SGREPEATFLAG,SGREPEATNOTE,SGSTATUS,LANGCODE"
            strSQL &= ",SUGGESTUSERID,MATTYPEID,LOCATIONID,UNIT,PRIOID,SGREASON,VDID,SGTYPE,RECPQTY)"
            strSQL &= " VALUES("
            strSQL &= ":pTITLE"
            strSQL &= ",:pAUTHOR"
            strSQL &= ",:pISBN"
            strSQL &= ",:pYEAR"
            strSQL &= ",:pEDITION"
            strSQL &= "," & _book.PUBLISHERID
            strSQL &= "," & _book.QUANTITY
            strSQL &= ",:pCREATEDATE"
            strSQL &= ",:pCREATETIME"
            If checkRepeat Then
                strSQL &= ",1"
            Else
                strSQL &= ",0"
            End If
            strSQL &= ",:pREPEATNOTE"
            strSQL &= ",1"
            strSQL &= ",:pLANGCODE"
            strSQL &= "," & _book.PATRONID
            strSQL &= "," & _book.MATTYPEID
            strSQL &= "," & _book.LOCATIONID
            strSQL &= ",:pUNIT"
            strSQL &= "," & _book.PRIOID
            strSQL &= ",:pREASON"
            strSQL &= "," & _book.VDID
            strSQL &= "," & SGTYPE
            strSQL &= "," & _book.QUANTITY
            strSQL &= ")"
            comm.CommandText = strSQL
            comm.Parameters.Add(New OracleParameter("pTITLE", If(_book.TITLE, "")))
            comm.Parameters.Add(New OracleParameter("pAUTHOR", If(_book.AUTHOR, "")))
            comm.Parameters.Add(New OracleParameter("pISBN", If(_book.ISBN, "")))
            comm.Parameters.Add(New OracleParameter("pYEAR", If(_book.YEAR, "")))
            comm.Parameters.Add(New OracleParameter("pEDITION", If(_book.EDITION, "")))
            comm.Parameters.Add(New OracleParameter("pCREATEDATE", If(_book.CREATEDATE, datetime(0))))
            comm.Parameters.Add(New OracleParameter("pCREATETIME", If(_book.CREATETIME, "")))
            comm.Parameters.Add(New OracleParameter("pREPEATNOTE", If(_book.REPEATNOTE, "")))
            comm.Parameters.Add(New OracleParameter("pLANGCODE", If(_book.LANGCODE, "")))
            comm.Parameters.Add(New OracleParameter("pUNIT", If(_book.UNIT, "")))
            comm.Parameters.Add(New OracleParameter("pREASON", If(_book.REASON, "")))
            comm.ExecuteNonQuery()
            tran.Commit()
            db.CloseConn(conn)
            Return True
        Catch ex As Exception
            tran.Rollback()
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 2) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            db.CloseConn(conn)
        End Try

    End Function
    ''' <summary>
    ''' Releases a COM reference held for Excel, then runs a garbage collection whether or not the
    ''' release worked.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try

            Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Quits Excel, then releases the sheet, workbook and application. If Quit throws, for example
    ''' when oexcel was never set, the catch ends the method and the releases after it do not run.
    ''' </summary>
    Private Sub EndImport()
        Try
            oexcel.Quit()
            releaseObject(osheet)
            releaseObject(obook)
            releaseObject(oexcel)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread, so it can set controls. It reads the shared counters as they stand,
    ''' which may be ahead of the percentage passed in.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        lblPercent.Text = e.ProgressPercentage.ToString() + "%"
        ProgressBar1.Value = e.ProgressPercentage
        ' The format adds group separators, so 12345 shows as 12,345.
        txtlooptotal.Text = Format(rowsCount, "###,###,##0")
        txtloop1.Text = Format(countComplete, "###,###,##0")
        txtloop2.Text = Format(countError, "###,###,##0")

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns, stops or throws, and is where a deferred cancel
    ''' writes the remaining rows.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        If e.Cancelled Then
            lblPercent.Text = "Canceled!"
            ' Only a user cancel writes the abort file; a stop caused by closing the form does
            ' not.
            If cancelRequested Then Cancel()
        ElseIf e.Error IsNot Nothing Then
            lblPercent.Text = "Error: " & e.Error.Message
        Else
            lblPercent.Text = "Done!"

            dgv.Rows.Clear()
            dgv.Rows.Add(getMessage("- นำข้อมูลทรัพยากรเข้าระบบเสร็จแล้ว"))
            dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Blue
            dgv.CurrentRow.Selected = False

        End If

        btnImport.Enabled = True

        ' Rows not handled in this run. With 10 rows, 3 done and 1 failed, this is 6; it is also
        ' nonzero after an error stops the run.
        countCancel = rowsCount - (countComplete + countError)

        txtloop3.Text = Format(countCancel, "###,###,##0")

    End Sub
    Private Sub FrmImportItem2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing the form requests a stop and waits for the worker to finish, and the form always
        ' reports OK.
        bgWorker.CancelAsync()
        ' DoEvents lets the worker's completion and progress events run on this thread while
        ' waiting, so IsBusy can become False.
        While bgWorker.IsBusy
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        bgWorker.Dispose()
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub
#End Region


    ''' <summary>
    ''' Opens the file-type selection form for resources; its result is not used here.
    ''' </summary>
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Dim test As New FrmSelectFileType("resources")
        If test.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub
    ''' <summary>
    ''' Reads a comma-separated file into a table whose columns are named by the first line. Quotes
    ''' are not treated specially, so a comma inside a value splits it.
    ''' </summary>
    Private Function ReadCSV(ByVal path As String) As DataTable
        Try

            ' The whole file is decoded with code page 874, and Trim removes the trailing line
            ' break so no empty last row is read.
            Dim fstream As New StreamReader(path, Encoding.GetEncoding(874))
            Dim val As String = fstream.ReadToEnd().Trim()
            fstream.Close()
            fstream.Dispose()
            ' Lines are split on carriage return, and the line feed left at the start of each
            ' piece is removed below, so CRLF files split cleanly.
            Dim rows() As String = val.Split(Microsoft.VisualBasic.Chr(13))
            Dim dt As New DataTable()
            Dim cols() As String = rows(0).Split(",")
            For Each col As String In cols
                dt.Columns.Add(col.ToString())
            Next
            Dim fields As String = ""
            For Each row As String In rows
                Dim dr As DataRow = dt.NewRow()

                fields = row.Replace(Microsoft.VisualBasic.Chr(10), "")
                ' The first empty line ends reading, and any lines after it are ignored.
                If fields = "" Then
                    Exit For
                End If
                ' A line with more fields than header columns makes this assignment throw; a line
                ' with fewer leaves the last columns empty.
                dr.ItemArray = fields.Split(",")
                dt.Rows.Add(dr)
            Next

            ' The header line was added as a data row too. Deleting a newly added row removes it
            ' from the table, so the count afterwards is data lines only, e.g. a header plus two
            ' lines gives 2 rows.
            dt.Rows(0).Delete()
            Return dt
        Catch ex As Exception
            ' Errors go back to the caller, which gets no table.
            Throw ex
        End Try
    End Function

End Class
