' Imports rows of book order data from an Excel or CSV file into the acquisition records, charged
' to a chosen budget. Opening a file loads it into rDT, through OleDb or the CSV reader, and the
' budget dialog fills _BudgetID. Import then starts bgWorker, which turns each row into a book
' record, checks it for repeats and inserts it, counting completed and failed rows. Those counters
' are shared by the worker thread and the UI handlers: they drive the progress display and, after
' a user cancel, decide which rows go into a remainder workbook. A separate command removes
' duplicate rows from the source file in place through Excel automation.
Imports System.IO
Imports System.Data.OleDb
Imports BelsaVik.Dates
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Public Class FrmImportOrder
    Inherits BelsaVik._inheritForm

    Private formID As Integer = GlobalVar._FrmImportOrder
    ''' <summary>
    '''   สำหรับ๏อ่าน เขียน ไฟล์text
    ''' </summary>
    ''' <remarks></remarks>
    Dim FileOpen As FileStream
    Dim FileRead As StreamReader
    Dim FileWrite As StreamWriter
    Dim oexcel As Microsoft.Office.Interop.Excel.Application
    Dim obook As Microsoft.Office.Interop.Excel.Workbook
    Dim osheet As Microsoft.Office.Interop.Excel.Worksheet
    Dim FileName As String
    Dim FileName2 As String
    Dim TypeFile As String
    ''' <summary>
    '''  สำหรับเก็บข้อมูลที่อ่านจาก ไฟล์Excelมาเก็บไว้
    ''' </summary>
    ''' <remarks></remarks>
    Dim rDT As New DataTable
    ''' <summary>
    ''' Server date as yyyyMMdd, taken once when the form is created. It names the remainder file in
    ''' Cancel, so every cancel made from one open form writes to the same path.
    ''' </summary>
    Dim _CREATEDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    ''' <summary>
    ''' Row count of rDT, refreshed each time rDT is replaced. It bounds the worker loop, the
    ''' progress percentage and the remainder sheet.
    ''' </summary>
    Dim rowsCount As Integer = 0

    Private objClass As New AcqClass
    Private objResource As New Resource
    Private objVendor As New Vendor
    Private objSuggestion As New AcqSuggestionClass
    Private objItem As New AcqMgnItem
    Private objPolicy As New Policy
    Private objBF As New BookFair

    Private strSQL As String = ""
    ''' <summary>
    ''' countComplete and countError are raised by the worker thread and read by the progress
    ''' handler and by Generate_Sheet. Their sum is the index of the first row not yet processed,
    ''' and ImportBook resets both before each run.
    ''' </summary>
    Private countComplete As Integer = 0
    Private countError As Integer = 0
    Private countCancel As Integer = 0
    ''' <summary>
    ''' Set when the user cancels while the worker is still running, so that RunWorkerCompleted
    ''' knows to write the remainder file. A cancel caused by an exception in DoWork leaves it
    ''' False.
    ''' </summary>
    Private cancelRequested As Boolean = False
    ''' <summary>
    ''' Row 1 holds the headers, so the first remainder row written is row 2. This field is reset
    ''' each time a sheet is generated.
    ''' </summary>
    Private eRow As Integer = 1  ' for Excel Row

    Private _BIBID As String = "" ' PK
    Private _rACQBIBID As String = ""
    Private _MATTYPEID As String = "" ' Not Null
    Private _BudgetID As String = ""
    ''' <summary>
    ''' Default process id, replaced by the constructor's argument and copied into each book record.
    ''' </summary>
    Private _PROCESSID As String = "2"

    Private _ACQITEMID As String = ""
    Private _TITLE As String = ""
    Private _AUTHOR As String = ""
    Private _ISBN As String = ""
    Private _YEAR As String = ""
    Private _EDITION As String = ""
    Private _PUBLISHERID As String = ""
    Private PUBLISHER As String = ""
    Private _LANGCODE As String = ""
    Private _REASON As String = ""
    Private _PRIOID As String = ""
    Private _PATRONID As String = ""
    Private _UNIT As String = ""
    Private _ORIGIN As String = "IMP"
    Private _ORIGINID As Integer = 0
    Private _APPROVEFLAG As Integer = 0
    Private _EXAMINEFLAG As Integer = 0
    Private _PRICE As String = ""
    Private _LOCATIONID As String = ""
    Private _ITEMSTATUS As Integer = 0
    Private _OFFICERID As String = BelsaVik.Member.Users.UserID
    Private _CRTYPEID As Integer = 2
    Private _CREATETIME As String = ""
    Private _Quantity As Integer = 0
    Private Quantity As String = ""
    Private _ACQBIBID As String = ""
    Private _REPEATNOTE As String = ""
    Private _NETPRICE As String = ""
    Private _DISCOUNT As String = ""
    Private _VDID As String = ""
    Private totalBF As Double
    Private count1 As Integer = 0
    Private count2 As Integer = 0
    Private count3 As Integer = 0
    Private count4 As Integer = 0
    Private count As Integer = 0

    ''' Biblio --------------------------------
    Dim _type As FrmImportOrder.ImportType
    ''' <summary>
    ''' Budget details filled by btnBudget_Click and exposed through the public properties below; no
    ''' code in this form assigns b_total, which backs amount.
    ''' </summary>
    Private b_budgetid As String = ""
    Private b_upid As String = ""
    Private b_unitid As String = ""
    Private b_total As Double = 0
    Private b_unitname As String = ""

    Private checkBibID As String
    Private checkRepeat As Boolean
    Private checkRepeatNote As String
    Private checkSLID As String

    ''' <summary>
    ''' Stores the caller's status as the process id written into every imported book record.
    ''' </summary>
    Public Sub New(status As String)
        ' This call is required by the designer.
        InitializeComponent()
        _PROCESSID = status
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' DoWork handles only book. _type is never assigned in this form, so it keeps book, the first
    ''' and default member.
    ''' </summary>
    Enum ImportType
        book
        serial
        compliment
    End Enum
    Public Property budgetid() As String
        Get
            Return b_budgetid
        End Get
        Set(ByVal value As String)
            b_budgetid = value
        End Set
    End Property
    Public Property upid() As String
        Get
            Return b_upid
        End Get
        Set(ByVal value As String)
            b_upid = value
        End Set
    End Property
    Public Property unitid() As String
        Get
            Return b_unitid
        End Get
        Set(ByVal value As String)
            b_unitid = value
        End Set
    End Property
    Public Property unitname() As String
        Get
            Return b_unitname
        End Get
        Set(ByVal value As String)
            b_unitname = value
        End Set
    End Property
    Public Property amount() As Double
        Get
            Return b_total
        End Get
        Set(ByVal value As Double)
            b_total = value
        End Set
    End Property

    ''' <summary>
    ''' Opens the chosen file in a separate Excel instance, removes rows that are identical across
    ''' the range, then saves and closes it. The rows already loaded into rDT are not reread, so the
    ''' file must be opened again before the import sees the result.
    ''' </summary>
    Private Sub RemoveDuplicate()
        Dim iStartRow As Integer
        Dim iEndRow As Integer
        Dim iStartCol As Integer
        Dim iEndCol As Integer

        'Open the sheet to read data from.
        Dim xlApp As New Excel.Application
        Dim xlBook As Excel.Workbook = xlApp.Workbooks.Open(Me.txtFile.Text)
        Dim xlSheet As Excel.Worksheet = xlBook.Worksheets.Item(1)

        'Select the UsedRange obtained by the selection, by this ranges its indexes
        'are fixed and needn't to be obtained anymore.
        xlSheet.UsedRange.Select()

        'Get the first and last row and column indexes of the used range.
        iStartRow = xlSheet.UsedRange.Row
        iEndRow = (iStartRow + xlSheet.UsedRange.Rows.Count) - 1
        iStartCol = xlSheet.UsedRange.Column
        iEndCol = (iStartCol + xlSheet.UsedRange.Columns.Count) - 1

        'Then use the range index to construct a string, combined by a letter
        'and a number such as "A4".
        Dim ini As String = "A" + iStartRow.ToString
        ' The end row is one past the used range: a used range on rows 1 to 50 gives A1:J51. The
        ' last column is fixed at J, the last column Generate_Sheet writes.
        Dim fin As String = "J" + (iEndRow + 1).ToString
        Dim Objrange As Microsoft.Office.Interop.Excel.Range = xlSheet.Range(ini + ":" + fin)
        ' The array holds column indexes 1 to 10, so rows are compared on every column of the
        ' range (columns A to J).
        Dim My() As Object = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10}
        Dim xlYes As Microsoft.Office.Interop.Excel.XlYesNoGuess
        Objrange.RemoveDuplicates(My, xlYes)

        ' Passes a nonzero save-changes value, so the removal is written back to the file before
        ' Excel quits.
        xlBook.Close(MsgBoxResult.Yes)

        If Not xlApp Is Nothing Then
            ' Collecting twice, with finalizers run in between, lets pending COM wrappers release
            ' before Excel is told to quit.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            GC.WaitForPendingFinalizers()
            xlApp.Quit()
        End If
        ' Each wrapper is released fully so that the Excel process keeps no references and can
        ' exit.
        Marshal.FinalReleaseComObject(Objrange)
        Marshal.FinalReleaseComObject(xlSheet)
        Marshal.FinalReleaseComObject(xlBook)
        Marshal.FinalReleaseComObject(xlApp)
    End Sub

    ''' <summary>
    ''' Lets the user review the loaded rows in FrmPreview. Whatever the dialog result, rDT is
    ''' replaced by the preview's table and rowsCount follows it, so that table is what the import
    ''' uses.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        If txtFile.Text = "" Then
            MessageBox.Show(getMessage("เลือก File ที่คุณต้องการนำเข้าข้อมูลรายการทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtFile.Focus()
        Else
            If txtFile.Text <> "" Then
                TypeFile = Path.GetExtension(txtFile.Text)
                TypeFile = TypeFile.ToLower
            End If
            If TypeFile = ".xls" Or TypeFile = ".xlsx" Or TypeFile = ".csv" Then
                oexcel = CreateObject("Excel.Application")
                Dim chkFile As New FileInfo(txtFile.Text)
                If chkFile.Exists = False Then
                    Application.DoEvents()
                    MessageBox.Show(getMessage("ไม่พบไฟล์ {0}", txtFile.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    Dim fpre As FrmPreview = New FrmPreview(rDT, FrmPreview.PreviewType.order)
                    If fpre.ShowDialog = Windows.Forms.DialogResult.OK Then
                        rDT = New DataTable
                        rDT = fpre._resourceDT
                        rowsCount = rDT.Rows.Count
                    Else
                        rDT = New DataTable
                        rDT = fpre._resourceDT
                        rowsCount = rDT.Rows.Count
                    End If
                End If
            Else
                MessageBox.Show(getMessage("โปรดเลือกประเภทของ  File ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the file into rDT according to its lowercase extension. .xls and .xlsx are read
    ''' through OleDb from the sheet named sheet1, whose first row supplies the column names DoWork
    ''' looks up, such as TITLE, ISN and NET PRICE. .csv goes to ReadCSV and jumps past the OleDb
    ''' step, and any other extension leaves rDT unchanged. Any failure, including one rethrown by
    ''' ReadCSV, ends in a single warning box.
    ''' </summary>
    Private Sub OpenExcel(ByVal fileName As String, ByVal type As String)
        Try
            Dim conStr As String = ""

            Select Case type
                Case ".xls"
                    conStr = "provider=Microsoft.Jet.OLEDB.4.0; data source='" + fileName + " ';Extended Properties=Excel 8.0;"
                Case ".xlsx"
                    conStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source='" + fileName + " ';Extended Properties=Excel 8.0;"
                Case ".csv"
                    rDT = New DataTable
                    rDT = ReadCSV(fileName)
                    rowsCount = rDT.Rows.Count
                    GoTo comp
                Case Else
                    GoTo comp
            End Select

            Dim con As New OleDbConnection(conStr)
            Dim com As New OleDbCommand("select * from [sheet1$]", con)

            Dim oda As New OleDbDataAdapter(com)
            rDT = New DataTable

            con.Open()
            oda.Fill(rDT)
            con.Dispose()
            rowsCount = rDT.Rows.Count
            ' Quits and releases any Excel instance held in oexcel; EndImport ignores errors,
            ' including the case where none was created.
            EndImport()
comp:
        Catch ex As Exception
            MessageBox.Show("Can not open file.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Picks a file, records its lowercase extension in TypeFile and loads it at once. If the
    ''' dialog is cancelled, FileName and txtFile keep the earlier choice, so that file is loaded
    ''' again. With no file at all, the import-related buttons are disabled.
    ''' </summary>
    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        With OpenFileDialog1
            .Filter = "(Excel File)*.xls|*.xls|(Excel File)*.xlsx|*.xlsx|(CSV File)*.csv|*.csv"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                FileName = .FileName
                txtFile.Text = FileName
            End If
            If txtFile.Text <> "" Then
                TypeFile = Path.GetExtension(txtFile.Text)
                TypeFile = TypeFile.ToLower
            End If
        End With
        OpenExcel(FileName, TypeFile)

        If txtFile.Text = "" Then
            btnPreview.Enabled = False
            btnImport.Enabled = False
            btnCheckDuplicate.Enabled = False
            btnCancel.Enabled = False
        Else
            btnPreview.Enabled = True
            btnImport.Enabled = True
            ' btnCancel is left as it is here; btnImport_Click enables it once a run has started.
            btnCheckDuplicate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks the extension and that the file still exists, shows progress notes in dgv, resets the
    ''' counters and the cancel flag, then starts bgWorker on rDT as it was loaded. It returns True
    ''' only when the worker was started, which btnImport_Click uses to decide which buttons to
    ''' enable.
    ''' </summary>
    Private Function ImportBook() As Boolean
        Try
            If TypeFile = ".xls" Or TypeFile = ".xlsx" Or TypeFile = ".csv" Then
                oexcel = CreateObject("Excel.Application")
                Dim chkFile As New FileInfo(txtFile.Text)
                If chkFile.Exists = False Then
                    Application.DoEvents()
                    MessageBox.Show(getMessage("ไม่พบไฟล์ {0}", txtFile.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else
                    dgv.Rows.Clear()
                    dgv.Rows.Add(getMessage("- กำลังอ่านข้อมูลจาก {0}", txtFile.Text))
                    dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Blue
                    dgv.Rows.Add(getMessage("- โปรดรอสักครู่..."))
                    dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue
                    dgv.CurrentRow.Selected = False
                    ' Lets the grid repaint before the worker begins.
                    Application.DoEvents()
                    countComplete = 0
                    countError = 0
                    cancelRequested = False
                    bgWorker.RunWorkerAsync()
                    Return True
                End If
            Else
                MessageBox.Show(getMessage("โปรดเลือกประเภทของ  File ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the prioid of the priority whose weight is 0, or an empty string if the query
    ''' throws.
    ''' </summary>
    Private Function GetPrioID() As String
        Try
            Dim strPrio As String = ""
            strSQL = "select prioid from lib_acqprio where weight=0"
            Dim exe As New BelsaVik.Database.DbExecute
            strPrio = exe.GetResult(strSQL)
            Return strPrio
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Reports the cancel in dgv, then writes every row not yet processed to a new workbook in the
    ''' Acquisition folder under the application directory. The file is named AbortImportACQ, then
    ''' _CREATEDATE, then the source extension.
    ''' </summary>
    Private Sub Cancel()
        FileName2 = My.Application.Info.DirectoryPath + "\Acquisition\AbortImportACQ" & _CREATEDATE & TypeFile
        dgv.Rows.Clear()
        dgv.Rows.Add(getMessage("- คุณได้ยกเลิกการนำเข้าข้อมูลส่วนที่เหลือ"))
        dgv.Rows(0).DefaultCellStyle.ForeColor = Color.Red
        dgv.Rows.Add(getMessage("- ข้อมูลที่เหลือจากการนำเข้าบันทึกไว้ที่ {0}", FileName2))
        dgv.Rows(1).DefaultCellStyle.ForeColor = Color.Blue
        dgv.Rows.Add(getMessage("- โปรดรอสักครู่..."))
        dgv.Rows(2).DefaultCellStyle.ForeColor = Color.Blue
        dgv.CurrentRow.Selected = False
        callExcel()
    End Sub
    ''' <summary>
    ''' Builds the remainder workbook in a new Excel instance. Extra default sheets are deleted
    ''' until one remains, with alerts off to skip the confirmation. That sheet is renamed sheet1,
    ''' the sheet OpenExcel queries, so this form can load the saved file again. The save format
    ''' comes from DlgImportItem.SaveFormat for the source extension, and EndImport then quits
    ''' Excel.
    ''' </summary>
    Private Sub callExcel()
        oexcel = CreateObject("Excel.Application")
        obook = oexcel.Workbooks.Add
        oexcel.Application.DisplayAlerts = True
        Dim i As Integer = oexcel.Application.Sheets.Count
        If i > 1 Then
            oexcel.Application.DisplayAlerts = False
            ' The count is reread after each delete because sheet indexes shift.
            Do While i > 1
                oexcel.Application.Sheets(i).delete()
                i = oexcel.Application.Sheets.Count
            Loop
        End If
        osheet = oexcel.Worksheets(1)
        osheet.Name = "sheet1"
        Generate_Sheet()
        obook.SaveAs(FileName2, DlgImportItem.SaveFormat(TypeFile))
        EndImport()
    End Sub

    ''' <summary>
    ''' Writes the header row, then copies rDT rows from index countComplete + countError to the
    ''' end. For example, with 10 rows and 4 processed, rows 4 to 9 go into sheet rows 2 to 7.
    ''' </summary>
    Sub Generate_Sheet()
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

        eRow = 1
        For r As Integer = (countComplete + countError) To rowsCount - 1
            eRow += 1
            writeExcel(eRow, r)
        Next
    End Sub

    ''' <summary>
    ''' Copies rDT row count into sheet row i. Text cells get a leading apostrophe so Excel stores
    ''' them as text, which keeps values such as ISBNs with leading zeros intact. PRICE and NET
    ''' PRICE are written bare so they stay numeric. A missing column stops the rest of that row
    ''' silently, but the calling loop goes on.
    ''' </summary>
    Sub writeExcel(ByVal i As Integer, ByVal count As Integer)
        Try
            With rDT
                osheet.Range("A" & i).Value = "'" & .Rows(count).Item("TITLE").ToString
                osheet.Range("B" & i).Value = "'" & .Rows(count).Item("AUTHOR").ToString
                osheet.Range("C" & i).Value = "'" & .Rows(count).Item("ISN").ToString
                osheet.Range("D" & i).Value = "'" & .Rows(count).Item("EDITION").ToString
                osheet.Range("E" & i).Value = "'" & .Rows(count).Item("YEAR").ToString
                osheet.Range("F" & i).Value = "'" & .Rows(count).Item("UNIT").ToString
                osheet.Range("G" & i).Value = "'" & .Rows(count).Item("QUANTITY").ToString
                osheet.Range("H" & i).Value = .Rows(count).Item("PRICE").ToString
                osheet.Range("I" & i).Value = .Rows(count).Item("NET PRICE").ToString
                osheet.Range("J" & i).Value = "'" & .Rows(count).Item("PUBLISHER").ToString
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Requires a budget chosen through btnBudget_Click. Import is disabled while a run is active
    ''' and re-enabled here only when ImportBook could not start the worker; RunWorkerCompleted
    ''' enables it again afterwards.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        If _BudgetID = "" OrElse txtBudget.Text = "" Then
            MessageBox.Show("โปรดเลือกงบประมาณที่ใช้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        btnImport.Enabled = False
        If ImportBook() Then
            btnCancel.Enabled = True
        Else
            btnImport.Enabled = True
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Nothing happens if the worker was set up without cancellation support.
        If bgWorker.WorkerSupportsCancellation Then
            ' Cancel the asynchronous operation.
            bgWorker.CancelAsync()
            btnImport.Enabled = False
            ' The remainder file is built once the worker has stopped at its next per-row check,
            ' from the counters as they stand then.
            If bgWorker.IsBusy Then
                cancelRequested = True
            Else
                ' With no run active, the remainder is written at once. After a completed run the
                ' counters cover every row, so the file holds only the header row.
                Cancel()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and turns each rDT row into an AcqResourceType.Book, reusing one
    ''' object for all rows. Rows are handled in order, and rows already inserted stay inserted when
    ''' a cancel arrives, which is seen only at the start of the next row. Any exception, such as a
    ''' missing column or a price CDbl cannot convert, ends the whole run with e.Cancel set.
    ''' RunWorkerCompleted then shows Canceled! and writes no remainder file unless the user had
    ''' pressed Cancel.
    ''' </summary>
    Private Sub bgWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Try
            Select Case _type
                Case ImportType.book
                    ' import order name
                    Dim objBook As New AcqResourceType.Book
                    With rDT
                        For i = 0 To rowsCount - 1
                            If bgWorker.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            Else
                                ' Biblio
                                objBook.MATTYPEID = 1 ' book
                                objBook.PROCESSID = _PROCESSID '1-Order 2-Acquisition
                                objBook.UPID = _BudgetID
                                ' Title and author pass through ReTextToInsert before they are
                                ' stored and before the repeat check uses them.
                                objBook.TITLE = objClass.ReTextToInsert(.Rows(i).Item("TITLE").ToString)
                                objBook.AUTHOR = objClass.ReTextToInsert(.Rows(i).Item("AUTHOR").ToString)
                                objBook.ISBN = .Rows(i).Item("ISN").ToString
                                objBook.YEAR = .Rows(i).Item("YEAR").ToString
                                objBook.EDITION = .Rows(i).Item("EDITION").ToString
                                PUBLISHER = .Rows(i).Item("PUBLISHER").ToString
                                ' If this lookup returns an empty id, the row is counted as an
                                ' error below.
                                objBook.PUBLISHERID = objVendor.QueryPublisherID(PUBLISHER)
                                objBook.LANGCODE = "tha"
                                objBook.REASON = "ใช้เพื่อค้นคว้าเพิ่มเติม"
                                objBook.PRIOID = objClass.GetPrioID ' originalprio
                                objBook.PATRONID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
                                objBook.UNIT = .Rows(i).Item("UNIT").ToString
                                objBook.ORIGIN = "IMP"
                                objBook.ORIGINID = 0
                                objBook.APPROVEFLAG = 0
                                objBook.EXAMINEFLAG = 0
                                objBook.PRICE = .Rows(i).Item("PRICE").ToString
                                objBook.NETPRICE = .Rows(i).Item("NET PRICE").ToString
                                ' An empty price defaults to 0.00 and an empty net price to the
                                ' price, so a row with neither gets a zero discount.
                                If objBook.PRICE = "" Then
                                    objBook.PRICE = "0.00"
                                End If
                                If objBook.NETPRICE = "" Then
                                    objBook.NETPRICE = objBook.PRICE
                                End If
                                ' Skips the division when PRICE is zero, which would otherwise
                                ' divide by zero.
                                If objBook.NETPRICE <> "0.00" AndAlso CDbl(objBook.PRICE) <> 0 Then
                                    ' Discount is the percentage off the list price: PRICE 200 and
                                    ' NETPRICE 150 give (200 - 150) / 200 * 100 = 25, stored as
                                    ' 25.00.
                                    objBook.DISCOUNT = ((CDbl(objBook.PRICE) - CDbl(objBook.NETPRICE)) / CDbl(objBook.PRICE) * 100).ToString("###0.00")
                                Else
                                    objBook.DISCOUNT = "0.00"
                                End If
                                objBook.LOCATIONID = BelsaVik.Library.LibConfig.LocationID
                                objBook.ITEMSTATUS = 0
                                objBook.OFFICERID = BelsaVik.Member.Users.UserID
                                objBook.CRTYPEID = 4
                                objBook.CREATETIME = objClass.GetServerTime()
                                objBook.QUANTITY = .Rows(i).Item("QUANTITY").ToString
                                Dim msg As String = ""
                                Dim bibid As String = ""
                                Dim rpNote As String = ""
                                Dim isRepeat As Boolean

                                ' The repeat check used depends on the library's OrgCode. Either
                                ' branch fills BIBID, REPEATNOTE and RACQBIBID of the book and
                                ' sets checkRepeat. It runs before the required-field test, so
                                ' rows rejected below are checked too.
                                If BelsaVik.Library.LibConfig.OrgCode.ToLower = "dorlavex" Then
                                    msg = GlobalVar.walaiDORLAVEX.CheckMessageRepeat(objBook.TITLE, objBook.AUTHOR, objBook.ISBN, objBook.YEAR, objBook.EDITION, isRepeat, bibid, rpNote)
                                    checkRepeat = isRepeat
                                    objBook.BIBID = bibid
                                    objBook.REPEATNOTE = rpNote
                                    objBook.RACQBIBID = ""
                                Else
                                    msg = objSuggestion.CheckRepeat(objBook.TITLE, objBook.AUTHOR, objBook.ISBN, objBook.YEAR, objBook.EDITION, "")
                                    checkRepeat = objSuggestion._isRepeat
                                    objBook.REPEATNOTE = objSuggestion._RepeatNote
                                    objBook.BIBID = objSuggestion._BIBID
                                    objBook.RACQBIBID = objSuggestion._ACQBIBID
                                End If

                                ' Rows missing a title, author or ISBN, or with no publisher id,
                                ' are counted as errors without an insert.
                                If objBook.TITLE = "" Or objBook.AUTHOR = "" Or objBook.ISBN = "" Then
                                    countError += 1
                                ElseIf objBook.PUBLISHERID = "" Then
                                    countError += 1
                                Else
                                    ' A row whose insert returns False counts as an error.
                                    If objResource.Insert_Book(objBook) = True Then
                                        countComplete += 1
                                    Else
                                        countError += 1
                                    End If
                                End If
                                ' Percent of rows handled so far, with CInt rounding half to even:
                                ' 3 of 8 rows gives 300 / 8 = 37.5, reported as 38. rowsCount is
                                ' at least 1 whenever the loop body runs.
                                bgWorker.ReportProgress((CInt(((countComplete + countError) * 100) / rowsCount)))
                            End If
                        Next
                    End With
            End Select
        Catch ex As Exception
            e.Cancel = True
            MessageBox.Show(getMessage("รูปแบบไฟล์ไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Releases one COM reference, and forces a collection in Finally whether or not the release
    ''' threw.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Quits the Excel instance held in oexcel and releases the sheet, book and application. Any
    ''' error, such as oexcel never having been created, is ignored so that callers continue.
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
    ''' Raised on the UI thread from ReportProgress. The worker may have moved on by then, so the
    ''' counters shown can be ahead of the percentage.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        lblPercent.Text = e.ProgressPercentage.ToString + "%"
        ProgressBar1.Value = e.ProgressPercentage
        txtlooptotal.Text = Format(rowsCount, "###,###,##0")
        txtloop1.Text = Format(countComplete, "###,###,##0")
        txtloop2.Text = Format(countError, "###,###,##0")
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the worker ends for any reason. A cancel the user asked for
    ''' writes the remainder file. In every case Import is re-enabled and the cancelled count is the
    ''' rows never reached: 10 rows with 6 processed shows 4.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        If e.Cancelled Then
            lblPercent.Text = "Canceled!"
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
        countCancel = rowsCount - (countComplete + countError)
        txtloop3.Text = Format(countCancel, "###,###,##0")
    End Sub

    ''' <summary>
    ''' Asks the worker to stop and pumps messages until it has, so the completion handler runs
    ''' before the worker is disposed. The form then reports Retry as its dialog result.
    ''' </summary>
    Private Sub FrmImportItem2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        bgWorker.CancelAsync()
        While bgWorker.IsBusy
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        bgWorker.Dispose()
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Dim f As New FrmSelectFileType("resources")
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If
    End Sub
    ''' <summary>
    ''' Reads the whole file as Windows code page 874 (Thai) and splits records on carriage returns.
    ''' Stripping CR and LF from each piece removes the line feed that CRLF endings leave at the
    ''' start of each record. The first line names the columns and is also added as a row, then
    ''' removed. Reading stops at the first empty record. A record with more fields than headers
    ''' makes ItemArray throw, and the rethrown error reaches OpenExcel's warning.
    ''' </summary>
    Private Function ReadCSV(ByVal path As String) As DataTable
        Try
            Dim sr As New StreamReader(path, System.Text.Encoding.GetEncoding(874))
            Dim str As String = sr.ReadToEnd.Trim
            sr.Close()
            sr.Dispose()

            ' 1. แยก record ด้วยตัวขึ้นบรรทัดใหม่ก่อน
            Dim str1() As String = str.Split(vbCr)

            Dim dt As New DataTable
            ' 2. แยกชื่อของหัวข้อด้วย Comma
            Dim heads() As String = str1(0).Split(",")
            For Each head As String In heads
                dt.Columns.Add(head.ToString)
            Next

            ' 3. ใส่ข้อมูลทีละ Record แล้วแยกฟิลด์
            Dim r As DataRow
            Dim tong As String = ""
            For Each record As String In str1
                r = dt.NewRow
                tong = record.Replace(CType(vbCr, String), "").Replace(vbLf, "")
                If tong = "" Then
                    Exit For
                End If

                r.ItemArray = tong.Split(",")
                dt.Rows.Add(r)
            Next

            ' remove fieldname
            dt.Rows(0).Delete()

            ' The header row was newly added, so Delete removes it outright, and the returned
            ' table counts data records only.
            Return dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Selects a budget for the current budget year. The dialog's _UPID becomes _BudgetID, which
    ''' btnImport_Click requires and DoWork writes to each book's UPID. The unit name joins _NameENG
    ''' or _NameTH, chosen by the system culture, with the year.
    ''' </summary>
    Private Sub btnBudget_Click(sender As Object, e As EventArgs) Handles btnBudget.Click
        Dim dlg As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            _BudgetID = dlg._UPID
            txtBudget.Text = dlg._NameTH
            txtBT.Text = dlg._BalanceTemp
            txtB.Text = dlg._Balance
            b_budgetid = dlg._BudgetID
            b_unitid = dlg._Unitid
            b_upid = dlg._UPID
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                b_unitname = dlg._NameENG + " " + dlg._Year
            Else
                b_unitname = dlg._NameTH + " " + dlg._Year
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation before RemoveDuplicate rewrites the source file.
    ''' </summary>
    Private Sub btnCheckDuplicate_Click(sender As Object, e As EventArgs) Handles btnCheckDuplicate.Click
        If MessageBox.Show("ต้องการตรวจสอบรายการที่ซ้ำจากไฟล์ Excel ที่ต้องการนำเข้าข้อมูลหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            RemoveDuplicate()
        End If
    End Sub

End Class
